<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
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

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetting))
        Me.pbxTNL = New System.Windows.Forms.PictureBox()
        Me.pbxTitan = New System.Windows.Forms.PictureBox()
        Me.pbxGB2312 = New System.Windows.Forms.PictureBox()
        Me.pbxBIG5 = New System.Windows.Forms.PictureBox()
        Me.pbx60FPS = New System.Windows.Forms.PictureBox()
        Me.pbx30FPS = New System.Windows.Forms.PictureBox()
        Me.pbxVSync = New System.Windows.Forms.PictureBox()
        Me.pbxSaveSetting = New System.Windows.Forms.PictureBox()
        Me.lblM0ToFake = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tmrFixSize = New System.Windows.Forms.Timer(Me.components)
        CType(Me.pbxTNL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxTitan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxGB2312, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxBIG5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbx60FPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbx30FPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxVSync, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxSaveSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxTNL
        '
        Me.pbxTNL.Location = New System.Drawing.Point(33, 50)
        Me.pbxTNL.Name = "pbxTNL"
        Me.pbxTNL.Size = New System.Drawing.Size(19, 19)
        Me.pbxTNL.TabIndex = 14
        Me.pbxTNL.TabStop = False
        '
        'pbxTitan
        '
        Me.pbxTitan.Location = New System.Drawing.Point(33, 79)
        Me.pbxTitan.Name = "pbxTitan"
        Me.pbxTitan.Size = New System.Drawing.Size(19, 19)
        Me.pbxTitan.TabIndex = 15
        Me.pbxTitan.TabStop = False
        '
        'pbxGB2312
        '
        Me.pbxGB2312.Location = New System.Drawing.Point(33, 136)
        Me.pbxGB2312.Name = "pbxGB2312"
        Me.pbxGB2312.Size = New System.Drawing.Size(19, 19)
        Me.pbxGB2312.TabIndex = 17
        Me.pbxGB2312.TabStop = False
        '
        'pbxBIG5
        '
        Me.pbxBIG5.Location = New System.Drawing.Point(33, 108)
        Me.pbxBIG5.Name = "pbxBIG5"
        Me.pbxBIG5.Size = New System.Drawing.Size(19, 19)
        Me.pbxBIG5.TabIndex = 16
        Me.pbxBIG5.TabStop = False
        '
        'pbx60FPS
        '
        Me.pbx60FPS.Location = New System.Drawing.Point(33, 197)
        Me.pbx60FPS.Name = "pbx60FPS"
        Me.pbx60FPS.Size = New System.Drawing.Size(19, 19)
        Me.pbx60FPS.TabIndex = 19
        Me.pbx60FPS.TabStop = False
        '
        'pbx30FPS
        '
        Me.pbx30FPS.Location = New System.Drawing.Point(33, 169)
        Me.pbx30FPS.Name = "pbx30FPS"
        Me.pbx30FPS.Size = New System.Drawing.Size(19, 19)
        Me.pbx30FPS.TabIndex = 18
        Me.pbx30FPS.TabStop = False
        '
        'pbxVSync
        '
        Me.pbxVSync.Location = New System.Drawing.Point(33, 238)
        Me.pbxVSync.Name = "pbxVSync"
        Me.pbxVSync.Size = New System.Drawing.Size(19, 19)
        Me.pbxVSync.TabIndex = 20
        Me.pbxVSync.TabStop = False
        '
        'pbxSaveSetting
        '
        Me.pbxSaveSetting.Location = New System.Drawing.Point(19, 274)
        Me.pbxSaveSetting.Name = "pbxSaveSetting"
        Me.pbxSaveSetting.Size = New System.Drawing.Size(110, 44)
        Me.pbxSaveSetting.TabIndex = 21
        Me.pbxSaveSetting.TabStop = False
        '
        'lblM0ToFake
        '
        Me.lblM0ToFake.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.lblM0ToFake.Location = New System.Drawing.Point(31, 102)
        Me.lblM0ToFake.Name = "lblM0ToFake"
        Me.lblM0ToFake.Size = New System.Drawing.Size(90, 2)
        Me.lblM0ToFake.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(31, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 2)
        Me.Label1.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(17, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(31, 226)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 2)
        Me.Label2.TabIndex = 24
        '
        'tmrFixSize
        '
        Me.tmrFixSize.Enabled = True
        Me.tmrFixSize.Interval = 1
        '
        'frmSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(153, 336)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblM0ToFake)
        Me.Controls.Add(Me.pbxSaveSetting)
        Me.Controls.Add(Me.pbxVSync)
        Me.Controls.Add(Me.pbx60FPS)
        Me.Controls.Add(Me.pbx30FPS)
        Me.Controls.Add(Me.pbxGB2312)
        Me.Controls.Add(Me.pbxBIG5)
        Me.Controls.Add(Me.pbxTitan)
        Me.Controls.Add(Me.pbxTNL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GameSetting"
        Me.TopMost = True
        CType(Me.pbxTNL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxTitan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxGB2312, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxBIG5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbx60FPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbx30FPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxVSync, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxSaveSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbxTNL As System.Windows.Forms.PictureBox
    Friend WithEvents pbxTitan As System.Windows.Forms.PictureBox
    Friend WithEvents pbxGB2312 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxBIG5 As System.Windows.Forms.PictureBox
    Friend WithEvents pbx60FPS As System.Windows.Forms.PictureBox
    Friend WithEvents pbx30FPS As System.Windows.Forms.PictureBox
    Friend WithEvents pbxVSync As System.Windows.Forms.PictureBox
    Friend WithEvents pbxSaveSetting As System.Windows.Forms.PictureBox
    Friend WithEvents lblM0ToFake As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmrFixSize As System.Windows.Forms.Timer
End Class
