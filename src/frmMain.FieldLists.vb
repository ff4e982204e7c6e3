Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region " Code for the List of Standard Fields"



    ''' <summary>
    ''' Fills the standard list and the combined destination list with a fixed set of contact field
    ''' names, in the order written here. Anniversary and Birthday are the only ones passed as
    ''' date-time. Nothing checks for existing entries, so calling this twice lists every name
    ''' twice.
    ''' </summary>
    Private Sub ListStandardOutlookFields()
        Add_Outlook_Field("Account", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Anniversary", OlUserPropertyType.olDateTime, False)
        Add_Outlook_Field("AssistantName", OlUserPropertyType.olText, False)
        Add_Outlook_Field("AssistantTelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("BillingInformation", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Birthday", OlUserPropertyType.olDateTime, False)
        Add_Outlook_Field("Body", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Business2TelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("BusinessAddress", OlUserPropertyType.olText, False)
        Add_Outlook_Field("BusinessAddressCity", OlUserPropertyType.olText, False)
        Add_Outlook_Field("BusinessAddressCountry", OlUserPropertyType.olText, False)
        Add_Outlook_Field("BusinessAddressPostalCode", OlUserPropertyType.olText, False)
        Add_Outlook_Field("BusinessAddressPostOfficeBox", OlUserPropertyType.olText, False)
        Add_Outlook_Field("BusinessAddressState", OlUserPropertyType.olText, False)
        Add_Outlook_Field("BusinessAddressStreet", OlUserPropertyType.olText, False)
        Add_Outlook_Field("BusinessFaxNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("BusinessHomePage", OlUserPropertyType.olText, False)
        Add_Outlook_Field("BusinessTelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("CallbackTelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Categories", OlUserPropertyType.olText, False)
        Add_Outlook_Field("CarTelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Children", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Companies", OlUserPropertyType.olText, False)
        Add_Outlook_Field("CompanyMainTelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("CompanyName", OlUserPropertyType.olText, False)
        Add_Outlook_Field("ComputerNetworkName", OlUserPropertyType.olText, False)
        Add_Outlook_Field("CustomerID", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Department", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Email1Address", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Email2Address", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Email3Address", OlUserPropertyType.olText, False)
        Add_Outlook_Field("FileAs", OlUserPropertyType.olText, False)
        Add_Outlook_Field("FirstName", OlUserPropertyType.olText, False)
        Add_Outlook_Field("FTPSite", OlUserPropertyType.olText, False)
        Add_Outlook_Field("FullName", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Gender", OlUserPropertyType.olText, False)
        Add_Outlook_Field("GovernmentIDNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Hobby", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Home2TelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("HomeAddress", OlUserPropertyType.olText, False)
        Add_Outlook_Field("HomeAddressCity", OlUserPropertyType.olText, False)
        Add_Outlook_Field("HomeAddressCountry", OlUserPropertyType.olText, False)
        Add_Outlook_Field("HomeAddressPostalCode", OlUserPropertyType.olText, False)
        Add_Outlook_Field("HomeAddressPostOfficeBox", OlUserPropertyType.olText, False)
        Add_Outlook_Field("HomeAddressState", OlUserPropertyType.olText, False)
        Add_Outlook_Field("HomeAddressStreet", OlUserPropertyType.olText, False)
        Add_Outlook_Field("HomeFaxNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("HomeTelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Importance", OlUserPropertyType.olText, False)
        Add_Outlook_Field("InternetFreeBusyAddress", OlUserPropertyType.olText, False)
        Add_Outlook_Field("ISDNNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("JobTitle", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Language", OlUserPropertyType.olText, False)
        Add_Outlook_Field("LastName", OlUserPropertyType.olText, False)
        Add_Outlook_Field("MailingAddress", OlUserPropertyType.olText, False)
        Add_Outlook_Field("MailingAddressCity", OlUserPropertyType.olText, False)
        Add_Outlook_Field("MailingAddressCountry", OlUserPropertyType.olText, False)
        Add_Outlook_Field("MailingAddressPostalCode", OlUserPropertyType.olText, False)
        Add_Outlook_Field("MailingAddressPostOfficeBox", OlUserPropertyType.olText, False)
        Add_Outlook_Field("MailingAddressState", OlUserPropertyType.olText, False)
        Add_Outlook_Field("MailingAddressStreet", OlUserPropertyType.olText, False)
        Add_Outlook_Field("ManagerName", OlUserPropertyType.olText, False)
        Add_Outlook_Field("MessageClass", OlUserPropertyType.olText, False)
        Add_Outlook_Field("MiddleName", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Mileage", OlUserPropertyType.olText, False)
        Add_Outlook_Field("MobileTelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("NetMeetingAlias", OlUserPropertyType.olText, False)
        Add_Outlook_Field("NetMeetingServer", OlUserPropertyType.olText, False)
        Add_Outlook_Field("NickName", OlUserPropertyType.olText, False)
        Add_Outlook_Field("NoAging", OlUserPropertyType.olText, False)
        Add_Outlook_Field("OfficeLocation", OlUserPropertyType.olText, False)
        Add_Outlook_Field("OrganizationalIDNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("OtherAddress", OlUserPropertyType.olText, False)
        Add_Outlook_Field("OtherAddressCity", OlUserPropertyType.olText, False)
        Add_Outlook_Field("OtherAddressCountry", OlUserPropertyType.olText, False)
        Add_Outlook_Field("OtherAddressPostalCode", OlUserPropertyType.olText, False)
        Add_Outlook_Field("OtherAddressPostOfficeBox", OlUserPropertyType.olText, False)
        Add_Outlook_Field("OtherAddressState", OlUserPropertyType.olText, False)
        Add_Outlook_Field("OtherAddressStreet", OlUserPropertyType.olText, False)
        Add_Outlook_Field("OtherFaxNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("OtherTelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("PagerNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("PersonalHomePage", OlUserPropertyType.olText, False)
        Add_Outlook_Field("PrimaryTelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Profession", OlUserPropertyType.olText, False)
        Add_Outlook_Field("RadioTelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("ReferredBy", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Sensitivity", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Spouse", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Subject", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Suffix", OlUserPropertyType.olText, False)
        Add_Outlook_Field("TelexNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("Title", OlUserPropertyType.olText, False)
        Add_Outlook_Field("TTYTDDTelephoneNumber", OlUserPropertyType.olText, False)
        Add_Outlook_Field("User1", OlUserPropertyType.olText, False)
        Add_Outlook_Field("User2", OlUserPropertyType.olText, False)
        Add_Outlook_Field("User3", OlUserPropertyType.olText, False)
        Add_Outlook_Field("User4", OlUserPropertyType.olText, False)
        Add_Outlook_Field("WebPage", OlUserPropertyType.olText, False)
    End Sub


    ''' <summary>
    ''' Adds one name to ListStandardFields and then to ListViewDestinationField, tagging both items
    ''' "N". If the second add fails after the first succeeded, the name appears only in the
    ''' standard list and the user sees a message box carrying the "AOF 1001" marker.
    ''' </summary>
    Sub Add_Outlook_Field(ByRef strName, ByRef strType, ByRef bolUserOrNot)
        On Error GoTo AddOutlookFieldError
        Dim strErrorMsgChunk
        strErrorMsgChunk = "AOF 1001"
        ListStandardFields.Items.Add(strName).Tag = "N"
        ' Put it also in the new list box ListViewDestinationField which is the
        ' combined list displaying the standard fileds the user defined fields
        ' in order to copy the data from one field into the other
        ListViewDestinationField.Items.Add(strName).Tag = "N"
        ' Leaves before the handler label so that a successful add shows no message.
        Exit Sub
AddOutlookFieldError:
        MsgBox("Error: " & strErrorMsgChunk & " on Add Outlook Field. Error: " & Err().Description)
    End Sub


    ''' <summary>
    ''' Scans the items of gOutlookFolder and lists each distinct user property name once, in the
    ''' order first met, in ListUserDefinedFields and again in ListViewDestinationField. The
    ''' argument caps how many items are examined, and the status bar reports progress and the final
    ''' state.
    ''' </summary>
    Private Sub Analyze_And_List_User_Defined_Fields(ByVal iTotalNumberOfItemsToAnalyze As Integer)
        On Error GoTo AnalyzeAndListUserDefinedFieldsError

        Dim oItem As ListViewItem
        Dim oUserProperties As UserProperties
        Dim itmItem As Object
        Dim objUserProperty As UserProperty
        Dim iCountItemsInFolder As Integer

        ' Clamps the cap to the folder size so the progress text never claims more items than
        ' exist; for example, a cap of 500 on a folder of 120 items becomes 120.
        If iTotalNumberOfItemsToAnalyze > gOutlookFolder.Items.Count Then
            iTotalNumberOfItemsToAnalyze = gOutlookFolder.Items.Count
        End If

        ' With an empty folder the user-defined list is left untouched, so names from an earlier
        ' analysis stay on screen. Otherwise it is emptied first so the scan rebuilds it.
        If gOutlookFolder.Items.Count > 0 Then
            ListUserDefinedFields.Items.Clear()

            For Each itmItem In gOutlookFolder.Items
                ' The text is set before the counter is incremented, so the first item shows "0
                ' out of N".
                StatusBar1.Panels(0).Text = "Analizing " & iCountItemsInFolder & " out of " & iTotalNumberOfItemsToAnalyze
                ' Lets the form repaint the status bar and handle input while the loop runs.
                System.Windows.Forms.Application.DoEvents()
                iCountItemsInFolder = iCountItemsInFolder + 1
                ' From here to the end of the procedure, errors no longer jump to the handler
                ' below. Each risky step is followed by an Err.Number check instead, and Err.Clear
                ' resets it so one failure does not make later checks skip good items. An item
                ' whose UserProperties cannot be read is passed over.
                On Error Resume Next
                oUserProperties = itmItem.UserProperties
                If Err.Number <> 0 Then
                    Err.Clear()
                Else
                    ' Each property of the item is checked against the names already listed before
                    ' it is added.
                    For Each objUserProperty In oUserProperties
                        If Err.Number <> 0 Then
                            Err.Clear()
                        Else
                            ' The match ignores case, so "Region" and "REGION" on different items
                            ' produce one entry. The GoTo jumps to the Next below, skipping the
                            ' add.
                            If Find_Property_In_List(objUserProperty.Name) Then
                                ' User Property already exists in list
                                ' Skip it...
                                GoTo SkipThisProperty
                            End If
                            If Err.Number <> 0 Then
                                Err.Clear()
                            Else
                                ' Add the User Proeprty to the list
                                oItem = Me.ListUserDefinedFields.Items.Add(objUserProperty.Name)
                                ' Bold type marks user-defined names so they stand out from
                                ' standard names in the combined list. The "Y" tag is what tells
                                ' the two kinds apart in code.
                                oItem.Font = New Font(oItem.Font, FontStyle.Bold)
                                oItem.Tag = "Y"
                                ' Add it also in the new list box ListViewDestinationField which is the
                                ' combined list displaying the standard fileds the user defined fields
                                ' in order to copy the data from one field into the other
                                oItem = Me.ListViewDestinationField.Items.Add(objUserProperty.Name)
                                ' Adds the same name to the combined list. Its duplicate check
                                ' relies on the search of ListUserDefinedFields, since both lists
                                ' receive names together.
                                oItem.Font = New Font(oItem.Font, FontStyle.Bold)
                                oItem.Tag = "Y"
                            End If
                        End If
SkipThisProperty:
                    Next
                End If
                ' The counter is tested after the item is processed, so the loop stops once the
                ' count reaches the cap. With a cap of 3 on a 10-item folder, items 1 to 3 are
                ' read.
                If iCountItemsInFolder >= iTotalNumberOfItemsToAnalyze Then
                    Exit For
                End If
            Next
        End If
' Reached both after a normal scan and through Resume from the error handler, so the status bar
' always ends on "Analysis Done".
AnalysisDone:
        StatusBar1.Panels(0).Text = "Analysis Done"
        Exit Sub
' Only errors raised before the switch to Resume Next arrive here, for example while reading
' Items.Count from gOutlookFolder.
AnalyzeAndListUserDefinedFieldsError:
        MsgBox("Error on Analyze and List user defined fields. Error: " & Err.Description)
        Resume AnalysisDone
    End Sub

    ''' <summary>
    ''' Runs a linear, case-insensitive search of ListUserDefinedFields by item text. It returns
    ''' False when the list is empty or no entry matches, and the argument is only read.
    ''' </summary>
    Function Find_Property_In_List(ByRef strItemToFind As String) As Boolean
        Dim i As Integer
        Dim strTemp As String
        ' Uppercasing both sides turns "email" and "EMAIL" into the same key.
        strTemp = UCase(strItemToFind)
        Find_Property_In_List = False
        For i = 0 To Me.ListUserDefinedFields.Items.Count - 1
            If strTemp = UCase(Me.ListUserDefinedFields.Items(i).Text) Then
                Find_Property_In_List = True
                Exit For
            End If
        Next i
    End Function

    ''' <summary>
    ''' Makes a standard field the current one. The delete, rename, new-name and add-user-property
    ''' controls are turned off while a standard field is chosen.
    ''' </summary>
    Private Sub ListStandardFields_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListStandardFields.SelectedIndexChanged
        ' The event also fires when the selection is cleared. That case is ignored, so the last
        ' chosen field and its highlight remain.
        If ListStandardFields.SelectedItems.Count > 0 Then
            ' Repaints the previous current item before replacing it; that item may belong to
            ' either list.
            If Not Current_Selected_Field Is Nothing Then
                Current_Selected_Field.ForeColor = Color.Black
                Current_Selected_Field.BackColor = Color.White
            End If
            Current_Selected_Field = ListStandardFields.SelectedItems(0)
            ' Make the item selected appear as highlighted 
            Current_Selected_Field.ForeColor = Color.White
            Current_Selected_Field.BackColor = Color.Blue
            ' Set the name of the selected field into the textbox
            Me.txtFieldSelectedMain.Text = Current_Selected_Field.Text
            Me.DeleteField.Enabled = False
            Me.txtNewUserFieldName.Enabled = False
            Me.RenameField.Enabled = False
            Me.txtUserPropertyFlag.Text = "N"
            Me.chkAddUserProperty.Enabled = False
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Follows the same steps as the standard-list handler, except that the delete, rename,
    ''' new-name and add-user-property controls are enabled and the flag is set to "Y".
    ''' </summary>
    Private Sub ListUserDefinedFields_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListUserDefinedFields.SelectedIndexChanged
        If ListUserDefinedFields.SelectedItems.Count > 0 Then
            If Not Current_Selected_Field Is Nothing Then
                Current_Selected_Field.ForeColor = Color.Black
                Current_Selected_Field.BackColor = Color.White
            End If
            Current_Selected_Field = ListUserDefinedFields.SelectedItems(0)
            ' Make the item selected appear as highlighted 
            Current_Selected_Field.ForeColor = Color.White
            Current_Selected_Field.BackColor = Color.Blue
            ' Set the name of the selected field into the textbox
            Me.txtFieldSelectedMain.Text = Current_Selected_Field.Text
            ' These stay enabled until a standard field is selected, which disables them again.
            Me.DeleteField.Enabled = True
            Me.txtNewUserFieldName.Enabled = True
            Me.RenameField.Enabled = True
            Me.txtUserPropertyFlag.Text = "Y"
            Me.chkAddUserProperty.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Clears the chosen field across the folder only after three gates, in order: a valid license,
    ''' a non-empty selected field name, and a Yes answer to the warning.
    ''' </summary>
    Private Sub ClearFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearFields.Click
        ' When bolValidLicense is False, the click ends before any other check and nothing is
        ' changed.
        If bolValidLicense = False Then
            MsgBox("Your evaluation license has expired.")
            Exit Sub
        End If

        ' The name comes from txtFieldSelectedMain, which the two list handlers fill, so it is
        ' empty until a field has been chosen.
        If Me.txtFieldSelectedMain.Text.Length = 0 Then
            MsgBox("Please select a field to clear.")
            Exit Sub
        End If
        Dim iReply As Integer
        iReply = MsgBox("All the contents in the field " & Me.txtFieldSelectedMain.Text & " will be cleared for ALL items in the folder " & Me.txtFolderName.Text & vbCrLf & "THIS ACTION IS IRREVERSIBLE ONCE STARTED!" & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo)
        ' The only other answer, Yes, goes on to the clear.
        If iReply = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The name and the "N" or "Y" flag are read from the text boxes at click time, so they
        ' reflect the last list selection.
        Call Process_Fields(Me.txtFieldSelectedMain.Text, Me.txtUserPropertyFlag.Text, 0)
        MsgBox("Clearing of Field " & Me.txtFieldSelectedMain.Text & " Done.")
        ' Blanks both status panels only after the completion message is dismissed, since MsgBox
        ' blocks until then.
        StatusBar1.Panels(0).Text = ""
        StatusBar1.Panels(1).Text = ""
    End Sub


End Class
