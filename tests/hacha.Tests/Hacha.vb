Imports System.Diagnostics
Imports System.Drawing
Imports System.IO
Imports System.Threading

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the built hacha.exe in a process of its own, as the README starts it (mono, with
''' MONO_IOMAP and DISPLAY from the environment, in a new home), and drives its window as a user
''' does: xdotool clicks and types on the display, and xclip reads what Ctrl+C copies from a message
''' or a field.
''' Points are the form's design points, scaled to the window as Mono draws it.
''' </summary>
Public NotInheritable Class Hacha
    Implements IDisposable

    Public Shared ReadOnly MainCut As New Point(192, 108)
    Public Shared ReadOnly MainPaste As New Point(266, 179)
    Public Shared ReadOnly BrowseFile As New Point(303, 35)
    Public Shared ReadOnly BrowseJoinFolder As New Point(303, 116)
    Public Shared ReadOnly PartsUp As New Point(183, 70)
    Public Shared ReadOnly Action As New Point(288, 218)
    Public Shared ReadOnly CancelButton As New Point(205, 218)
    Public Shared ReadOnly FileBox As New Point(144, 37)
    Public Shared ReadOnly SplitFolderBox As New Point(144, 121)
    Public Shared ReadOnly JoinFolderBox As New Point(144, 119)

    Private ReadOnly m_Process As Process
    ''' <summary>The program's home, which its folder dialog shows as Personal.</summary>
    Public ReadOnly Home As String = NewFolder()
    Private ReadOnly m_Window As Rectangle

    Public Sub New()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "hacha.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False}
        ' A home of its own: with none, Mono's file dialog opens on a Desktop that isn't there and refuses every path.
        info.EnvironmentVariables("HOME") = Home
        m_Process = Process.Start(info)
        Dim id As String = WaitWindow("^Hacha v4.0 .net$")
        Thread.Sleep(1000)
        Dim geometry As New Dictionary(Of String, Integer)
        For Each line As String In Run("xdotool getwindowgeometry --shell " & id).Split(ControlChars.Lf)
            If line.Contains("=") Then geometry(line.Split("="c)(0)) = CInt(line.Split("="c)(1))
        Next
        m_Window = New Rectangle(geometry("X"), geometry("Y"), geometry("WIDTH"), geometry("HEIGHT"))
    End Sub

    Public Sub Click(ByVal designPoint As Point)
        Run(String.Format("xdotool mousemove {0} {1} click 1",
                          m_Window.X + designPoint.X * m_Window.Width \ 326,
                          m_Window.Y + designPoint.Y * m_Window.Height \ 273))
        Thread.Sleep(500)
    End Sub

    ''' <summary>Clicks the file "..." and picks the file in the open-file dialog titled so.</summary>
    Public Sub PickFile(ByVal title As String, ByVal fileName As String)
        Click(BrowseFile)
        WaitWindow(title)
        Thread.Sleep(500)
        Run("xdotool type --delay 10 '" & fileName & "'")
        Key("Return")
    End Sub

    ''' <summary>Waits up to 30 seconds for a window whose name matches the pattern, and returns its id.</summary>
    Public Function WaitWindow(ByVal pattern As String) As String
        ' A search can fail at once when a window goes while it runs: search again until the time is up.
        Dim deadline As Date = Date.Now.AddSeconds(30)
        Do
            Dim ids As String = Run("xdotool search --name '" & pattern & "'")
            If ids <> "" Then Return ids.Split(ControlChars.Lf)(0)
            Thread.Sleep(200)
        Loop While Date.Now < deadline
        Throw New TimeoutException("No window named " & pattern)
    End Function

    Public Function HasWindow(ByVal pattern As String) As Boolean
        Return Run("xdotool search --name '" & pattern & "'") <> ""
    End Function

    ''' <summary>Clicks a window found by its text, such as a message box's button, at a point of its own.</summary>
    Public Sub ClickWindow(ByVal pattern As String, Optional ByVal x As Integer = 10, Optional ByVal y As Integer = 10)
        Run("xdotool mousemove --window " & WaitWindow(pattern) & " " & x & " " & y & " click 1")
    End Sub

    ''' <summary>Waits for a message box with this caption and returns the text Ctrl+C copies.</summary>
    Public Function Message(Optional ByVal caption As String = "^ Fabrikam Labs$") As String
        WaitWindow(caption)
        Thread.Sleep(500)
        Run("xdotool key ctrl+c")
        Thread.Sleep(300)
        Return Run("xclip -o -selection clipboard")
    End Function

    ''' <summary>Returns the text of the field at that point, selected and copied.</summary>
    Public Function Field(ByVal designPoint As Point) As String
        Run("printf '' | xclip -selection clipboard -l 1 >/dev/null 2>&1")
        Click(designPoint)
        Run("xdotool key ctrl+a ctrl+c")
        Thread.Sleep(300)
        Return Run("xclip -o -selection clipboard")
    End Function

    Public Sub Key(ByVal keys As String)
        Run("xdotool key " & keys)
    End Sub

    Public Function Exits(ByVal seconds As Integer) As Boolean
        Return m_Process.WaitForExit(seconds * 1000)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Process.HasExited Then m_Process.Kill()
        m_Process.WaitForExit()
        Directory.Delete(Home, True)
    End Sub

    ''' <summary>Runs a shell command, bounded in time, and returns what it printed.</summary>
    Private Shared Function Run(ByVal command As String) As String
        Dim info As New ProcessStartInfo("timeout", "10 bash -c """ & command.Replace("""", "\""") & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using shell As Process = Process.Start(info)
            Dim output As String = shell.StandardOutput.ReadToEnd()
            shell.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    Public Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "hacha-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Public Shared Function WriteRandomFile(ByVal fileName As String, ByVal size As Integer) As Byte()
        Dim data(size - 1) As Byte
        Dim random As New Random(size)
        random.NextBytes(data)
        File.WriteAllBytes(fileName, data)
        Return data
    End Function
End Class
