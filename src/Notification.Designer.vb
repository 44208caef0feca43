Partial Class Notification
    Inherits TransDialogs.TransDialog

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Notification))
        Me.IconAlert = New System.Windows.Forms.PictureBox()
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.linklblInfo = New System.Windows.Forms.LinkLabel()
        Me.lblInfo = New System.Windows.Forms.Label()
        CType(Me.IconAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_clock
        '
        Me.m_clock.Enabled = True
        '
        'IconAlert
        '
        Me.IconAlert.Image = CType(resources.GetObject("IconAlert.Image"), System.Drawing.Image)
        Me.IconAlert.Location = New System.Drawing.Point(16, 8)
        Me.IconAlert.Name = "IconAlert"
        Me.IconAlert.Size = New System.Drawing.Size(32, 32)
        Me.IconAlert.TabIndex = 2
        Me.IconAlert.TabStop = False
        '
        'timer1
        '
        Me.timer1.Interval = 10000
        '
        'linklblInfo
        '
        Me.linklblInfo.AutoSize = True
        Me.linklblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.linklblInfo.Location = New System.Drawing.Point(64, 16)
        Me.linklblInfo.Name = "linklblInfo"
        Me.linklblInfo.Size = New System.Drawing.Size(212, 17)
        Me.linklblInfo.TabIndex = 3
        Me.linklblInfo.TabStop = True
        Me.linklblInfo.Text = "Check the web site now or never"
        '
        'lblInfo
        '
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(64, 40)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(216, 56)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "You've got chatterYou've got chatterYou've got chatterYou've got chatter "
        '
        'Notification
        '
        Me.BackColor = System.Drawing.Color.Orange
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(290, 106)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.linklblInfo)
        Me.Controls.Add(Me.IconAlert)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Notification"
        Me.Opacity = 0.9
        Me.Text = "WelbeRioCHAT  Alert"
        Me.TopMost = True
        CType(Me.IconAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents linklblInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents IconAlert As System.Windows.Forms.PictureBox
    Private components As System.ComponentModel.IContainer
End Class
