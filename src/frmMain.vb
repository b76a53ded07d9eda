' This code runs a borderless settings window. At load it reads one tab-separated line of seven
' integers from the options file. If reading fails, it writes defaults to the file and to the
' fields instead. The resolution list and the full-screen toggle change the public fields, then
' rewrite the whole file through WriteAutopatchOPT from all seven current values, so those fields
' must stay current before any write. Button pictures are swapped on mouse events using bitmaps
' under ImagePath, and getMd5Hash turns a string into a lowercase hex MD5 digest.
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text

Public Class frmMain
    ''' <summary>
    ''' ReleaseCapture and SendMessage work as a pair in frmMain_MouseDown: the mouse capture is
    ''' released, then Windows is told to start moving the window.
    ''' </summary>
    Private Declare Function ReleaseCapture Lib "user32" () As Boolean
    Private Declare Function SendMessage Lib "user32" _
   Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, _
   ByVal wParam As Integer, ByVal lParam As Integer) As Boolean
    Const WM_SYSCOMMAND As Integer = &H112
    ''' <summary>
    ''' SC_MOVE + HTCAPTION gives &amp;HF012, which is passed as the WM_SYSCOMMAND wParam so Windows
    ''' moves the form as if its caption were dragged.
    ''' </summary>
    Const SC_MOVE As Long = &HF010&
    Const HTCAPTION As Integer = 2

    Private Declare Function SetClassLong Lib "user32" Alias "SetClassLongA" _
        (ByVal hwnd As Integer, ByVal nIndex As Integer, _
        ByVal dwNewLong As Integer) As Integer
    Private Declare Function GetClassLong Lib "user32" Alias "GetClassLongA" _
        (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer

    ''' <summary>
    ''' Used as the window size written when switching to full screen in pbxFull_Click.
    ''' </summary>
    Public RealScreenH As Integer ' 顯示器實際解析度
    Public RealScreenW As Integer ' 顯示器實際解析度
    ''' <summary>
    ''' Every button bitmap is loaded from this folder, and Image.FromFile throws if a named file is
    ''' missing.
    ''' </summary>
    Public ImagePath As String = Application.StartupPath + "/Image/Autopatch/MY/"
    ''' <summary>
    ''' Holds one line in the order WindowMode, WindowWSize, WindowHSize, UsingBig5, Using60FPS,
    ''' LoginMap, VSync; reader and writer both depend on this order.
    ''' </summary>
    Private AOoptFilePath As String = Application.StartupPath + "/ini/" + "AutopatchOption.opt"
    ''' <summary>
    ''' At load, 1 means windowed and any other value means full screen; pbxFull_Click writes 0 for
    ''' full screen.
    ''' </summary>
    Public WindowMode As Integer
    Public WindowWSize As Integer
    Public WindowHSize As Integer
    Public UsingBig5 As Integer
    Public Using60FPS As Integer
    Public LoginMap As Integer
    Public VSync As Integer
    ''' <summary>
    ''' Mirrors WindowMode; while True the resolution list cannot be opened.
    ''' </summary>
    Private IsFull As Boolean = False

    ''' <summary>
    ''' Reads only the first line. Any failure jumps to Label_Error and returns False: a missing
    ''' file, fewer than seven fields, or a non-numeric field. Fields assigned before the failure
    ''' keep their new values; for example "1&lt;tab&gt;800" sets WindowMode and WindowWSize, then
    ''' fails at strary(2).
    ''' </summary>
    Private Function ReadAutopatchOPT() As Boolean
        '讀取設定檔的值
        Dim sr As IO.StreamReader
        Dim sWholeReadFile As String
        sWholeReadFile = ""
        Dim strary() As String
        On Error GoTo Label_Error
        sr = New System.IO.StreamReader(AOoptFilePath)

        sWholeReadFile = sr.ReadLine()
        ' The string elements are converted implicitly to Integer on assignment below.
        strary = Split(sWholeReadFile, vbTab)

        sr.Close()
        sr = Nothing
        WindowMode = strary(0)
        WindowWSize = strary(1)
        WindowHSize = strary(2)
        UsingBig5 = strary(3)
        Using60FPS = strary(4)
        LoginMap = strary(5)
        VSync = strary(6)

        Return True

Label_Error:
        Return False
    End Function

    ''' <summary>
    ''' Overwrites the file, because append is False, with one line and no newline. The defaults
    ''' give "1&lt;tab&gt;1024&lt;tab&gt;768&lt;tab&gt;0&lt;tab&gt;0&lt;tab&gt;0&lt;tab&gt;0". Any
    ''' error, such as a missing ini folder, returns False, and none of the callers here check the
    ''' result.
    ''' </summary>
    Public Function WriteAutopatchOPT(lpWindowMode As Integer, lpWindowWSize As Integer, lpWindowHSize As Integer, lpUsingBig5 As Integer, lpUsing60FPS As Integer, lpLoginMap As Integer, lpVSync As Integer) As Boolean
        '寫入設定檔
        Dim sw As IO.StreamWriter
        Dim isw As String
        On Error GoTo Label_Error

        isw = lpWindowMode & vbTab & lpWindowWSize & vbTab & lpWindowHSize & vbTab & lpUsingBig5 & vbTab & lpUsing60FPS & vbTab & lpLoginMap & vbTab & lpVSync

        ' Encoding.Default is the system ANSI code page.
        sw = New System.IO.StreamWriter(AOoptFilePath, False, System.Text.Encoding.Default)
        sw.Write(isw)

        ' 清除目前寫入器的所有緩衝區
        sw.Flush()
        sw.Close()
        sw = Nothing

        Return True

Label_Error:
        Return False
    End Function


    Private Sub frmMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles Me.MouseDown
        '拖曳主視窗
        ReleaseCapture()
        SendMessage(Me.Handle, WM_SYSCOMMAND, SC_MOVE + HTCAPTION, 0)

        ' Clicking the form body also closes the resolution list.
        If lbxWS.Visible = True Then
            lbxWS.Visible = False
        End If
    End Sub

    Private Sub frmMain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Call modFunc.GetScreenSize()

        ' The defaults are written and also reassigned in memory, because a failed read may
        ' already have changed some fields.
        If ReadAutopatchOPT() = False Then
            WriteAutopatchOPT(1, 1024, 768, 0, 0, 0, 0)
            WindowMode = 1
            WindowWSize = 1024
            WindowHSize = 768
            UsingBig5 = 0
            Using60FPS = 0
            LoginMap = 0
            VSync = 0
        End If

        pbxClose.BackgroundImage = Image.FromFile(ImagePath + "Close0.bmp")
        pbxGameSetting.BackgroundImage = Image.FromFile(ImagePath + "Setting2.bmp")


        pbxWS.BackgroundImage = Image.FromFile(ImagePath + "Resolution.bmp")
        ' The "W x H" format must match the " x " separator that lbxWS_SelectedIndexChanged splits
        ' on, so the list items must use it too.
        lblWS.Text = WindowWSize & " x " & WindowHSize

        If WindowMode = 1 Then
            IsFull = False
            pbxFull.BackgroundImage = Image.FromFile(ImagePath + "Choice1.bmp")
        Else
            IsFull = True
            pbxFull.BackgroundImage = Image.FromFile(ImagePath + "Choice0.bmp")
        End If

        ' The settings form opens with the main form; pbxGameSetting_Click later toggles it.
        frmSetting.Show()
    End Sub

    ''' <summary>
    ''' Moving over the form itself restores both buttons to their resting images, which ends the
    ''' hover images set by the buttons' own MouseMove handlers.
    ''' </summary>
    Private Sub frmMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' The Using block disposes the image being replaced once the new one is assigned.
        Using previous As Image = pbxClose.BackgroundImage
            pbxClose.BackgroundImage = Image.FromFile(ImagePath + "Close0.bmp")
        End Using
        Using previous As Image = pbxGameSetting.BackgroundImage
            pbxGameSetting.BackgroundImage = Image.FromFile(ImagePath + "Setting2.bmp")
        End Using
    End Sub

    '********設定按鈕*************
    Private Sub pbxGameSetting_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxGameSetting.MouseUp
        ' The settings button uses Setting2 at rest, Setting1 on hover and Setting0 while pressed.
        pbxGameSetting.BackgroundImage = Image.FromFile(ImagePath + "Setting2.bmp")
    End Sub

    Private Sub pbxGameSetting_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxGameSetting.MouseDown
        pbxGameSetting.BackgroundImage = Image.FromFile(ImagePath + "Setting0.bmp")
    End Sub

    Private Sub pbxGameSetting_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxGameSetting.MouseMove
        ' While the left button is held, the pressed image from MouseDown is kept instead of the
        ' hover image.
        If e.Button = MouseButtons.Left Then
            Return
        End If

        Using previous As Image = pbxGameSetting.BackgroundImage
            pbxGameSetting.BackgroundImage = Image.FromFile(ImagePath + "Setting1.bmp")
        End Using
    End Sub


    '********遊戲登入器*************
    Private Sub pbxGameExe_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxGameExe.MouseUp

    End Sub

    Private Sub pbxGameExe_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxGameExe.MouseDown

    End Sub

    Private Sub pbxGameExe_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxGameExe.MouseMove
        If e.Button = MouseButtons.Left Then
            Return
        End If

    End Sub
    '********開啟遊戲*************
    Private Sub pbxGameOnExe_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxGameOnExe.MouseUp

    End Sub

    Private Sub pbxGameOnExe_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxGameOnExe.MouseDown

    End Sub

    Private Sub pbxGameOnExe_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxGameOnExe.MouseMove

    End Sub

    Private Sub pbxMini_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxMini.MouseMove

    End Sub


    Private Sub pbxMini_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxMini.MouseUp

    End Sub

    Private Sub pbxMini_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxMini.MouseDown

    End Sub


    ''' <summary>
    ''' The close button uses Close0 at rest, Close1 on hover and Close2 while pressed.
    ''' </summary>
    Private Sub pbxClose_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxClose.MouseMove
        If (e.Button = MouseButtons.Left) Then
            Return
        End If

        Using previous As Image = pbxClose.BackgroundImage
            pbxClose.BackgroundImage = Image.FromFile(ImagePath + "Close1.bmp")
        End Using
    End Sub

    Private Sub pbxClose_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxClose.MouseUp
        pbxClose.BackgroundImage = Image.FromFile(ImagePath + "Close0.bmp")
    End Sub

    Private Sub pbxClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxClose.MouseDown
        pbxClose.BackgroundImage = Image.FromFile(ImagePath + "Close2.bmp")
    End Sub

    Private Sub pbxMini_Click(sender As Object, e As System.EventArgs) Handles pbxMini.Click
        WindowState = FormWindowState.Minimized
    End Sub

    Private Sub pbxClose_Click(sender As Object, e As System.EventArgs) Handles pbxClose.Click
        If lbxWS.Visible = True Then
            lbxWS.Visible = False
        End If
        ' Disposing the main form closes it; the list is hidden first.
        Dispose()
    End Sub

    Private Sub pbxWS_Click(sender As Object, e As System.EventArgs) Handles pbxWS.Click
        ' A resolution can be chosen only in windowed mode.
        If IsFull = True Then
            Return
        End If

        lbxWS.Visible = True
    End Sub

    Private Sub lblWS_Click(sender As Object, e As System.EventArgs) Handles lblWS.Click
        If IsFull = True Then
            Return
        End If

        lbxWS.Visible = True
    End Sub

    Private Sub lbxWS_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lbxWS.SelectedIndexChanged
        ' For the item "1280 x 720", splitting gives {"1280","720"}, so WindowWSize=1280 and
        ' WindowHSize=720, and then the file is rewritten with these.
        lblWS.Text = lbxWS.SelectedItem.ToString()

        Dim strary() As String
        strary = Split(lblWS.Text, " x ")
        WindowWSize = strary(0)
        WindowHSize = strary(1)
        WriteAutopatchOPT(WindowMode, WindowWSize, WindowHSize, UsingBig5, Using60FPS, LoginMap, VSync)
        lbxWS.Visible = False
    End Sub

    Private Sub pbxFull_Click(sender As Object, e As System.EventArgs) Handles pbxFull.Click
        If lbxWS.Visible = True Then
            lbxWS.Visible = False
        End If

        ' Going from full screen to windowed keeps the current size. For example, 1024x768
        ' windowed, toggled to full screen on a 1920x1080 screen, then back, stays at 1920x1080
        ' with WindowMode 1.
        If IsFull = True Then
            WindowMode = 1
            WriteAutopatchOPT(WindowMode, WindowWSize, WindowHSize, UsingBig5, Using60FPS, LoginMap, VSync)
            pbxFull.BackgroundImage = Image.FromFile(ImagePath + "Choice1.bmp")
            IsFull = False
        Else
            ' The full-screen branch sets mode 0 and the real screen size before writing, so the
            ' file gets the new values.
            pbxFull.BackgroundImage = Image.FromFile(ImagePath + "Choice0.bmp")
            IsFull = True
            WindowMode = 0
            WindowWSize = RealScreenW
            WindowHSize = RealScreenH
            WriteAutopatchOPT(WindowMode, WindowWSize, WindowHSize, UsingBig5, Using60FPS, LoginMap, VSync)
            lblWS.Text = WindowWSize & " x " & WindowHSize
        End If
    End Sub

    Private Sub pbxGameSetting_Click(sender As Object, e As System.EventArgs) Handles pbxGameSetting.Click
        ' IsHandleCreated is the test for whether the form is showing. VB's default form instance
        ' is created again when it is accessed after Dispose, so the next click can show it again.
        If frmSetting.IsHandleCreated Then
            frmSetting.Dispose()
        Else
            frmSetting.Show()
        End If

    End Sub

    Private Sub pbxGameExe_Click(sender As Object, e As System.EventArgs) Handles pbxGameExe.Click

    End Sub


'********* 轉成MD5 ****************
    Public Function getMd5Hash(ByVal input As String) As String

        ' The input is encoded in the ANSI code page and hashed. Each of the 16 bytes becomes two
        ' lowercase hex digits, for 32 characters; for example, byte 10 becomes "0a".
        Dim md5Hash As MD5 = MD5.Create()


        Dim data As Byte() = md5Hash.ComputeHash(Encoding.Default.GetBytes(input))
        Dim sBuilder As New StringBuilder()

        Dim i As Integer
        For i = 0 To data.Length - 1
            sBuilder.Append(data(i).ToString("x2"))
        Next i


        Return sBuilder.ToString()
    End Function


'********開啟遊戲*************
    Private Sub pbxGameOnExe_Click(sender As Object, e As System.EventArgs) Handles pbxGameOnExe.Click

    End Sub

End Class
