''' <summary>
''' Registry slots 30 to 33 hold, in order, the address field index, validation level index, DNS
''' timeout and SMTP timeout; Load reads them and Closed writes them back.
''' </summary>
Public Class frmEmailValidation
    Private Sub CancelValidation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelValidation.Click
        Me.Close()
    End Sub

    Private Sub frmEmailValidation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'load options from registry
        ComboEmailAddressField.SelectedIndex = Val(Get_Application_Registry_Data(30))
        ComboEmailValidationLevel.SelectedIndex = Val(Get_Application_Registry_Data(31))
        ' Val yields 0 for an empty or non-numeric value, so a stored 0, blank or text entry falls
        ' back to 10 and that default is written back.
        If Val(Get_Application_Registry_Data(32)) = 0 Then
            txtDNSTimeout.Text = 10
            Set_Registry_Data(32, 10)
        Else
            txtDNSTimeout.Text = Get_Application_Registry_Data(32)
        End If
        If Val(Get_Application_Registry_Data(33)) = 0 Then
            txtSMTPTimeout.Text = 30
            Set_Registry_Data(33, 30)
        Else
            txtSMTPTimeout.Text = Get_Application_Registry_Data(33)
        End If

    End Sub

    ''' <summary>
    ''' Runs after any close, including Cancel, so Cancel also saves the current selections and
    ''' timeout text as typed.
    ''' </summary>
    Private Sub frmEmailValidation_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Set_Registry_Data(30, ComboEmailAddressField.SelectedIndex)
        Set_Registry_Data(31, ComboEmailValidationLevel.SelectedIndex)
        Set_Registry_Data(32, txtDNSTimeout.Text)
        Set_Registry_Data(33, txtSMTPTimeout.Text)
    End Sub
End Class
