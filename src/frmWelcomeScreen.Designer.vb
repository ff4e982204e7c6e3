Option Strict Off
Option Explicit On
Partial Class frmWelcomeScreen
	Inherits System.Windows.Forms.Form
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents txtVersion As System.Windows.Forms.TextBox
	Public WithEvents txtExpirationMessage As System.Windows.Forms.TextBox
	Public WithEvents [Continue] As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWelcomeScreen))
        Me.txtVersion = New System.Windows.Forms.TextBox
        Me.txtExpirationMessage = New System.Windows.Forms.TextBox
        Me.Continue = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'txtVersion
        '
        Me.txtVersion.AcceptsReturn = True
        Me.txtVersion.AutoSize = False
        Me.txtVersion.BackColor = System.Drawing.SystemColors.Window
        Me.txtVersion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVersion.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVersion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVersion.Location = New System.Drawing.Point(136, 88)
        Me.txtVersion.MaxLength = 0
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        Me.txtVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVersion.Size = New System.Drawing.Size(136, 19)
        Me.txtVersion.TabIndex = 7
        Me.txtVersion.Text = "V3.0.8"
        Me.txtVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtExpirationMessage
        '
        Me.txtExpirationMessage.AcceptsReturn = True
        Me.txtExpirationMessage.AutoSize = False
        Me.txtExpirationMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtExpirationMessage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExpirationMessage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpirationMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtExpirationMessage.Location = New System.Drawing.Point(72, 64)
        Me.txtExpirationMessage.MaxLength = 0
        Me.txtExpirationMessage.Name = "txtExpirationMessage"
        Me.txtExpirationMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExpirationMessage.Size = New System.Drawing.Size(281, 19)
        Me.txtExpirationMessage.TabIndex = 6
        Me.txtExpirationMessage.Text = ""
        Me.txtExpirationMessage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Continue
        '
        Me.Continue.BackColor = System.Drawing.SystemColors.Control
        Me.Continue.Cursor = System.Windows.Forms.Cursors.Default
        Me.Continue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Continue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Continue.Location = New System.Drawing.Point(352, 88)
        Me.Continue.Name = "Continue"
        Me.Continue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Continue.Size = New System.Drawing.Size(105, 17)
        Me.Continue.TabIndex = 5
        Me.Continue.Text = "Continue >>"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(464, 64)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'frmWelcomeScreen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(462, 108)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtVersion)
        Me.Controls.Add(Me.txtExpirationMessage)
        Me.Controls.Add(Me.Continue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmWelcomeScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Fields Manager for Outlook"
        Me.ResumeLayout(False)

    End Sub
End Class
