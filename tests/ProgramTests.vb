' Form1 ends its process with End, so each test runs the built SOKUSEKI.exe with mono, from a fresh
' copy of its output folder, and reads the result from outside: the exit, config.ini and the windows
' on the display (xdotool, imagemagick).
Public Class ProgramTests
    Implements IDisposable

    ' The path holds no "/c" or "/p", which Form1 looks for anywhere in the command line.
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "sokuseki-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Ini As String = Path.Combine(Folder, "config.ini")
    Private Program As Process

    Public Sub New()
        ' Locates the program's build output by swapping "tests/bin" for "src/bin" in this test's
        ' own output path, so …/tests/bin/Debug/ becomes …/src/bin/Debug/. Only top-level files
        ' are copied, not subfolders.
        Dim built = AppDomain.CurrentDomain.BaseDirectory.Replace(Path.Combine("tests", "bin"), Path.Combine("src", "bin"))
        Directory.CreateDirectory(Folder)
        For Each file In Directory.GetFiles(built)
            System.IO.File.Copy(file, Path.Combine(Folder, Path.GetFileName(file)))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The program is still running only when a test failed before it exited. The recursive
        ' delete also removes config.ini and the screenshot.
        If Program IsNot Nothing AndAlso Not Program.HasExited Then Program.Kill()
        Directory.Delete(Folder, True)
    End Sub

    Private Sub Start(mode As String)
        ' The working directory is the fresh copy, so the relative SOKUSEKI.exe and config.ini
        ' resolve there. An empty mode leaves only a trailing space after the program name.
        Program = Process.Start(New ProcessStartInfo("mono", "SOKUSEKI.exe " & mode) With {.WorkingDirectory = Folder, .UseShellExecute = False})
    End Sub

    Private Shared Function Tool(name As String, args As String) As String
        Dim p = Process.Start(New ProcessStartInfo(name, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to the end before WaitForExit so a full pipe cannot stall the child. Trim
        ' drops xdotool's trailing newline so titles compare exactly.
        Dim output = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output.Trim()
    End Function

    ' Waits for a visible window with this title and returns its id.
    Private Shared Function WindowTitled(title As String) As String
        Dim until = DateTime.Now.AddSeconds(30)
        Do While DateTime.Now < until
            ' The name pattern "." matches every visible window with a non-empty title. Ids are
            ' split on line feeds and blanks are skipped, and the search is retried every 200 ms
            ' for up to 30 seconds.
            For Each id In Tool("xdotool", "search --onlyvisible --name .").Split(ChrW(10))
                If id <> "" AndAlso Tool("xdotool", "getwindowname " & id) = title Then Return id
            Next
            Threading.Thread.Sleep(200)
        Loop
        Throw New TimeoutException("no window " & title)
    End Function

    Private Sub Keys(window As String, keys As String)
        Tool("xdotool", "windowfocus " & window)
        ' The pause gives the focus change time to take effect. The keys string is passed straight
        ' to xdotool, so it can chain commands such as "key Tab type /typed.png".
        Threading.Thread.Sleep(500)
        Tool("xdotool", keys)
    End Sub

    Private Function Shows(window As String, colour As String) As Boolean
        Dim shot = Path.Combine(Folder, "shot.png")
        Dim until = DateTime.Now.AddSeconds(60)
        Do While DateTime.Now < until
            Tool("import", "-window " & window & " png:" & shot)
            ' Reads the pixel at (100,100) of a fresh capture, for example "srgb(255,0,0)". It
            ' loops with no pause until that colour appears or 60 seconds pass.
            If Tool("convert", shot & " -format %[pixel:p{100,100}] info:") = colour Then Return True
        Loop
        Return False
    End Function

    <Fact>
    Public Sub PreviewEndsAtOnce()
        Start("/p")
        Assert.True(Program.WaitForExit(5000))
        Assert.False(System.IO.File.Exists(Ini))
    End Sub

    <Fact>
    Public Sub SettingsOKWritesTheBoxes()
        System.IO.File.WriteAllText(Ini, "[IMAGE]" & vbLf & "gazou1=/old.png" & vbLf)
        Start("/c")
        ' Tab moves from the first box to the second, so the typed text replaces gazou2, and
        ' Return presses OK. The expected file keeps gazou1, writes the new gazou2, and writes
        ' gazou3 to gazou5 empty.
        Keys(WindowTitled("SOKUSEKI の設定"), "key Tab type /typed.png")
        Tool("xdotool", "key Return")
        Assert.True(Program.WaitForExit(10000))
        Assert.Equal("[IMAGE]" & vbLf & "gazou1=/old.png" & vbLf & "gazou2=/typed.png" & vbLf & "gazou3=" & vbLf & "gazou4=" & vbLf & "gazou5=" & vbLf, System.IO.File.ReadAllText(Ini))
    End Sub

    <Fact>
    Public Sub SettingsCancelLeavesTheFile()
        ' The lower-case section, padded mixed-case key, CRLF line ends, comment line and missing
        ' final newline make the byte comparison show that Escape writes nothing.
        Dim before = System.Text.Encoding.UTF8.GetBytes("[image]" & vbCrLf & " Gazou1 = /old.png " & vbCrLf & "; note")
        System.IO.File.WriteAllBytes(Ini, before)
        Start("/c")
        Keys(WindowTitled("SOKUSEKI の設定"), "key Tab type /typed.png")
        Tool("xdotool", "key Escape")
        Assert.True(Program.WaitForExit(10000))
        Assert.Equal(before, System.IO.File.ReadAllBytes(Ini))
    End Sub

    <Fact>
    Public Sub SaverShowsEachImageUntilTheMouseMoves()
        Dim red = Path.Combine(Folder, "red.png"), blue = Path.Combine(Folder, "blue.png")
        Tool("convert", "-size 8x8 xc:red " & red)
        Tool("convert", "-size 8x8 xc:blue " & blue)
        ' gazou2 names a file that is gone: it is skipped. gazou4 and gazou5 are empty.
        System.IO.File.WriteAllText(Ini, "[IMAGE]" & vbLf & "gazou1=" & red & vbLf & "gazou2=" & Path.Combine(Folder, "gone.png") & vbLf & "gazou3=" & blue & vbLf)
        Start("/s")
        Dim window = WindowTitled("SOKUSEKI")
        Assert.True(Shows(window, "srgb(255,0,0)"))
        Assert.True(Shows(window, "srgb(0,0,255)"))
        ' Two moves to different points inside the window guarantee that the pointer position
        ' changes.
        Tool("xdotool", "mousemove --window " & window & " 50 50 mousemove --window " & window & " 60 70")
        Assert.True(Program.WaitForExit(10000))
    End Sub

    <Fact>
    Public Sub SaverWithoutImagesShowsAnErrorAndEnds()
        ' With no config.ini and no mode, the test expects an error window titled エラー, which
        ' Return dismisses before the process ends.
        Start("")
        Keys(WindowTitled("エラー"), "key Return")
        Assert.True(Program.WaitForExit(10000))
    End Sub
End Class
