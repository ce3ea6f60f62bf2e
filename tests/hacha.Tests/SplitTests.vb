Imports System.IO
Imports System.Threading
Imports Xunit

''' <summary>
''' Checks the split panel end to end. Choose opens the panel and picks a file, and PartsUp raises
''' the part count from its default of 2. Each test then asserts on the parts, the index and the
''' messages the program leaves behind. Tests that go on after a refusal or a cancel re-pick a file
''' in the same process, and some first wait out the 10-second status timer, so the program must
''' stay usable.
''' </summary>
Public Class SplitTests
    Private Const Title As String = "Seleccione archivo a cortar"

    ''' <summary>Opens the split panel and picks the file, whose size then shows.</summary>
    Private Shared Sub Choose(ByVal app As Hacha, ByVal fileName As String, ByVal fileSize As String)
        app.Click(Hacha.MainCut)
        app.PickFile(Title, fileName)
        ' The size appears with group separators, so callers pass it formatted, such as
        ' "1,500,001".
        app.WaitWindow("File Size: " & fileSize)
    End Sub

    <Fact>
    Public Sub SplitsIntoPartsAndIndex()
        Dim folder As String = Hacha.NewFolder()
        Dim data As Byte() = Hacha.WriteRandomFile(Path.Combine(folder, "data.bin"), 1500001)
        Using app As New Hacha()
            Choose(app, Path.Combine(folder, "data.bin"), "1,500,001")
            app.Click(Hacha.PartsUp)
            ' One click gives 3 parts: 1,500,001 bytes divided by 3 and rounded up is 500,001
            ' bytes, shown as 500,001 / 1024 = 488.28 KB.
            app.WaitWindow("^488.28 KB$")
            app.Click(Hacha.Action)
            Assert.Contains("El archivo fue cortado!", app.Message())
            ' The parts are whole by the time the message shows.
            Dim parts As Byte()() = {1, 2, 3}.Select(Function(i) File.ReadAllBytes(Path.Combine(folder, "data.bin.H0" & i))).ToArray()
            ' Two full pieces of 500,001 bytes, then a last piece of 1,500,001 − 1,000,002 =
            ' 499,999 bytes.
            Assert.Equal({500001, 500001, 499999}, parts.Select(Function(p) p.Length))
            Assert.Equal(data, parts.SelectMany(Function(p) p))
            ' These index lines are the same ones JoinTests writes for its three parts.
            Assert.Equal({"646174612E62696E", "33", "31353030303031"}, File.ReadAllLines(Path.Combine(folder, "data.bin.H00")))
            app.Key("Return")
            Assert.True(app.Exits(30))
        End Using
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub CancelStopsAfterThePartUnderWay()
        Dim folder As String = Hacha.NewFolder()
        ' 100,000,000 bytes keeps the split running long enough for the cancel click to land
        ' part-way through.
        Hacha.WriteRandomFile(Path.Combine(folder, "big.bin"), 100000000)
        Dim data As Byte() = Hacha.WriteRandomFile(Path.Combine(folder, "data.bin"), 800001)
        Using app As New Hacha()
            Choose(app, Path.Combine(folder, "big.bin"), "100,000,000")
            ' 18 clicks raise the count from 2 to 20 parts: 100,000,000 / 20 = 5,000,000 bytes,
            ' shown as 4.77 MB.
            For i As Integer = 1 To 18
                app.Click(Hacha.PartsUp)
            Next
            app.WaitWindow("^4.77 MB$")
            app.Click(Hacha.Action)
            app.Click(Hacha.CancelButton)
            Thread.Sleep(3000)
            ' Between 1 and 19 of the 20 parts may exist, and the index must not exist.
            Assert.InRange(Directory.GetFiles(folder, "big.bin.H*").Length, 1, 19)
            Assert.False(File.Exists(Path.Combine(folder, "big.bin.H00")))
            ' Cancel clears both fields and the piece size label.
            Assert.Equal("", app.Field(Hacha.FileBox))
            Assert.Equal("", app.Field(Hacha.SplitFolderBox))
            Assert.False(app.HasWindow("^4.77 MB$"))
            ' The program stays open, and a later split starts again from the first part.
            app.PickFile(Title, Path.Combine(folder, "data.bin"))
            app.WaitWindow("File Size: 800,001")
            app.Click(Hacha.Action)
            Assert.Contains("El archivo fue cortado!", app.Message())
            ' The default 2 parts for 800,001 bytes; their bytes must join back to the file.
            Assert.Equal(data, {1, 2}.SelectMany(Function(i) File.ReadAllBytes(Path.Combine(folder, "data.bin.H0" & i))))
        End Using
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub SmallFileIsRefusedAndALaterFileStillSplits()
        Dim folder As String = Hacha.NewFolder()
        Hacha.WriteRandomFile(Path.Combine(folder, "small.bin"), 1000)
        Hacha.WriteRandomFile(Path.Combine(folder, "data.bin"), 800001)
        Using app As New Hacha()
            Choose(app, Path.Combine(folder, "small.bin"), "1,000")
            ' The pick alone is refused, with no click on the action button, because 1,000 bytes
            ' is below the minimum that the message names.
            Assert.Contains("El archivo debe medir mas de 360 KB., este mide", app.Message())
            app.Key("Return")
            Assert.Equal("", app.Field(Hacha.FileBox))
            Assert.Equal("", app.Field(Hacha.SplitFolderBox))
            ' Only small.bin and data.bin exist, so nothing was written.
            Assert.Equal(2, Directory.GetFiles(folder).Length)
            ' The status message's timer ticks after 10 seconds; CORTAR must still act after it.
            Thread.Sleep(11000)
            app.PickFile(Title, Path.Combine(folder, "data.bin"))
            app.WaitWindow("File Size: 800,001")
            app.Click(Hacha.Action)
            Assert.Contains("El archivo fue cortado!", app.Message())
        End Using
        ' The default of 2 parts rounds the piece size up, so no byte is lost.
        Assert.Equal(400001, New FileInfo(Path.Combine(folder, "data.bin.H01")).Length)
        Assert.Equal(400000, New FileInfo(Path.Combine(folder, "data.bin.H02")).Length)
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub FileThatChangedSinceThePickIsNotSplit()
        Dim folder As String = Hacha.NewFolder()
        Hacha.WriteRandomFile(Path.Combine(folder, "data.bin"), 800001)
        Using app As New Hacha()
            Choose(app, Path.Combine(folder, "data.bin"), "800,001")
            ' One byte appended after the pick makes the file's size differ from the 800,001 bytes
            ' the panel showed.
            File.AppendAllText(Path.Combine(folder, "data.bin"), "x")
            app.Click(Hacha.Action)
            Assert.Contains("El tamaño ha cambiado...", app.Message("^hacha$"))
        End Using
        ' Only data.bin remains, so no part or index was written.
        Assert.Equal(1, Directory.GetFiles(folder).Length)
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub TooSmallPieceIsRefused()
        Dim folder As String = Hacha.NewFolder()
        Hacha.WriteRandomFile(Path.Combine(folder, "data.bin"), 1000001)
        Using app As New Hacha()
            Choose(app, Path.Combine(folder, "data.bin"), "1,000,001")
            app.Click(Hacha.PartsUp)
            ' 1,000,001 bytes in 3 parts gives pieces of 333,334 bytes, which the program refuses
            ' as too small.
            app.Click(Hacha.Action)
            Assert.Contains("Tamaño de corte muy pequeño...", app.Message())
        End Using
        Assert.Equal(1, Directory.GetFiles(folder).Length)
        Directory.Delete(folder, True)
    End Sub
End Class
