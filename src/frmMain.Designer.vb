<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.pbxMini = New System.Windows.Forms.PictureBox()
        Me.pbxClose = New System.Windows.Forms.PictureBox()
        Me.pbxGameSetting = New System.Windows.Forms.PictureBox()
        Me.pbxGameExe = New System.Windows.Forms.PictureBox()
        Me.pbxGameOnExe = New System.Windows.Forms.PictureBox()
        Me.lbxWS = New System.Windows.Forms.ListBox()
        Me.lblWS = New System.Windows.Forms.Label()
        Me.pbxWS = New System.Windows.Forms.PictureBox()
        Me.pbxFull = New System.Windows.Forms.PictureBox()
        CType(Me.pbxMini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxGameSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxGameExe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxGameOnExe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxWS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxFull, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Interval = 1
        '
        'pbxMini
        '
        Me.pbxMini.BackColor = System.Drawing.Color.Transparent
        Me.pbxMini.Location = New System.Drawing.Point(350, 10)
        Me.pbxMini.Name = "pbxMini"
        Me.pbxMini.Size = New System.Drawing.Size(18, 18)
        Me.pbxMini.TabIndex = 3
        Me.pbxMini.TabStop = False
        '
        'pbxClose
        '
        Me.pbxClose.Location = New System.Drawing.Point(373, 10)
        Me.pbxClose.Name = "pbxClose"
        Me.pbxClose.Size = New System.Drawing.Size(18, 18)
        Me.pbxClose.TabIndex = 2
        Me.pbxClose.TabStop = False
        '
        'pbxGameSetting
        '
        Me.pbxGameSetting.Location = New System.Drawing.Point(12, 216)
        Me.pbxGameSetting.Name = "pbxGameSetting"
        Me.pbxGameSetting.Size = New System.Drawing.Size(110, 44)
        Me.pbxGameSetting.TabIndex = 17
        Me.pbxGameSetting.TabStop = False
        '
        'pbxGameExe
        '
        Me.pbxGameExe.BackColor = System.Drawing.Color.Transparent
        Me.pbxGameExe.Location = New System.Drawing.Point(12, 185)
        Me.pbxGameExe.Name = "pbxGameExe"
        Me.pbxGameExe.Size = New System.Drawing.Size(110, 44)
        Me.pbxGameExe.TabIndex = 17
        Me.pbxGameExe.TabStop = False
        '
        'pbxGameOnExe
        '
        Me.pbxGameOnExe.BackColor = System.Drawing.Color.Transparent
        Me.pbxGameOnExe.Location = New System.Drawing.Point(12, 145)
        Me.pbxGameOnExe.Name = "pbxGameOnExe"
        Me.pbxGameOnExe.Size = New System.Drawing.Size(37, 18)
        Me.pbxGameOnExe.TabIndex = 17
        Me.pbxGameOnExe.TabStop = False
        '
        'lbxWS
        '
        Me.lbxWS.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.lbxWS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbxWS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbxWS.FormattingEnabled = True
        Me.lbxWS.ItemHeight = 12
        Me.lbxWS.Items.AddRange(New Object() {"1024 x 720", "1024 x 768", "1280 x 720", "1280 x 768", "1366 x 720", "1366 x 768", "1440 x 900", "1600 x 900", "1920 x 900", "1920 x 1080", "2560 x 1080", "2560 x 1440", "4096 x 2160"})
        Me.lbxWS.Location = New System.Drawing.Point(155, 167)
        Me.lbxWS.Name = "lbxWS"
        Me.lbxWS.Size = New System.Drawing.Size(153, 62)
        Me.lbxWS.TabIndex = 15
        Me.lbxWS.Visible = False
        '
        'lblWS
        '
        Me.lblWS.BackColor = System.Drawing.Color.Black
        Me.lblWS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblWS.Location = New System.Drawing.Point(160, 242)
        Me.lblWS.Name = "lblWS"
        Me.lblWS.Size = New System.Drawing.Size(125, 16)
        Me.lblWS.TabIndex = 16
        Me.lblWS.Text = "0 x 0"
        Me.lblWS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbxWS
        '
        Me.pbxWS.Location = New System.Drawing.Point(155, 240)
        Me.pbxWS.Name = "pbxWS"
        Me.pbxWS.Size = New System.Drawing.Size(153, 20)
        Me.pbxWS.TabIndex = 14
        Me.pbxWS.TabStop = False
        '
        'pbxFull
        '
        Me.pbxFull.Location = New System.Drawing.Point(329, 240)
        Me.pbxFull.Name = "pbxFull"
        Me.pbxFull.Size = New System.Drawing.Size(19, 19)
        Me.pbxFull.TabIndex = 13
        Me.pbxFull.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(400, 280)
        Me.Controls.Add(Me.lbxWS)
        Me.Controls.Add(Me.pbxGameSetting)
        Me.Controls.Add(Me.pbxGameExe)
        Me.Controls.Add(Me.pbxGameOnExe)
        Me.Controls.Add(Me.lblWS)
        Me.Controls.Add(Me.pbxWS)
        Me.Controls.Add(Me.pbxFull)
        Me.Controls.Add(Me.pbxMini)
        Me.Controls.Add(Me.pbxClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "mhautopatch"
        CType(Me.pbxMini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxGameSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxGameExe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxGameOnExe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxWS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxFull, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents pbxMini As System.Windows.Forms.PictureBox
    Friend WithEvents pbxClose As System.Windows.Forms.PictureBox
    Friend WithEvents pbxGameSetting As System.Windows.Forms.PictureBox
    Friend WithEvents pbxGameExe As System.Windows.Forms.PictureBox
    Friend WithEvents pbxGameOnExe As System.Windows.Forms.PictureBox
    Friend WithEvents lbxWS As System.Windows.Forms.ListBox
    Friend WithEvents lblWS As System.Windows.Forms.Label
    Friend WithEvents pbxWS As System.Windows.Forms.PictureBox
    Friend WithEvents pbxFull As System.Windows.Forms.PictureBox

End Class
