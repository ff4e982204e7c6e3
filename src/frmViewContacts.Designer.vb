<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmViewContacts
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Previous = New System.Windows.Forms.Button
		Me.NextRecord = New System.Windows.Forms.Button
		Me.StatusBar1 = New System.Windows.Forms.StatusBar
		Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
		Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
		Me.ListStandard = New System.Windows.Forms.ListView
		Me.StandardField = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
		Me.ListUser = New System.Windows.Forms.ListView
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtFieldSelectedMain = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtFieldSelectedValue = New System.Windows.Forms.TextBox
		CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Previous
		'
		Me.Previous.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.Previous.Location = New System.Drawing.Point(480, 352)
		Me.Previous.Name = "Previous"
		Me.Previous.Size = New System.Drawing.Size(72, 24)
		Me.Previous.TabIndex = 12
		Me.Previous.Text = "< Previous"
		'
		'NextRecord
		'
		Me.NextRecord.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.NextRecord.Location = New System.Drawing.Point(552, 352)
		Me.NextRecord.Name = "NextRecord"
		Me.NextRecord.Size = New System.Drawing.Size(72, 24)
		Me.NextRecord.TabIndex = 13
		Me.NextRecord.Text = "Next >"
		'
		'StatusBar1
		'
		Me.StatusBar1.Location = New System.Drawing.Point(0, 380)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2})
		Me.StatusBar1.ShowPanels = True
		Me.StatusBar1.Size = New System.Drawing.Size(632, 16)
		Me.StatusBar1.SizingGrip = False
		Me.StatusBar1.TabIndex = 14
		'
		'StatusBarPanel1
		'
		Me.StatusBarPanel1.Width = 150
		'
		'StatusBarPanel2
		'
		Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.StatusBarPanel2.Width = 482
		'
		'ListStandard
		'
		Me.ListStandard.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.StandardField, Me.ColumnHeader1})
		Me.ListStandard.FullRowSelect = True
		Me.ListStandard.Location = New System.Drawing.Point(8, 8)
		Me.ListStandard.Name = "ListStandard"
		Me.ListStandard.Size = New System.Drawing.Size(328, 312)
		Me.ListStandard.TabIndex = 15
		Me.ListStandard.View = System.Windows.Forms.View.Details
		'
		'StandardField
		'
		Me.StandardField.Text = "Standard Field"
		Me.StandardField.Width = 111
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Text = "Value"
		Me.ColumnHeader1.Width = 209
		'
		'ListUser
		'
		Me.ListUser.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3})
		Me.ListUser.FullRowSelect = True
		Me.ListUser.Location = New System.Drawing.Point(352, 8)
		Me.ListUser.Name = "ListUser"
		Me.ListUser.Size = New System.Drawing.Size(272, 312)
		Me.ListUser.TabIndex = 16
		Me.ListUser.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.Text = "User Property"
		Me.ColumnHeader2.Width = 98
		'
		'ColumnHeader3
		'
		Me.ColumnHeader3.Text = "Value"
		Me.ColumnHeader3.Width = 164
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(8, 328)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(140, 16)
		Me.Label2.TabIndex = 18
		Me.Label2.Text = "Selected Source Field"
		'
		'txtFieldSelectedMain
		'
		Me.txtFieldSelectedMain.BackColor = System.Drawing.Color.Blue
		Me.txtFieldSelectedMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFieldSelectedMain.ForeColor = System.Drawing.Color.White
		Me.txtFieldSelectedMain.Location = New System.Drawing.Point(152, 328)
		Me.txtFieldSelectedMain.Name = "txtFieldSelectedMain"
		Me.txtFieldSelectedMain.ReadOnly = True
		Me.txtFieldSelectedMain.Size = New System.Drawing.Size(144, 20)
		Me.txtFieldSelectedMain.TabIndex = 17
		Me.txtFieldSelectedMain.Text = ""
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(312, 328)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(48, 16)
		Me.Label1.TabIndex = 20
		Me.Label1.Text = "Value"
		'
		'txtFieldSelectedValue
		'
		Me.txtFieldSelectedValue.BackColor = System.Drawing.Color.Blue
		Me.txtFieldSelectedValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFieldSelectedValue.ForeColor = System.Drawing.Color.White
		Me.txtFieldSelectedValue.Location = New System.Drawing.Point(368, 328)
		Me.txtFieldSelectedValue.Name = "txtFieldSelectedValue"
		Me.txtFieldSelectedValue.ReadOnly = True
		Me.txtFieldSelectedValue.Size = New System.Drawing.Size(256, 20)
		Me.txtFieldSelectedValue.TabIndex = 19
		Me.txtFieldSelectedValue.Text = ""
		'
		'frmViewContacts
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(632, 396)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.txtFieldSelectedValue)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txtFieldSelectedMain)
		Me.Controls.Add(Me.ListUser)
		Me.Controls.Add(Me.ListStandard)
		Me.Controls.Add(Me.StatusBar1)
		Me.Controls.Add(Me.NextRecord)
		Me.Controls.Add(Me.Previous)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "frmViewContacts"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "View Outlook Contact"
		CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Previous As System.Windows.Forms.Button
	Friend WithEvents NextRecord As System.Windows.Forms.Button
	Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
	Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StandardField As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtFieldSelectedMain As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents ListStandard As System.Windows.Forms.ListView
	Friend WithEvents ListUser As System.Windows.Forms.ListView
	Friend WithEvents txtFieldSelectedValue As System.Windows.Forms.TextBox
#End Region

End Class
