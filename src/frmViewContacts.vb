''' <summary>
''' Shows one contact at a time from the folder held in GlobalVariables.gOutlookFolder, in two
''' two-column lists whose rows are copied from the main window's standard and user-defined field
''' lists. Load builds the rows and shows the first item. Next and Previous then move a 1-based
''' index through the folder's Items and refill every value column from the new item. Picking a row
''' writes its name and a Y/N user-property flag back to the main window, and gaining focus or
''' activation pulls that pair back here, so both windows share one selected field. Column widths
''' are read from registry slots 10 to 13 on load and written to the same slots on close.
''' </summary>
Public Class frmViewContacts
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' 1-based position in oContactItems, since Outlook Items are indexed from 1. It stays 0 if
	''' Load found an empty folder, which makes both navigation buttons do nothing.
	''' </summary>
	Dim iCurrentContactIndex As Integer
	Dim oContactItems As Microsoft.Office.Interop.Outlook.Items
    ''' <summary>
    ''' Current item, held as Object and passed to the field readers together with the field name
    ''' taken from each row's first column.
    ''' </summary>
    Dim oMyContact As Object

    Private Sub frmViewContacts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error in Load jumps to Error_Processing, which shows it and resumes at
        ' Exit_Processing, leaving the form open with whatever was filled so far.
        On Error GoTo Error_Processing

		Dim itmX As ListViewItem, itmSubItemX As ListViewItem
        ' Val returns 0 for a missing or non-numeric stored value, so the designer width is kept
        ' unless the slot holds a positive number. Slots 10 and 11 pair with the standard list's
        ' columns and 12 and 13 with the user list's, matching the writes on close.
        If Val(RegistryRoutines.Get_Application_Registry_Data(10)) > 0 Then _
                 ListStandard.Columns.Item(0).Width = Val(RegistryRoutines.Get_Application_Registry_Data(10))
        If Val(RegistryRoutines.Get_Application_Registry_Data(11)) > 0 Then _
                ListStandard.Columns.Item(1).Width = Val(RegistryRoutines.Get_Application_Registry_Data(11))
        If Val(RegistryRoutines.Get_Application_Registry_Data(12)) > 0 Then ListUser.Columns.Item(0).Width = Val(RegistryRoutines.Get_Application_Registry_Data(12))
        If Val(RegistryRoutines.Get_Application_Registry_Data(13)) > 0 Then ListUser.Columns.Item(1).Width = Val(RegistryRoutines.Get_Application_Registry_Data(13))

		'generate listview of standard and user-defined fields
		For Each itmX In GlobalVariables.frmMainInterface.ListStandardFields.Items
			' Each row gets an empty value sub-item so that SubItems(1) exists before the value
			' loops below assign to it.
			itmSubItemX = ListStandard.Items.Add(itmX.Text)
			itmSubItemX.SubItems.Add("")
		Next

		For Each itmX In GlobalVariables.frmMainInterface.ListUserDefinedFields.Items
			itmSubItemX = ListUser.Items.Add(itmX.Text)
			itmSubItemX.SubItems.Add("")
		Next

		'set up Outlook data
		oContactItems = GlobalVariables.gOutlookFolder.Items
		' With no contacts the lists keep their field names with empty values, and oMyContact
		' stays Nothing.
		If oContactItems.Count = 0 Then
            MsgBox("There are no contacts in the folder. The folder is empty.")
            Exit Sub
		End If

		iCurrentContactIndex = 1
        ' Only the first item is read here; the status bar panel is first set when Next or
        ' Previous moves.
        oMyContact = oContactItems.Item(iCurrentContactIndex)

        'populate screen
        For Each itmSubItemX In ListStandard.Items
            itmSubItemX.SubItems(1).Text = OutlookProcessingRoutines.Get_Outlook_Standard_Field(itmSubItemX.SubItems(0).Text, oMyContact)
        Next

        For Each itmSubItemX In ListUser.Items
            itmSubItemX.SubItems(1).Text = OutlookProcessingRoutines.Get_Outlook_User_Field(itmSubItemX.SubItems(0).Text, oMyContact)
        Next

		'set focused data field
		If GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text.Length > 0 Then
			' Starts from the main window's selected field. The flag Y means the name is looked up
			' as a user property, and anything else means a standard field.
			txtFieldSelectedMain.Text = GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text
			If GlobalVariables.frmMainInterface.txtUserPropertyFlag.Text = "Y" Then
                txtFieldSelectedValue.Text = OutlookProcessingRoutines.Get_Outlook_User_Field(GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text, oMyContact)
            Else
                txtFieldSelectedValue.Text = OutlookProcessingRoutines.Get_Outlook_Standard_Field(GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text, oMyContact)
            End If
        End If

Exit_Processing:
		Exit Sub

Error_Processing:
		MsgBox("Error on View Contacts. Error: " & Err.Description)
		Resume Exit_Processing
    End Sub

    Private Sub NextRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextRecord.Click
        'NextRecord_Click, increments to next Outlook item
        If iCurrentContactIndex = oContactItems.Count Then Exit Sub
        ' The guard above stops at the last item: with Count 10 and index 10 nothing happens, and
        ' with index 9 it moves to 10.
        iCurrentContactIndex += 1
        oMyContact = oContactItems.Item(iCurrentContactIndex)

        'update fields - screen
        For Each itmSubItemX As ListViewItem In ListStandard.Items
            ' Every value is re-read from the new item, while the names in the first column stay
            ' as Load built them.
            itmSubItemX.SubItems(1).Text = OutlookProcessingRoutines.Get_Outlook_Standard_Field(itmSubItemX.SubItems(0).Text, oMyContact)
        Next

        For Each itmSubItemX As ListViewItem In ListUser.Items
            itmSubItemX.SubItems(1).Text = OutlookProcessingRoutines.Get_Outlook_User_Field(itmSubItemX.SubItems(0).Text, oMyContact)
        Next

        'set focused data field
        If GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text.Length > 0 Then
            ' The field name comes from this form's box but the flag comes from the main window.
            ' The selection handlers and Activated/GotFocus keep the two in step.
            If GlobalVariables.frmMainInterface.txtUserPropertyFlag.Text = "Y" Then
                txtFieldSelectedValue.Text = OutlookProcessingRoutines.Get_Outlook_User_Field(txtFieldSelectedMain.Text, oMyContact)
            Else
                txtFieldSelectedValue.Text = OutlookProcessingRoutines.Get_Outlook_Standard_Field(txtFieldSelectedMain.Text, oMyContact)
            End If
        End If

        ' Shows position over total, e.g. 3/10 after moving on from the second of ten contacts.
        StatusBar1.Panels(0).Text = iCurrentContactIndex & "/" & oContactItems.Count
    End Sub

    Private Sub ListStandard_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListStandard.SelectedIndexChanged
        'ListStandard_SelectedIndexChanged, sets focus to current textbox, 
        'source data field for reload process
        If ListStandard.SelectedItems.Count > 0 Then
            ' SelectedIndexChanged also fires when a selection is cleared, so the count check
            ' skips that empty case.
            txtFieldSelectedMain.Text = ListStandard.SelectedItems(0).Text
            ' The value comes from the row already shown, not from a fresh read of the contact.
            txtFieldSelectedValue.Text = ListStandard.SelectedItems(0).SubItems(1).Text
            'update selected source field
            GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text = ListStandard.SelectedItems(0).Text
            ' N marks the name as a standard field for every later lookup, both here and in the
            ' main window.
            GlobalVariables.frmMainInterface.txtUserPropertyFlag.Text = "N"
        End If
    End Sub

    Private Sub ListUser_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListUser.SelectedIndexChanged
        'ListUser_SelectedIndexChanged, sets focus to current textbox, 
        'source data field for reload process
        If ListUser.SelectedItems.Count > 0 Then
            txtFieldSelectedMain.Text = ListUser.SelectedItems(0).Text
            txtFieldSelectedValue.Text = ListUser.SelectedItems(0).SubItems(1).Text
            'update selected source field
            GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text = ListUser.SelectedItems(0).Text
            ' Y marks a user property; the standard list's handler sets N instead.
            GlobalVariables.frmMainInterface.txtUserPropertyFlag.Text = "Y"
        End If
    End Sub

    Private Sub Previous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Previous.Click
        'Previous_Click, moves to previous Outlook item
        If iCurrentContactIndex <= 1 Then Exit Sub
        ' The guard above keeps the index at 1 or more, so Items is never asked for position 0.
        iCurrentContactIndex -= 1
        oMyContact = oContactItems.Item(iCurrentContactIndex)

        'update fields - screen
        For Each itmSubItemX As ListViewItem In ListStandard.Items
            itmSubItemX.SubItems(1).Text = OutlookProcessingRoutines.Get_Outlook_Standard_Field(itmSubItemX.SubItems(0).Text, oMyContact)
        Next

        For Each itmSubItemX As ListViewItem In ListUser.Items
            itmSubItemX.SubItems(1).Text = OutlookProcessingRoutines.Get_Outlook_User_Field(itmSubItemX.SubItems(0).Text, oMyContact)
        Next

        'set focused data field
        If GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text.Length > 0 Then
            If GlobalVariables.frmMainInterface.txtUserPropertyFlag.Text = "Y" Then
                txtFieldSelectedValue.Text = OutlookProcessingRoutines.Get_Outlook_User_Field(txtFieldSelectedMain.Text, oMyContact)
            Else
                txtFieldSelectedValue.Text = OutlookProcessingRoutines.Get_Outlook_Standard_Field(txtFieldSelectedMain.Text, oMyContact)
            End If
        End If

        StatusBar1.Panels(0).Text = iCurrentContactIndex & "/" & oContactItems.Count
    End Sub

    Private Sub frmViewContacts_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim strListWidth As String

        'set values
        strListWidth = ListStandard.Columns.Item(0).Width
        ' The Integer width is converted to text for the registry, and reading it back through
        ' CInt leaves the column width unchanged.
        Call RegistryRoutines.Set_Registry_Data(10, strListWidth)
        ListStandard.Columns.Item(0).Width = CInt(strListWidth)
        strListWidth = ListStandard.Columns.Item(1).Width
        Call RegistryRoutines.Set_Registry_Data(11, strListWidth)
        ListStandard.Columns.Item(1).Width = CInt(strListWidth)
        strListWidth = ListUser.Columns.Item(0).Width
        Call RegistryRoutines.Set_Registry_Data(12, strListWidth)
        ListUser.Columns.Item(0).Width = CInt(strListWidth)
        strListWidth = ListUser.Columns.Item(1).Width
        Call RegistryRoutines.Set_Registry_Data(13, strListWidth)
        ListUser.Columns.Item(1).Width = CInt(strListWidth)

        ' Hands focus back to the main window once this form has closed.
        GlobalVariables.frmMainInterface.Focus()

    End Sub

    Private Sub frmViewContacts_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        'localize data fields based on source text box when form gets focus
        If txtFieldSelectedMain.Text <> GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text Then
            ' This runs only when the names differ, so regaining focus with the same field does
            ' not re-read the contact.
            txtFieldSelectedMain.Text = GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text
            If GlobalVariables.frmMainInterface.txtUserPropertyFlag.Text = "Y" Then
                txtFieldSelectedValue.Text = OutlookProcessingRoutines.Get_Outlook_User_Field(GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text, oMyContact)
            Else
                txtFieldSelectedValue.Text = OutlookProcessingRoutines.Get_Outlook_Standard_Field(GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text, oMyContact)
            End If
        End If
    End Sub

    Private Sub frmViewContacts_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'localize data fields based on source text box when form is activated
        If txtFieldSelectedMain.Text <> GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text Then
            ' Same sync as GotFocus, done on Activated, which fires when the user switches back to
            ' this form from another window.
            txtFieldSelectedMain.Text = GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text
            If GlobalVariables.frmMainInterface.txtUserPropertyFlag.Text = "Y" Then
                txtFieldSelectedValue.Text = OutlookProcessingRoutines.Get_Outlook_User_Field(GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text, oMyContact)
            Else
                txtFieldSelectedValue.Text = OutlookProcessingRoutines.Get_Outlook_Standard_Field(GlobalVariables.frmMainInterface.txtFieldSelectedMain.Text, oMyContact)
            End If
        End If
    End Sub
End Class
