Imports System.IO
Imports System.Threading
Imports Xunit

''' <summary>
''' Checks the join panel end to end. Each test writes an index and three random parts into a fresh
''' folder, starts the program and picks the index. It then joins, cancels or answers the overwrite
''' question, and compares the files on disk. The expected joined bytes come from WriteParts, so a
''' change to the part sizes there carries through to every assertion.
''' </summary>
Public Class JoinTests
    Private Const Title As String = "Seleccione archivo a pegar"

    ''' <summary>Writes data.bin.H00 with this name line and three parts, and returns the parts end to end.</summary>
    Private Shared Function WriteParts(ByVal folder As String, ByVal nameLine As String) As Byte()
        ' The index holds the given name line followed by two fixed lines. The part sizes below
        ' add up to 1,500,001 bytes, the same file size that SplitTests cuts into three parts.
        File.WriteAllLines(Path.Combine(folder, "data.bin.H00"), {nameLine, "33", "31353030303031"})
        ' Parts are numbered H01 to H03 from the zero-based index i. Each part is seeded by its
        ' size, so the two 500,001-byte parts hold identical bytes.
        Return {500001, 500001, 499999}.Select(Function(size, i) Hacha.WriteRandomFile(Path.Combine(folder, "data.bin.H0" & (i + 1)), size)).SelectMany(Function(p) p).ToArray()
    End Function

    ''' <summary>Picks the index in the join panel, whose part count then shows.</summary>
    Private Shared Sub PickIndex(ByVal app As Hacha, ByVal folder As String)
        app.PickFile(Title, Path.Combine(folder, "data.bin.H00"))
        ' Waits on the label text rather than sleeping, so the test goes on only once the program
        ' has read the index.
        app.WaitWindow("Numero de partes: 3")
    End Sub

    <Fact>
    Public Sub JoinsThePartsOfTheIndex()
        Dim folder As String = Hacha.NewFolder()
        Dim data As Byte() = WriteParts(folder, "646174612E62696E")
        Using app As New Hacha()
            app.Click(Hacha.MainPaste)
            PickIndex(app, folder)
            ' The file name label shows once the index is read. The output folder then defaults to
            ' the index's folder, which the next assertion reads back through the clipboard.
            app.WaitWindow("^File Name: data.bin$")
            Assert.Equal(folder, app.Field(Hacha.JoinFolderBox))
            app.Click(Hacha.Action)
            ' The success box uses the default caption. Return closes it, after which the program
            ' must end within 30 seconds.
            Assert.Contains("El archivo fue pegado!", app.Message())
            app.Key("Return")
            Assert.True(app.Exits(30))
        End Using
        ' Read only after the Using block, once Dispose has seen the process exit, so the program
        ' no longer holds the output file.
        Assert.Equal(data, File.ReadAllBytes(Path.Combine(folder, "data.bin")))
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub JoinsIntoAnotherFolderAfterAskingToOverwrite()
        Dim folder As String = Hacha.NewFolder()
        Dim data As Byte() = WriteParts(folder, "646174612E62696E")
        Using app As New Hacha()
            ' A 1,000-byte file already in the home folder makes the join target exist, so the
            ' program asks before overwriting.
            Hacha.WriteRandomFile(Path.Combine(app.Home, "data.bin"), 1000)
            app.Click(Hacha.MainPaste)
            PickIndex(app, folder)
            ' Mono's folder dialog is a tree: pick its Personal node, the program's home.
            app.Click(Hacha.BrowseJoinFolder)
            ' These offsets are relative to the dialog window and are not scaled the way Click
            ' scales design points.
            app.ClickWindow("^Browse For Folder$", 100, 87)
            app.ClickWindow("^OK$")
            app.Click(Hacha.Action)
            ' The overwrite question comes in a box with another caption than the result box, so
            ' Message is given that caption.
            Assert.Contains("existe", app.Message("^hacha$"))
            app.ClickWindow("^Yes$")
            Assert.Contains("El archivo fue pegado!", app.Message())
            Assert.Equal(data, File.ReadAllBytes(Path.Combine(app.Home, "data.bin")))
        End Using
        ' Still four files here, because the join wrote into the home folder and not next to the
        ' parts.
        Assert.Equal(4, Directory.GetFiles(folder).Length)
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub CancelBeforeJoinStopsIt()
        Dim folder As String = Hacha.NewFolder()
        Dim data As Byte() = WriteParts(folder, "646174612E62696E")
        Using app As New Hacha()
            app.Click(Hacha.MainPaste)
            PickIndex(app, folder)
            app.Click(Hacha.CancelButton)
            ' PEGAR acts again once the status label is back, 10 seconds later.
            Thread.Sleep(11000)
            app.Click(Hacha.Action)
            ' No message blocks it: the process ends on its own.
            Assert.True(app.Exits(30))
        End Using
        Dim joined As New FileInfo(Path.Combine(folder, "data.bin"))
        ' Cancel may leave a partial file or none, so either is accepted, as long as it is shorter
        ' than the 1,500,001 bytes of a full join.
        Assert.True(Not joined.Exists OrElse joined.Length < data.Length)
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub InvalidNameIsRefused()
        Dim folder As String = Hacha.NewFolder()
        ' The returned bytes go unused because this join is expected to be refused.
        WriteParts(folder, "2E2E")
        Using app As New Hacha()
            app.Click(Hacha.MainPaste)
            PickIndex(app, folder)
            app.Click(Hacha.Action)
            Assert.Contains("El pegado ha fallado Nombre de archivo no valido: ..", app.Message())
        End Using
        ' No output file appears beside the index and its three parts.
        Assert.Equal(4, Directory.GetFiles(folder).Length)
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub AnsweringNoKeepsTheOriginalAndALaterJoinOverwrites()
        Dim folder As String = Hacha.NewFolder()
        Dim data As Byte() = WriteParts(folder, "646174612E62696E")
        Dim original As Byte() = Hacha.WriteRandomFile(Path.Combine(folder, "data.bin"), 1000)
        Using app As New Hacha()
            app.Click(Hacha.MainPaste)
            PickIndex(app, folder)
            app.Click(Hacha.Action)
            Assert.Contains("existe", app.Message("^hacha$"))
            ' Return takes the box's default answer, which this test expects to keep the
            ' 1,000-byte original in place.
            app.Key("Return")
            Thread.Sleep(1000)
            Assert.Equal(original, File.ReadAllBytes(Path.Combine(folder, "data.bin")))
            ' Waits out the 10-second status timer so the panel acts again, as in
            ' CancelBeforeJoinStopsIt.
            Thread.Sleep(11000)
            PickIndex(app, folder)
            app.Click(Hacha.Action)
            ' This time the answer is Yes, so the join replaces the original.
            app.WaitWindow("^hacha$")
            app.ClickWindow("^Yes$")
            Assert.Contains("El archivo fue pegado!", app.Message())
        End Using
        Assert.Equal(data, File.ReadAllBytes(Path.Combine(folder, "data.bin")))
        Directory.Delete(folder, True)
    End Sub
End Class
