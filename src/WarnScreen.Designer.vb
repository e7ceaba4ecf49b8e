<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WarnScreen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list and release the warn picture's file.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If disposing AndAlso PicBoxWarn.BackgroundImage IsNot Nothing Then PicBoxWarn.BackgroundImage.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TimerWarn = New System.Windows.Forms.Timer(Me.components)
        Me.PicBoxWarn = New System.Windows.Forms.PictureBox()
        CType(Me.PicBoxWarn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimerWarn
        '
        Me.TimerWarn.Enabled = True
        Me.TimerWarn.Interval = 5
        '
        'PicBoxWarn
        '
        Me.PicBoxWarn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicBoxWarn.Location = New System.Drawing.Point(0, 0)
        Me.PicBoxWarn.Name = "PicBoxWarn"
        Me.PicBoxWarn.Size = New System.Drawing.Size(520, 280)
        Me.PicBoxWarn.TabIndex = 0
        Me.PicBoxWarn.TabStop = False
        '
        'WarnScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(520, 280)
        Me.ControlBox = False
        Me.Controls.Add(Me.PicBoxWarn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WarnScreen"
        Me.Opacity = 0.6
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.PicBoxWarn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimerWarn As System.Windows.Forms.Timer
    Friend WithEvents PicBoxWarn As System.Windows.Forms.PictureBox
End Class
