Imports Xunit

''' <summary>
''' Starts the program twice, once for each main button, and checks that each panel's browse button
''' opens an open-file dialog with its own title.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainButtonsOpenTheirPanels()
        Using app As New Hacha()
            app.Click(Hacha.MainCut)
            app.Click(Hacha.BrowseFile)
            app.WaitWindow("Seleccione archivo a cortar")
        End Using
        Using app As New Hacha()
            app.Click(Hacha.MainPaste)
            app.Click(Hacha.BrowseFile)
            app.WaitWindow("Seleccione archivo a pegar")
        End Using
    End Sub
End Class
