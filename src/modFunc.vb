''' <summary>
''' Reads the desktop's physical pixel resolution through GDI GetDeviceCaps on the screen device
''' context, which DPI scaling does not reduce, and stores it in frmMain's RealScreenW and
''' RealScreenH.
''' </summary>
Module modFunc
    Private Declare Function GetDeviceCaps Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer
    Private Const DESKTOPVERTRES As Integer = 117 '當前像素數
    Private Const DESKTOPHORZRES As Integer = 118 '當前像素數
    
    Public Sub GetScreenSize()
        Using DC As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            Dim hdc As IntPtr = DC.GetHdc
            Dim s As Size = New Size(GetDeviceCaps(hdc, DESKTOPHORZRES), GetDeviceCaps(hdc, DESKTOPVERTRES))
            DC.ReleaseHdc(hdc)
            frmMain.RealScreenH = s.Height
            frmMain.RealScreenW = s.Width
        End Using
    End Sub
End Module
