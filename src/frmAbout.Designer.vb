Option Strict Off
Option Explicit On
Partial Class frmAbout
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
	Public WithEvents txtHeading As System.Windows.Forms.TextBox
	Public WithEvents txtVersion As System.Windows.Forms.TextBox
	Public WithEvents OK As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtHeading = New System.Windows.Forms.TextBox
        Me.txtVersion = New System.Windows.Forms.TextBox
        Me.OK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtHeading
        '
        Me.txtHeading.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeading.Location = New System.Drawing.Point(16, 16)
        Me.txtHeading.Name = "txtHeading"
        Me.txtHeading.ReadOnly = True
        Me.txtHeading.Size = New System.Drawing.Size(281, 19)
        Me.txtHeading.TabIndex = 0
        Me.txtHeading.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVersion
        '
        Me.txtVersion.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVersion.Location = New System.Drawing.Point(88, 44)
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        Me.txtVersion.Size = New System.Drawing.Size(136, 19)
        Me.txtVersion.TabIndex = 1
        Me.txtVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OK
        '
        Me.OK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.Location = New System.Drawing.Point(120, 76)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(73, 21)
        Me.OK.TabIndex = 2
        Me.OK.Text = "OK"
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(313, 108)
        Me.Controls.Add(Me.txtHeading)
        Me.Controls.Add(Me.txtVersion)
        Me.Controls.Add(Me.OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub
End Class
