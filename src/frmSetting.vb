''' <summary>
''' Settings panel that shows each launcher option as picture boxes and writes each choice straight
''' into frmMain's shared fields. Load reads those fields to decide which box gets the selected
''' image. Each click handler updates its field and swaps the images. The save button passes the
''' option fields to WriteAutopatchOPT and ends the program when that call returns True. A timer
''' keeps the panel beside frmMain.
''' </summary>
Public Class frmSetting

    Private Sub frmSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pbxSaveSetting.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "SettingSave2.bmp")
        ' Choice1.bmp marks the selected option and Choice0.bmp the unselected one throughout.
        ' LoginMap 0 selects Titan, and any other value selects TNL.
        If frmMain.LoginMap = 0 Then
            pbxTNL.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
            pbxTitan.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
        Else
            pbxTNL.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
            pbxTitan.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
        End If
        ' Any nonzero UsingBig5 selects GB2312, not BIG5. This matches the click handlers, where
        ' GB2312 stores 1 and BIG5 stores 0.
        If frmMain.UsingBig5 <> 0 Then
            pbxBIG5.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
            pbxGB2312.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
        Else
            pbxBIG5.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
            pbxGB2312.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
        End If
        If frmMain.Using60FPS = 0 Then
            pbx30FPS.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
            pbx60FPS.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
        Else
            pbx30FPS.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
            pbx60FPS.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
        End If
        ' Only zero shows VSync as off; any other value, such as 2, shows it as on.
        If frmMain.VSync = 0 Then
            pbxVSync.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
        Else
            pbxVSync.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
        End If
    End Sub

    ''' <summary>
    ''' A move over the form itself means the pointer has left the save button, so its normal
    ''' SettingSave2 image comes back. Using disposes the replaced image after the new one is
    ''' assigned.
    ''' </summary>
    Private Sub frmSetting_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        Using previous As System.Drawing.Image = pbxSaveSetting.BackgroundImage
            pbxSaveSetting.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "SettingSave2.bmp")
        End Using
    End Sub

    Private Sub pbxSaveSetting_MouseDown(sender As Object, e As MouseEventArgs) Handles pbxSaveSetting.MouseDown
        ' SettingSave0 is the pressed look. It stays until MouseUp because the button's MouseMove
        ' ignores moves made while the left button is held.
        pbxSaveSetting.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "SettingSave0.bmp")
    End Sub

    Private Sub pbxSaveSetting_MouseMove(sender As Object, e As MouseEventArgs) Handles pbxSaveSetting.MouseMove
        ' While dragging with the left button down, returning here keeps the pressed image instead
        ' of switching to the hover image SettingSave1.
        If e.Button = MouseButtons.Left Then
            Return
        End If
        Using previous As System.Drawing.Image = pbxSaveSetting.BackgroundImage
            pbxSaveSetting.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "SettingSave1.bmp")
        End Using
    End Sub

    Private Sub pbxSaveSetting_MouseUp(sender As Object, e As MouseEventArgs) Handles pbxSaveSetting.MouseUp
        ' Releasing restores the normal image rather than the hover one, even though the pointer
        ' is still over the button.
        pbxSaveSetting.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "SettingSave2.bmp")
    End Sub

    Private Sub pbxTNL_Click(sender As Object, e As EventArgs) Handles pbxTNL.Click
        ' TNL stores 1 and Titan stores 0, the same encoding that Load reads.
        frmMain.LoginMap = 1
        pbxTNL.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
        pbxTitan.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
    End Sub

    Private Sub pbxTitan_Click(sender As Object, e As EventArgs) Handles pbxTitan.Click
        frmMain.LoginMap = 0
        pbxTNL.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
        pbxTitan.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
    End Sub

    Private Sub pbxBIG5_Click(sender As Object, e As EventArgs) Handles pbxBIG5.Click
        frmMain.UsingBig5 = 0
        pbxBIG5.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
        pbxGB2312.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
    End Sub

    Private Sub pbxGB2312_Click(sender As Object, e As EventArgs) Handles pbxGB2312.Click
        frmMain.UsingBig5 = 1
        pbxBIG5.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
        pbxGB2312.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
    End Sub

    Private Sub pbx30FPS_Click(sender As Object, e As EventArgs) Handles pbx30FPS.Click
        frmMain.Using60FPS = 0
        pbx30FPS.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
        pbx60FPS.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
    End Sub

    Private Sub pbx60FPS_Click(sender As Object, e As EventArgs) Handles pbx60FPS.Click
        frmMain.Using60FPS = 1
        pbx30FPS.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
        pbx60FPS.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
    End Sub

    Private Sub pbxVSync_Click(sender As Object, e As EventArgs) Handles pbxVSync.Click
        ' The toggle tests for exactly 1. Any other stored value becomes 1, including a value that
        ' Load showed as on, so a first click on a stored 2 leaves VSync on.
        If frmMain.VSync = 1 Then
            frmMain.VSync = 0
            pbxVSync.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice0.bmp")
        Else
            frmMain.VSync = 1
            pbxVSync.BackgroundImage = System.Drawing.Image.FromFile(frmMain.ImagePath & "Choice1.bmp")
        End If
    End Sub

    Private Sub pbxSaveSetting_Click(sender As Object, e As EventArgs) Handles pbxSaveSetting.Click
        ' The values go to WriteAutopatchOPT in this order. If it returns True, End terminates the
        ' whole process without closing the forms; otherwise the panel stays open.
        If frmMain.WriteAutopatchOPT(frmMain.WindowMode, frmMain.WindowWSize, frmMain.WindowHSize, frmMain.UsingBig5, frmMain.Using60FPS, frmMain.LoginMap, frmMain.VSync) Then
            End
        End If
    End Sub

    Private Sub tmrFixSize_Tick(sender As Object, e As EventArgs) Handles tmrFixSize.Tick
        ' Each tick pins this form 400 pixels right of frmMain's left edge, at the same top, so it
        ' follows frmMain when frmMain moves.
        Me.Location = New Point(frmMain.Location.X + 400, frmMain.Location.Y)
    End Sub
End Class
