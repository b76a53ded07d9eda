''' <summary>
''' The launcher's jobs through its default form instances, as My.Forms gives them. The test host is
''' not the launcher's exe, so each test points frmMain at the options file and art beside the
''' built exe in this folder (copied there by the build) before the form loads.
''' </summary>
Public Class LauncherTests
    Implements IDisposable

    ''' <summary>
    ''' Base folder of the test host, where the built exe, its ini folder and its Image folder sit
    ''' side by side.
    ''' </summary>
    Private Shared ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly OptFile As String = Path.Combine(Dir, "ini/AutopatchOption.opt")
    ''' <summary>
    ''' Line(1, 1024, 768, 0, 0, 0, 0) gives "1", "1024", "768" and four "0" joined by tabs; the
    ''' missing-or-bad test expects exactly this text written back.
    ''' </summary>
    Private Shared ReadOnly Defaults As String = Line(1, 1024, 768, 0, 0, 0, 0)

    ''' <summary>
    ''' Tab-joined with no trailing newline, because the tests compare the whole file text against
    ''' this string.
    ''' </summary>
    Private Shared Function Line(ParamArray values() As Integer) As String
        Return String.Join(vbTab, values)
    End Function

    ''' <summary>Writes the options file (Nothing deletes it), then opens a fresh frmMain.</summary>
    Private Shared Function Open(options As String) As frmMain
        ' File.Delete does not throw when the file is already absent, so a Nothing case can run
        ' twice.
        If options Is Nothing Then File.Delete(OptFile) Else File.WriteAllText(OptFile, options)
        ' Reading the My.Forms default instance creates a new form when the previous one was set
        ' to Nothing in Dispose.
        Dim main = Forms.frmMain
        main.ImagePath = Path.Combine(Dir, "Image/Autopatch/MY/")
        ' The private path field is set through reflection before Show, because Show raises Load,
        ' which reads the options file from that path.
        GetType(frmMain).GetField("AOoptFilePath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(main, OptFile)
        main.Show()
        Return main
    End Function

    ''' <summary>Raises a control's event the way a user's action does, through its On... method.</summary>
    Private Shared Sub Raise(control As Control, name As String, e As EventArgs)
        ' GetMethod finds the protected On<name> method, so the form's handlers run as they would
        ' for real input; a misspelled name makes GetMethod return Nothing and Invoke throw
        ' NullReferenceException.
        control.GetType().GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Private Shared Sub Click(control As Control)
        Raise(control, "Click", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Thirty rounds of DoEvents with 10 ms sleeps, roughly 300 ms, let queued window messages run
    ''' before assertions about placement or window state.
    ''' </summary>
    Private Shared Sub Pump()
        For i = 1 To 30
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>
    ''' The top-left pixel identifies which art a box shows and is compared against Art.
    ''' </summary>
    Private Shared Function Pixel(control As Control) As Color
        Return CType(control.BackgroundImage, Bitmap).GetPixel(0, 0)
    End Function

    Private Shared Function Art(name As String) As Color
        ' Color is a structure, so the returned value outlives the bitmap that the Using block
        ' disposes.
        Using bitmap As New Bitmap(Path.Combine(Dir, "Image/Autopatch/MY/" & name & ".bmp"))
            Return bitmap.GetPixel(0, 0)
        End Using
    End Function

    ''' <summary>
    ''' xUnit disposes the class after each test; setting the default instances to Nothing disposes
    ''' those forms, so the next Open starts from fresh ones.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.frmSetting = Nothing
        Forms.frmMain = Nothing
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Start_ShowsTheOptionsFileAndPinsSettingsBesideIt()
        ' A first field of 0 shows Choice0 art on pbxFull, and 1600 and 900 become the label text.
        Dim main = Open(Line(0, 1600, 900, 0, 0, 0, 0))
        Assert.Equal("1600 x 900", main.lblWS.Text)
        Assert.Equal(Art("Choice0"), Pixel(main.pbxFull))
        Pump()
        ' The settings window lands 400 px right of the launcher at the same top, but only after
        ' pending messages are pumped.
        Assert.Equal(New Point(main.Left + 400, main.Top), Forms.frmSetting.Location)
    End Sub

    <Theory>
    <InlineData(Nothing)>
    <InlineData("1" & vbTab & "800" & vbTab & "600")>
    <InlineData("0" & vbTab & "800" & vbTab & "x" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0")>
    Public Sub Start_MissingOrBadOptionsFile_GivesTheDefaultsWrittenBack(options As String)
        ' The three cases are no file, only three fields, and a non-numeric height "x".
        Dim main = Open(options)
        Assert.Equal("1024 x 768", main.lblWS.Text)
        Assert.Equal(Art("Choice1"), Pixel(main.pbxFull))
        Assert.Equal(Defaults, File.ReadAllText(OptFile))
    End Sub

    <Fact>
    Public Sub Resolution_BoxOrLabelOpensTheList_PickingWritesTheSize()
        Dim main = Open(Defaults)
        Click(main.pbxWS)
        Assert.True(main.lbxWS.Visible)
        main.lbxWS.Visible = False
        Click(main.lblWS)
        Assert.True(main.lbxWS.Visible)
        ' Setting SelectedItem alone updates the label, rewrites the file and hides the list.
        main.lbxWS.SelectedItem = "1920 x 1080"
        Assert.Equal("1920 x 1080", main.lblWS.Text)
        Assert.Equal(Line(1, 1920, 1080, 0, 0, 0, 0), File.ReadAllText(OptFile))
        Assert.False(main.lbxWS.Visible)
    End Sub

    <Fact>
    Public Sub Fullscreen_WritesTheScreenSize_WindowedKeepsIt()
        ' The file starts windowed, with 1 as its first field.
        Dim main = Open(Line(1, 1024, 768, 1, 0, 1, 0))
        Dim screen = Windows.Forms.Screen.PrimaryScreen.Bounds.Size
        ' The first click switches to full screen: field one becomes 0, and the size becomes the
        ' primary screen's.
        Click(main.pbxFull)
        Assert.Equal(Line(0, screen.Width, screen.Height, 1, 0, 1, 0), File.ReadAllText(OptFile))
        Assert.Equal(screen.Width & " x " & screen.Height, main.lblWS.Text)
        ' While in full screen, the resolution box does not open the list.
        Click(main.pbxWS)
        Assert.False(main.lbxWS.Visible)
        Click(main.pbxFull)
        ' Switching back to windowed keeps the screen size rather than restoring 1024 x 768.
        Assert.Equal(Line(1, screen.Width, screen.Height, 1, 0, 1, 0), File.ReadAllText(OptFile))
        Assert.Equal(Art("Choice1"), Pixel(main.pbxFull))
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    Public Sub Settings_ShowTheValuesOpenedWith_ChoicesChangeThem(value As Integer)
        Dim main = Open(Line(1, 1024, 768, value, value, value, value))
        Dim setting = Forms.frmSetting
        ' Each pair holds the box for value 0, then the one for value 1.
        For Each pair In {({setting.pbxTitan, setting.pbxTNL}), ({setting.pbxBIG5, setting.pbxGB2312}), ({setting.pbx30FPS, setting.pbx60FPS})}
            ' With value 1, pbxTNL shows Choice1 and pbxTitan shows Choice0; clicking pbxTitan
            ' swaps the two.
            Assert.Equal({Art("Choice1"), Art("Choice0")}, {Pixel(pair(value)), Pixel(pair(1 - value))})
            Click(pair(1 - value))
            Assert.Equal({Art("Choice0"), Art("Choice1")}, {Pixel(pair(value)), Pixel(pair(1 - value))})
        Next
        ' VSync has a single box that shows Choice0 or Choice1 for its own value.
        Assert.Equal(Art("Choice" & value), Pixel(setting.pbxVSync))
        Click(setting.pbxVSync)
        Assert.Equal(Art("Choice" & (1 - value)), Pixel(setting.pbxVSync))
        Assert.Equal({1 - value, 1 - value, 1 - value, 1 - value}, {main.LoginMap, main.UsingBig5, main.Using60FPS, main.VSync})
    End Sub

    <Fact>
    Public Sub Save_WritesAllSevenValuesAndQuits()
        File.WriteAllText(OptFile, Line(1, 1280, 720, 1, 1, 0, 1))
        ' Runs the real exe under mono and polls about 10 s (100 × 100 ms) for a window titled
        ' GameSetting.
        Using launcher = Process.Start("mono", """" & Path.Combine(Dir, "MHAutoPatch.exe") & """")
            Dim window = ""
            For i = 1 To 100
                window = Xdotool("search --name GameSetting")
                If window <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' Coordinates are relative to that window; the final assertion shows the sixth field
            ' goes from 0 to 1, and the second click saves and quits.
            Xdotool("mousemove --sync --window " & window & " 42 59 click 1")
            Threading.Thread.Sleep(500)
            Xdotool("mousemove --sync --window " & window & " 74 296 click 1")
            Dim quit = launcher.WaitForExit(10000)
            ' A launcher that has not exited within 10 s is killed so it does not outlive the
            ' test, which then fails.
            If Not quit Then launcher.Kill()
            Assert.True(quit)
        End Using
        Assert.Equal(Line(1, 1280, 720, 1, 1, 1, 1), File.ReadAllText(OptFile))
    End Sub

    Private Shared Function Xdotool(arguments As String) As String
        ' Redirecting output requires UseShellExecute False; reading to the end before WaitForExit
        ' keeps a full pipe from blocking the tool.
        Dim info As New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using tool = Process.Start(info)
            Dim output = tool.StandardOutput.ReadToEnd().Trim()
            tool.WaitForExit()
            Return output
        End Using
    End Function

    <Fact>
    Public Sub Save_WithoutTheIniFolder_StaysOpen()
        Open(Defaults)
        Dim ini = Path.Combine(Dir, "ini")
        ' With the ini folder gone, the save cannot write, and the window must stay open; Finally
        ' restores the folder for later tests.
        Directory.Move(ini, ini & ".away")
        Try
            Click(Forms.frmSetting.pbxSaveSetting)
            Assert.True(Forms.frmSetting.Visible)
        Finally
            Directory.Move(ini & ".away", ini)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsButton_ClosesTheOpenWindow_ThenOpensAFreshOne()
        Dim main = Open(Defaults)
        ' Load has already opened a settings window; the button first disposes it.
        Dim first = Forms.frmSetting
        Click(main.pbxGameSetting)
        Assert.True(first.IsDisposed)
        main.LoginMap = 1
        Click(main.pbxGameSetting)
        Assert.NotSame(first, Forms.frmSetting)
        Assert.True(Forms.frmSetting.Visible)
        ' The fresh window reads LoginMap as it is at that moment, so pbxTNL shows it as chosen.
        Assert.Equal(Art("Choice1"), Pixel(Forms.frmSetting.pbxTNL))
    End Sub

    <Fact>
    Public Sub CloseButton_ClosesTheLauncher()
        Dim main = Open(Defaults)
        Click(main.pbxClose)
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub MinimizeButton_MinimizesTheLauncher()
        Dim main = Open(Defaults)
        Click(main.pbxMini)
        Pump()
        Assert.Equal(FormWindowState.Minimized, main.WindowState)
    End Sub

    <Fact>
    Public Sub Background_MouseDownClosesTheResolutionList_MouseMoveFreesTheReplacedImages()
        Dim main = Open(Defaults)
        Click(main.pbxWS)
        Raise(main, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.False(main.lbxWS.Visible)
        Dim replaced = main.pbxClose.BackgroundImage
        Raise(main, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        ' The earlier image is disposed after the move, and reading Width on a disposed GDI+ image
        ' throws ArgumentException.
        Assert.Throws(Of ArgumentException)(Function() replaced.Width)
    End Sub

    <Fact>
    Public Sub GetMd5Hash_GivesTheLowercaseHexMd5()
        ' "abc" is the standard MD5 test vector, and the expected value is 32 lowercase hex
        ' characters.
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", Forms.frmMain.getMd5Hash("abc"))
    End Sub
End Class
