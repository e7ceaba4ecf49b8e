<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Timemachine
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Timemachine))
        Me.PicBoxUp = New System.Windows.Forms.PictureBox
        Me.PicBoxDown = New System.Windows.Forms.PictureBox
        Me.PicBoxLogoMiniUp = New System.Windows.Forms.PictureBox
        Me.PicBoxMPUp = New System.Windows.Forms.PictureBox
        Me.PicBoxToolUp = New System.Windows.Forms.PictureBox
        Me.PicBoxClose = New System.Windows.Forms.PictureBox
        Me.LabelSum = New System.Windows.Forms.Label
        Me.LabelUse = New System.Windows.Forms.Label
        Me.PicBoxMPDown = New System.Windows.Forms.PictureBox
        Me.PicBoxToolDown = New System.Windows.Forms.PictureBox
        Me.TimerNow = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.PicBoxLogoMiniDown = New System.Windows.Forms.PictureBox
        Me.LabelWWW = New System.Windows.Forms.Label
        Me.LabelMail = New System.Windows.Forms.Label
        Me.LabelInfo = New System.Windows.Forms.Label
        Me.LabelDay = New System.Windows.Forms.Label
        CType(Me.PicBoxUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxLogoMiniUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxMPUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxToolUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxMPDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxToolDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxLogoMiniDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicBoxUp
        '
        Me.PicBoxUp.BackgroundImage = My.Resources.Resources.Up1
        Me.PicBoxUp.Location = New System.Drawing.Point(0, 0)
        Me.PicBoxUp.Name = "PicBoxUp"
        Me.PicBoxUp.Size = New System.Drawing.Size(320, 24)
        Me.PicBoxUp.TabIndex = 0
        Me.PicBoxUp.TabStop = False
        '
        'PicBoxDown
        '
        Me.PicBoxDown.BackgroundImage = My.Resources.Resources.Down1
        Me.PicBoxDown.Location = New System.Drawing.Point(0, 148)
        Me.PicBoxDown.Name = "PicBoxDown"
        Me.PicBoxDown.Size = New System.Drawing.Size(320, 24)
        Me.PicBoxDown.TabIndex = 1
        Me.PicBoxDown.TabStop = False
        '
        'PicBoxLogoMiniUp
        '
        Me.PicBoxLogoMiniUp.Image = My.Resources.Resources.mainLogominiUp
        Me.PicBoxLogoMiniUp.Location = New System.Drawing.Point(9, 33)
        Me.PicBoxLogoMiniUp.Name = "PicBoxLogoMiniUp"
        Me.PicBoxLogoMiniUp.Size = New System.Drawing.Size(35, 35)
        Me.PicBoxLogoMiniUp.TabIndex = 2
        Me.PicBoxLogoMiniUp.TabStop = False
        Me.PicBoxLogoMiniUp.Tag = ""
        '
        'PicBoxMPUp
        '
        Me.PicBoxMPUp.Image = My.Resources.Resources.MainPage0
        Me.PicBoxMPUp.Location = New System.Drawing.Point(290, 33)
        Me.PicBoxMPUp.Name = "PicBoxMPUp"
        Me.PicBoxMPUp.Size = New System.Drawing.Size(22, 22)
        Me.PicBoxMPUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBoxMPUp.TabIndex = 4
        Me.PicBoxMPUp.TabStop = False
        '
        'PicBoxToolUp
        '
        Me.PicBoxToolUp.Image = My.Resources.Resources.Tool0
        Me.PicBoxToolUp.Location = New System.Drawing.Point(290, 61)
        Me.PicBoxToolUp.Name = "PicBoxToolUp"
        Me.PicBoxToolUp.Size = New System.Drawing.Size(22, 22)
        Me.PicBoxToolUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBoxToolUp.TabIndex = 5
        Me.PicBoxToolUp.TabStop = False
        '
        'PicBoxClose
        '
        Me.PicBoxClose.BackgroundImage = My.Resources.Resources.TextBack1
        Me.PicBoxClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBoxClose.Image = My.Resources.Resources.Close
        Me.PicBoxClose.Location = New System.Drawing.Point(294, 0)
        Me.PicBoxClose.Name = "PicBoxClose"
        Me.PicBoxClose.Size = New System.Drawing.Size(26, 24)
        Me.PicBoxClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicBoxClose.TabIndex = 6
        Me.PicBoxClose.TabStop = False
        '
        'LabelSum
        '
        Me.LabelSum.AutoSize = True
        Me.LabelSum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSum.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelSum.Image = My.Resources.Resources.TextBack
        Me.LabelSum.Location = New System.Drawing.Point(33, 152)
        Me.LabelSum.Name = "LabelSum"
        Me.LabelSum.Size = New System.Drawing.Size(55, 15)
        Me.LabelSum.TabIndex = 2
        Me.LabelSum.Text = "00:00:00"
        '
        'LabelUse
        '
        Me.LabelUse.AutoSize = True
        Me.LabelUse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUse.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelUse.Image = My.Resources.Resources.TextBack
        Me.LabelUse.Location = New System.Drawing.Point(124, 152)
        Me.LabelUse.Name = "LabelUse"
        Me.LabelUse.Size = New System.Drawing.Size(55, 15)
        Me.LabelUse.TabIndex = 3
        Me.LabelUse.Text = "00:00:00"
        '
        'PicBoxMPDown
        '
        Me.PicBoxMPDown.Image = My.Resources.Resources.MainPage1
        Me.PicBoxMPDown.Location = New System.Drawing.Point(290, 33)
        Me.PicBoxMPDown.Name = "PicBoxMPDown"
        Me.PicBoxMPDown.Size = New System.Drawing.Size(22, 22)
        Me.PicBoxMPDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBoxMPDown.TabIndex = 9
        Me.PicBoxMPDown.TabStop = False
        '
        'PicBoxToolDown
        '
        Me.PicBoxToolDown.Image = My.Resources.Resources.Tool1
        Me.PicBoxToolDown.Location = New System.Drawing.Point(290, 61)
        Me.PicBoxToolDown.Name = "PicBoxToolDown"
        Me.PicBoxToolDown.Size = New System.Drawing.Size(22, 22)
        Me.PicBoxToolDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBoxToolDown.TabIndex = 10
        Me.PicBoxToolDown.TabStop = False
        '
        'TimerNow
        '
        Me.TimerNow.Interval = 5000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Timemachine"
        Me.NotifyIcon1.Visible = True
        '
        'PicBoxLogoMiniDown
        '
        Me.PicBoxLogoMiniDown.Image = My.Resources.Resources.mainLogominiDown
        Me.PicBoxLogoMiniDown.Location = New System.Drawing.Point(9, 33)
        Me.PicBoxLogoMiniDown.Name = "PicBoxLogoMiniDown"
        Me.PicBoxLogoMiniDown.Size = New System.Drawing.Size(35, 35)
        Me.PicBoxLogoMiniDown.TabIndex = 11
        Me.PicBoxLogoMiniDown.TabStop = False
        Me.PicBoxLogoMiniDown.Tag = ""
        '
        'LabelWWW
        '
        Me.LabelWWW.AutoSize = True
        Me.LabelWWW.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWWW.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelWWW.Image = My.Resources.Resources.TextBackLong
        Me.LabelWWW.Location = New System.Drawing.Point(5, 4)
        Me.LabelWWW.Name = "LabelWWW"
        Me.LabelWWW.Size = New System.Drawing.Size(117, 15)
        Me.LabelWWW.TabIndex = 12
        Me.LabelWWW.Text = "www.timetools.example"
        '
        'LabelMail
        '
        Me.LabelMail.AutoSize = True
        Me.LabelMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMail.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelMail.Image = My.Resources.Resources.TextBackLong
        Me.LabelMail.Location = New System.Drawing.Point(192, 152)
        Me.LabelMail.Name = "LabelMail"
        Me.LabelMail.Size = New System.Drawing.Size(127, 15)
        Me.LabelMail.TabIndex = 13
        Me.LabelMail.Text = "register@timetools.example"
        '
        'LabelInfo
        '
        Me.LabelInfo.AutoSize = True
        Me.LabelInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo.ForeColor = System.Drawing.Color.White
        Me.LabelInfo.Location = New System.Drawing.Point(51, 33)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(58, 14)
        Me.LabelInfo.TabIndex = 1
        Me.LabelInfo.Text = "Welcome"
        '
        'LabelDay
        '
        Me.LabelDay.AutoSize = True
        Me.LabelDay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDay.ForeColor = System.Drawing.Color.White
        Me.LabelDay.Location = New System.Drawing.Point(293, 116)
        Me.LabelDay.Name = "LabelDay"
        Me.LabelDay.Size = New System.Drawing.Size(19, 14)
        Me.LabelDay.TabIndex = 14
        Me.LabelDay.Text = "30"
        '
        'Timemachine
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(320, 172)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelDay)
        Me.Controls.Add(Me.LabelInfo)
        Me.Controls.Add(Me.LabelMail)
        Me.Controls.Add(Me.LabelWWW)
        Me.Controls.Add(Me.LabelUse)
        Me.Controls.Add(Me.LabelSum)
        Me.Controls.Add(Me.PicBoxClose)
        Me.Controls.Add(Me.PicBoxToolUp)
        Me.Controls.Add(Me.PicBoxMPUp)
        Me.Controls.Add(Me.PicBoxLogoMiniUp)
        Me.Controls.Add(Me.PicBoxDown)
        Me.Controls.Add(Me.PicBoxUp)
        Me.Controls.Add(Me.PicBoxToolDown)
        Me.Controls.Add(Me.PicBoxMPDown)
        Me.Controls.Add(Me.PicBoxLogoMiniDown)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Timemachine"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        CType(Me.PicBoxUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxLogoMiniUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxMPUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxToolUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxMPDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxToolDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxLogoMiniDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicBoxUp As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxDown As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxLogoMiniUp As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxMPUp As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxToolUp As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents LabelSum As System.Windows.Forms.Label
    Friend WithEvents LabelUse As System.Windows.Forms.Label
    Friend WithEvents PicBoxMPDown As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxToolDown As System.Windows.Forms.PictureBox
    Friend WithEvents TimerNow As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents PicBoxLogoMiniDown As System.Windows.Forms.PictureBox
    Friend WithEvents LabelWWW As System.Windows.Forms.Label
    Friend WithEvents LabelMail As System.Windows.Forms.Label
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Friend WithEvents LabelDay As System.Windows.Forms.Label

End Class
