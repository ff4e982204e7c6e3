<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmEmailValidation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDNSTimeout As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTPTimeout As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboEmailValidationLevel As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboEmailAddressField As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CancelValidation As System.Windows.Forms.Button


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEmailValidation))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDNSTimeout = New System.Windows.Forms.TextBox
        Me.txtSMTPTimeout = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboEmailValidationLevel = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboEmailAddressField = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.CancelValidation = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(288, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "DNS Timeout"
        '
        'txtDNSTimeout
        '
        Me.txtDNSTimeout.Location = New System.Drawing.Point(376, 56)
        Me.txtDNSTimeout.Name = "txtDNSTimeout"
        Me.txtDNSTimeout.Size = New System.Drawing.Size(32, 20)
        Me.txtDNSTimeout.TabIndex = 1
        Me.txtDNSTimeout.Text = ""
        '
        'txtSMTPTimeout
        '
        Me.txtSMTPTimeout.Location = New System.Drawing.Point(376, 80)
        Me.txtSMTPTimeout.Name = "txtSMTPTimeout"
        Me.txtSMTPTimeout.Size = New System.Drawing.Size(32, 20)
        Me.txtSMTPTimeout.TabIndex = 3
        Me.txtSMTPTimeout.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(288, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "SMTP Timeout"
        '
        'ComboEmailValidationLevel
        '
        Me.ComboEmailValidationLevel.Items.AddRange(New Object() {"Syntax", "Syntax and DNS", "Syntax, DNS and SMTP"})
        Me.ComboEmailValidationLevel.Location = New System.Drawing.Point(280, 24)
        Me.ComboEmailValidationLevel.Name = "ComboEmailValidationLevel"
        Me.ComboEmailValidationLevel.Size = New System.Drawing.Size(168, 21)
        Me.ComboEmailValidationLevel.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(280, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Email Validation Level"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Email Address Field"
        '
        'ComboEmailAddressField
        '
        Me.ComboEmailAddressField.Items.AddRange(New Object() {"Email1Address", "Email2Address", "Email3Address"})
        Me.ComboEmailAddressField.Location = New System.Drawing.Point(16, 24)
        Me.ComboEmailAddressField.Name = "ComboEmailAddressField"
        Me.ComboEmailAddressField.Size = New System.Drawing.Size(168, 21)
        Me.ComboEmailAddressField.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(248, 120)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 24)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Validate Now!"
        '
        'CancelValidation
        '
        Me.CancelValidation.Location = New System.Drawing.Point(352, 120)
        Me.CancelValidation.Name = "CancelValidation"
        Me.CancelValidation.Size = New System.Drawing.Size(96, 24)
        Me.CancelValidation.TabIndex = 11
        Me.CancelValidation.Text = "Cancel"
        '
        'frmEmailValidation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(456, 153)
        Me.Controls.Add(Me.CancelValidation)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboEmailAddressField)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboEmailValidationLevel)
        Me.Controls.Add(Me.txtSMTPTimeout)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDNSTimeout)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEmailValidation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Email Address Validation"
        Me.ResumeLayout(False)

    End Sub

End Class
