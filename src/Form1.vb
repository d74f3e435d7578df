''' <summary>
''' Shows up to five images, whose paths are kept in an INI file next to the program, fading each
''' one in and out in turn until the mouse moves. Load does all the work: it reads the five paths
''' into a Form2 instance, then takes one of three paths. With "/c" on the command line it opens
''' that form as a settings dialog and saves the edited paths. With "/p" it quits at once. Otherwise
''' it starts the show. The show never returns from Load and keeps the form responsive through
''' Application.DoEvents. The MouseMove handlers, raised from those DoEvents calls, end the program
''' by comparing against the pointer position recorded at start.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Pointer position in screen coordinates, taken once in Load just before the cursor is hidden;
    ''' every MouseMove handler compares its event coordinates against this pair.
    ''' </summary>
    Dim MousePosX As Integer
    Dim MousePosY As Integer
    ''' <summary>
    ''' One counter shared by every fade loop in Load; each loop resets it to 0 or counts it back
    ''' down to 0, so no fade depends on where another left it.
    ''' </summary>
    Dim fadeStep As Integer
    ''' <summary>
    ''' Full path of the INI file, built once in Load and then used for both the reads and the
    ''' writes.
    ''' </summary>
    Dim iniFileName As String

    Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Without Auto, this declaration marshals its strings as ANSI, while the two read declarations
    ''' use Auto.
    ''' </summary>
    Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Declare Auto Function GetPrivateProfileInt Lib "KERNEL32.DLL" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Form2 instance does two jobs: it is the settings dialog, and its gazou1 to gazou5
        ' fields hold the paths that the slideshow reads.
        Dim sSetup As New Form2
        Dim sIniFilePath As String


        iniFileName = "config.ini"
        sIniFilePath = System.Windows.Forms.Application.StartupPath
        ' StartupPath usually has no trailing backslash, so one is added; for example, "C:\Apps"
        ' becomes "C:\Apps\config.ini".
        If sIniFilePath.EndsWith("\") = False Then
            sIniFilePath += "\"
        End If
        iniFileName = sIniFilePath & iniFileName
        Dim stb As New System.Text.StringBuilder
        ' One 256-character buffer is reused for all five reads, so a stored path longer than 255
        ' characters comes back cut short. A missing file or key yields the empty default, which
        ' later counts as an empty slot.
        stb.Capacity = 256
        GetPrivateProfileString("IMAGE", "gazou1", "", stb, stb.Capacity, iniFileName)
        sSetup.gazou1 = stb.ToString
        GetPrivateProfileString("IMAGE", "gazou2", "", stb, stb.Capacity, iniFileName)
        sSetup.gazou2 = stb.ToString
        GetPrivateProfileString("IMAGE", "gazou3", "", stb, stb.Capacity, iniFileName)
        sSetup.gazou3 = stb.ToString
        GetPrivateProfileString("IMAGE", "gazou4", "", stb, stb.Capacity, iniFileName)
        sSetup.gazou4 = stb.ToString
        GetPrivateProfileString("IMAGE", "gazou5", "", stb, stb.Capacity, iniFileName)
        sSetup.gazou5 = stb.ToString

        ' InStr returns a 1-based position or 0, and it searches the whole command line, program
        ' path included, for "/c".
        If InStr(System.Environment.CommandLine, "/c") <> 0 Then
            Me.Visible = False

            ' The dialog opens with the five fields already filled from the INI file above.
            sSetup.ShowDialog()

            ' On cancel nothing is written, so the INI file keeps its earlier values. In both
            ' cases End stops the program before any slideshow code runs.
            If sSetup.OKClicked Then
                WritePrivateProfileString("IMAGE", "gazou1", sSetup.gazou1, iniFileName)
                WritePrivateProfileString("IMAGE", "gazou2", sSetup.gazou2, iniFileName)
                WritePrivateProfileString("IMAGE", "gazou3", sSetup.gazou3, iniFileName)
                WritePrivateProfileString("IMAGE", "gazou4", sSetup.gazou4, iniFileName)
                WritePrivateProfileString("IMAGE", "gazou5", sSetup.gazou5, iniFileName)
            End If
            End
        End If 'Show Configuration Dialog

        ' "/p" exits without showing anything.
        If InStr(System.Environment.CommandLine, "/p") > 0 Then
            End
        End If
        ' Without this check the endless loop below would find no image to fade and would show
        ' nothing until the mouse moves.
        If sSetup.gazou1 = "" And sSetup.gazou2 = "" And sSetup.gazou3 = "" And sSetup.gazou4 = "" And sSetup.gazou5 = "" Then
            MessageBox.Show("画像が選択されていません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        ' The handlers end the program as soon as an event reports coordinates other than these.
        MousePosX = MousePosition.X
        MousePosY = MousePosition.Y
        Cursor.Hide()
        ' PictureBoxinter is shown only during the opening fade and is hidden again once it ends.
        PictureBoxinter.Visible = True
        ' The loops below keep Load from returning, so the form is shown here.
        Me.Show()
        fadeStep = 0
        Do Until fadeStep = 100
            ' Form.Opacity clamps values above 1, so the welcome picture is fully opaque from
            ' fadeStep = 20 (0.05 × 20) through 99. It then fades down from 4.95 (clamped to 1).
            Me.Opacity = 0.05 * fadeStep
            Application.DoEvents()
            fadeStep = fadeStep + 1
        Loop
        ' Counting down from 100, the opacity stays clamped at 1 until step 20. It then drops from
        ' 0.95 at step 19 to 0.05 at step 1, so the form is left at 0.05.
        Do Until fadeStep = 0
            Me.Opacity = 0.05 * fadeStep
            Application.DoEvents()
            fadeStep = fadeStep - 1
        Loop
        PictureBoxinter.Visible = False
        ' This loop has no exit. Only the mouse-move handlers end the program. An empty slot, or one
        ' whose file can't be loaded, is skipped, but its box is still shown and hidden. DoEvents
        ' here keeps the handlers running when no file can be loaded.
        Do
            Application.DoEvents()
            ' Each box is made visible just before its own fade and hidden right after it, so only
            ' one of the five is shown at a time.
            PictureBox1.Visible = True
            If sSetup.gazou1 <> "" Then
                ' The file is loaded again on every pass, and the last pass's image is released
                ' first. A file that is gone or can't be read leaves the box empty.
                If Not PictureBox1.Image Is Nothing Then PictureBox1.Image.Dispose()
                Try
                    PictureBox1.Image = System.Drawing.Image.FromFile(sSetup.gazou1)
                Catch
                    PictureBox1.Image = Nothing
                End Try
            End If
            ' The fade runs only when an image is present, so an empty or unreadable slot moves
            ' straight on to the next box.
            If Not PictureBox1.Image Is Nothing Then
                fadeStep = 0
                Do Until fadeStep = 230
                    ' Full opacity is reached at fadeStep = 200 (0.005 × 200). Steps 200 to 229
                    ' hold the image before the fade-out starts from 230.
                    Me.Opacity = 0.005 * fadeStep
                    ' Fade length is counted in DoEvents passes, not in time, so how fast it runs
                    ' depends on the machine.
                    Application.DoEvents()
                    fadeStep = fadeStep + 1
                Loop
                ' The fade-out starts at 1.15, which clamps to 1, so steps 230 to 200 add another
                ' 30 steps of full opacity. The visible fall runs from 0.995 at step 199 to 0.005
                ' at step 1.
                Do Until fadeStep = 0
                    Me.Opacity = 0.005 * fadeStep
                    Application.DoEvents()
                    fadeStep = fadeStep - 1
                Loop
            End If
            PictureBox1.Visible = False
            PictureBox2.Visible = True
            ' Slots 2 to 5 repeat slot 1's pattern of reloading, skipping on failure, fading in to
            ' 230, then fading back down.
            If sSetup.gazou2 <> "" Then
                If Not PictureBox2.Image Is Nothing Then PictureBox2.Image.Dispose()
                Try
                    PictureBox2.Image = System.Drawing.Image.FromFile(sSetup.gazou2)
                Catch
                    PictureBox2.Image = Nothing
                End Try
            End If
            If Not PictureBox2.Image Is Nothing Then
                fadeStep = 0
                Do Until fadeStep = 230
                    Me.Opacity = 0.005 * fadeStep
                    Application.DoEvents()
                    fadeStep = fadeStep + 1
                Loop
                Do Until fadeStep = 0
                    Me.Opacity = 0.005 * fadeStep
                    Application.DoEvents()
                    fadeStep = fadeStep - 1
                Loop
            End If
            PictureBox2.Visible = False
            PictureBox3.Visible = True
            If sSetup.gazou3 <> "" Then
                If Not PictureBox3.Image Is Nothing Then PictureBox3.Image.Dispose()
                Try
                    PictureBox3.Image = System.Drawing.Image.FromFile(sSetup.gazou3)
                Catch
                    PictureBox3.Image = Nothing
                End Try
            End If
            If Not PictureBox3.Image Is Nothing Then
                fadeStep = 0
                Do Until fadeStep = 230
                    Me.Opacity = 0.005 * fadeStep
                    Application.DoEvents()
                    fadeStep = fadeStep + 1
                Loop
                Do Until fadeStep = 0
                    Me.Opacity = 0.005 * fadeStep
                    Application.DoEvents()
                    fadeStep = fadeStep - 1
                Loop
            End If
            PictureBox3.Visible = False
            PictureBox4.Visible = True
            If sSetup.gazou4 <> "" Then
                If Not PictureBox4.Image Is Nothing Then PictureBox4.Image.Dispose()
                Try
                    PictureBox4.Image = System.Drawing.Image.FromFile(sSetup.gazou4)
                Catch
                    PictureBox4.Image = Nothing
                End Try
            End If
            If Not PictureBox4.Image Is Nothing Then
                fadeStep = 0
                Do Until fadeStep = 230
                    Me.Opacity = 0.005 * fadeStep
                    Application.DoEvents()
                    fadeStep = fadeStep + 1
                Loop
                Do Until fadeStep = 0
                    Me.Opacity = 0.005 * fadeStep
                    Application.DoEvents()
                    fadeStep = fadeStep - 1
                Loop
            End If
            PictureBox4.Visible = False
            PictureBox5.Visible = True
            If sSetup.gazou5 <> "" Then
                If Not PictureBox5.Image Is Nothing Then PictureBox5.Image.Dispose()
                Try
                    PictureBox5.Image = System.Drawing.Image.FromFile(sSetup.gazou5)
                Catch
                    PictureBox5.Image = Nothing
                End Try
            End If
            If Not PictureBox5.Image Is Nothing Then
                fadeStep = 0
                Do Until fadeStep = 230
                    Me.Opacity = 0.005 * fadeStep
                    Application.DoEvents()
                    fadeStep = fadeStep + 1
                Loop
                Do Until fadeStep = 0
                    Me.Opacity = 0.005 * fadeStep
                    Application.DoEvents()
                    fadeStep = fadeStep - 1
                Loop
            End If
            ' After the fifth box, the loop goes back to slot 1 and reads every file from disk
            ' again.
            PictureBox5.Visible = False
        Loop
    End Sub

    ''' <summary>
    ''' MouseMove fires on whichever control is under the pointer, so every control the pointer can
    ''' cross has its own copy of this check. End stops the program from inside the DoEvents call in
    ''' Load's loop.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If MousePosX <> e.X Or MousePosY <> e.Y Then End
    End Sub

    ''' <summary>
    ''' The form's own handler covers any area that no picture box covers.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If MousePosX <> e.X Or MousePosY <> e.Y Then End
    End Sub

    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        If MousePosX <> e.X Or MousePosY <> e.Y Then End
    End Sub

    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        If MousePosX <> e.X Or MousePosY <> e.Y Then End
    End Sub

    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        If MousePosX <> e.X Or MousePosY <> e.Y Then End
    End Sub

    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        If MousePosX <> e.X Or MousePosY <> e.Y Then End
    End Sub

    ''' <summary>
    ''' This handler covers the opening fade, while PictureBoxinter is the visible box.
    ''' </summary>
    Private Sub PictureBoxinter_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxinter.MouseMove
        If MousePosX <> e.X Or MousePosY <> e.Y Then End
    End Sub
End Class
