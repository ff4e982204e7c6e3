Imports Microsoft.Office.Interop

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checks run in a fixed order (licence, standard field, empty selection, confirmation), so
    ''' an expired licence is reported before any selection problem.
    ''' </summary>
    Private Sub DeleteField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteField.Click
        If bolValidLicense = False Then
            MsgBox("Your evaluation license has expired.")
            Exit Sub
        End If
        If txtUserPropertyFlag.Text = "N" Then
            MsgBox("Only User Defined Properties may be deleted.")
            Exit Sub
        End If
        If txtFieldSelectedMain.Text.Length = 0 Then
            MsgBox("Please select a field to Delete. Remember, only user defined properties may be deleted.")
            Exit Sub
        End If
        Dim answer As Integer
        answer = MsgBox("The User field " & txtFieldSelectedMain.Text & " will be Deleted from all Contacts in " & txtFolderName.Text & vbCrLf & "THIS ACTION IS IRREVERSIBLE ONCE STARTED!" & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo)
        ' With the YesNo style the only other answer is Yes, so every answer but No goes on to
        ' process the folder.
        If answer = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The field name, its "Y"/"N" flag and the operation code 2 are handed to Process_Fields.
        Process_Fields(txtFieldSelectedMain.Text, txtUserPropertyFlag.Text, 2)
        MsgBox("Done Deleting User Field: " & txtFieldSelectedMain.Text & ".")
        ' Clearing the selection means a second click stops at the empty-selection check instead
        ' of running the deletion again.
        txtFieldSelectedMain.Text = ""
        StatusBar1.Panels(0).Text = ""
        StatusBar1.Panels(1).Text = ""
    End Sub
    ''' <summary>
    ''' Finds the named property on one contact and deletes it, saving the contact only when a
    ''' property was actually deleted; any error is shown in a message box and does not reach the
    ''' caller.
    ''' </summary>
    Private Function Delete_User_Defined_Field(ByRef MyContact As Object, ByVal strFieldName As String) As Boolean
        '----------------------------------------------------------------------------------------------
        ' Procedure   : Delete_User_Defined_Field
        ' Description : Used to delete a user defined field from the contact Item
        ' Arguments   : String strFieldName -> The name of the user defined field
        '----------------------------------------------------------------------------------------------
        Dim bolReturn As Boolean
        Dim MyUserProperties As Outlook.UserProperties
        Dim MyProperty As Outlook.UserProperty
        On Error GoTo ErrorHandler
        MyUserProperties = MyContact.UserProperties
        ' A contact without a UserProperties collection has nothing to delete, so it is left
        ' unsaved.
        If MyUserProperties Is Nothing Then Return bolReturn ' 11/8/2003
        MyProperty = MyUserProperties.Find(strFieldName)
        ' Find returns Nothing when the contact lacks the field; that contact is skipped the same
        ' way.
        If MyProperty Is Nothing Then Return bolReturn
        MyProperty.Delete()
        ' Outlook keeps the deletion only once the item is saved.
        MyContact.Save()
ExitProc:
        Return bolReturn
ErrorHandler:
        MsgBox("Error on Delete User Defined Field. Error: " & Err.Description)
        ' Resume clears the error state before leaving through the normal return path.
        Resume ExitProc
    End Function

    ''' <summary>
    ''' For every contact in gOutlookFolder, copies the selected source field into the destination
    ''' field, picking one of four copy operations once from the two "Y"/"N" flags; with step mode
    ''' or a temporary licence, the user confirms each contact.
    ''' </summary>
    Private Sub CopyField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyField.Click
        '------------------------------------------------------------------------------------------------------
        ' Name: CopyField_Click
        ' Description: Procedure used to copy the data from one field to anotherin all the contacts of the folder.
        '------------------------------------------------------------------------------------------------------
        Dim intItem As Integer, bolOnlyToEmpty As Boolean, varItem As Object
        Dim varSourceFieldContent As Object
        Dim intOperation As Integer
        Dim bolEvaluateStepAction As Boolean
        Dim intCounterAnswer As Integer
        Dim MyUserProperties As Outlook.UserProperties, MyUserProperty As Outlook.UserProperty
        Dim MyDestinationProperty As Outlook.UserProperty
        On Error GoTo ErrorHandler
        If bolValidLicense = False Then
            MsgBox("Your evaluation license has expired.")
            Exit Sub
        End If
        bolEvaluateStepAction = chkStepAction.Checked
        If txtFieldSelectedMain.Text.Length = 0 Then
            MsgBox("Please select a source field.")
            Exit Sub
        End If
        If Current_Destination_Field Is Nothing Then
            MsgBox("Please select a destination field.")
            Exit Sub
        End If

        ' 0 -> copy from standard to standard
        ' 1 -> copy source from standard to destination user defined.
        ' 2 -> copy source from user defined property to destination as standard.
        If txtUserPropertyFlag.Text = "N" And Current_Destination_Field.Tag = "N" Then
            ' Case 3 is user defined to user defined; for example, source flag "Y" with
            ' destination Tag "Y" falls through to the Else and sets intOperation to 3.
            intOperation = 0
        ElseIf txtUserPropertyFlag.Text = "N" And Current_Destination_Field.Tag = "Y" Then
            intOperation = 1
        ElseIf txtUserPropertyFlag.Text = "Y" And Current_Destination_Field.Tag = "N" Then
            intOperation = 2
        Else
            intOperation = 3
        End If
        bolOnlyToEmpty = chkCopyOnlyToEmpty.Checked
        gOutlookItemsInFolder = gOutlookFolder.Items
        ' The count is read once, so the loop bound is fixed when the copy starts.
        Dim intNumberOfItems As Integer = gOutlookFolder.Items.Count
        Dim intCounter As Integer
        StatusBar1.Panels(0).Text = "Copying data from field: " & txtFieldSelectedMain.Text & " to field " & txtDestinationField.Text & " for " & CStr(intNumberOfItems) & " Contacts."

        ' Outlook item collections start at 1; a folder of 50 contacts is read as items 1 to 50.
        For intItem = 1 To intNumberOfItems
            varItem = gOutlookFolder.Items.Item(intItem)
            ' Decrease_And_Check_Eval_Counter can clear bolValidLicense partway through, and the
            ' loop then stops before the next contact.
            If bolValidLicense = False Then
                Exit For
            End If
            ' Incremented before any skip, so the status bar counts every contact reached, whether
            ' it was changed or skipped.
            intCounter = intCounter + 1
            Select Case intOperation
                Case 0
                    If bolOnlyToEmpty Then
                        ' When only empty destinations are wanted, a contact whose standard
                        ' destination already has data is skipped.
                        If Is_Standard_Field_Empty(varItem, txtDestinationField.Text) = False Then GoTo SkipItem
                    End If
                    varSourceFieldContent = OutlookProcessingRoutines.Get_Outlook_Standard_Field(txtFieldSelectedMain.Text, varItem)
                    Set_Outlook_Field(txtDestinationField.Text, varSourceFieldContent, varItem)
                Case 1
                    ' Get the userProperties
                    MyUserProperties = varItem.UserProperties
                    If Not (MyUserProperties Is Nothing) Then
                        MyDestinationProperty = MyUserProperties.Find(txtDestinationField.Text)
                    End If
                    ' get the source field
                    varSourceFieldContent = OutlookProcessingRoutines.Get_Outlook_Standard_Field(txtFieldSelectedMain.Text, varItem)
                    ' A destination property that does not exist yet is created as text and always
                    ' filled; the only-to-empty rule applies only to a property that already
                    ' exists.
                    If MyDestinationProperty Is Nothing Then
                        ' Add user defined property to package
                        MyDestinationProperty = MyUserProperties.Add(txtDestinationField.Text, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olText)
                        MyDestinationProperty.Value = varSourceFieldContent
                    Else
                        If bolOnlyToEmpty Then
                            ' Len gives 0 for an empty or Nothing value, so only a value with
                            ' content counts as filled.
                            If Len(MyDestinationProperty.Value) > 0 Then
                                GoTo SkipItem
                            Else
                                MyDestinationProperty.Value = varSourceFieldContent
                            End If
                        Else
                            MyDestinationProperty.Value = varSourceFieldContent
                        End If
                    End If
                    ' The user property change is kept only after the contact is saved.
                    varItem.Save()
                ' A contact that lacks the source user property, or has no UserProperties
                ' collection, is skipped without any change.
                Case 2
                    ' Get the userProperties
                    MyUserProperties = varItem.UserProperties
                    If Not (MyUserProperties Is Nothing) Then
                        MyUserProperty = MyUserProperties.Find(txtFieldSelectedMain.Text)
                    Else
                        GoTo SkipItem
                    End If
                    If MyUserProperty Is Nothing Then
                        GoTo SkipItem
                    End If
                    ' get the source field
                    varSourceFieldContent = MyUserProperty.Value
                    If bolOnlyToEmpty Then
                        ' For example, a destination holding "Smith" is left alone, while an empty
                        ' one receives the source value.
                        If Is_Standard_Field_Empty(varItem, txtDestinationField.Text) = False Then
                            GoTo SkipItem
                        Else
                            ' The parentheses turn the argument into an expression, so even a
                            ' ByRef parameter cannot write back to the text box.
                            Set_Outlook_Field((txtDestinationField.Text), varSourceFieldContent, varItem)
                        End If
                    Else
                        Set_Outlook_Field((txtDestinationField.Text), varSourceFieldContent, varItem)
                    End If
                ' The source property is read from this contact, and a missing one skips the
                ' contact.
                Case 3
                    MyUserProperties = varItem.UserProperties
                    If Not (MyUserProperties Is Nothing) Then
                        MyUserProperty = MyUserProperties.Find(txtFieldSelectedMain.Text)
                    Else
                        GoTo SkipItem
                    End If
                    If MyUserProperty Is Nothing Then
                        ' ** should be an esoteric case. Let's skip it
                        GoTo SkipItem
                    End If
                    MyDestinationProperty = MyUserProperties.Find(txtDestinationField.Text)
                    If MyDestinationProperty Is Nothing Then
                        '  Add user defined property to package
                        MyDestinationProperty = MyUserProperties.Add(txtDestinationField.Text, MyUserProperty.Type)
                        MyDestinationProperty.Value = MyUserProperty.Value
                    Else
                        ' Unlike case 1, an existing empty destination falls through to the shared
                        ' assignment below.
                        If bolOnlyToEmpty Then
                            If Len(MyDestinationProperty.Value) > 0 Then
                                GoTo SkipItem
                            End If
                        End If
                        MyDestinationProperty.Value = MyUserProperty.Value
                    End If
                    varItem.Save()
            End Select
            ' The counter is lowered before the prompt here, so a contact still counts against the
            ' licence when the user then answers No; skipped contacts jump past both.
            If bolEvaluateStepAction Or bolTemporary_License Then
                Decrease_And_Check_Eval_Counter()
                intCounterAnswer = MsgBox("The contact: " & varItem.FullName & " was processed." & vbCrLf & "This message is only displayed if you are evaluating the product or you are step processing." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo)
                ' No ends the loop.
                If intCounterAnswer = MsgBoxResult.No Then GoTo ExitSub
            End If ' end of processing record prompt
SkipItem:
            ' With 50 contacts, after the third one reached the panel reads "3 of 50".
            StatusBar1.Panels(1).Text = CStr(intCounter) & " of " & CStr(intNumberOfItems) ' Display the number of items processed in StatusBAr
        Next intItem
' Reached when the loop finishes, when the user answers No, or from the error handler, so the done
' message appears in every case.
ExitSub:
        MsgBox("Done copy of data from field: " & txtFieldSelectedMain.Text & " to field " & txtDestinationField.Text)
        StatusBar1.Panels(0).Text = ""
        StatusBar1.Panels(1).Text = ""
        Exit Sub
ErrorHandler:
        MsgBox("Error on CopyField. Error: " & Err.Description)
        ' Resume ExitSub clears the error state and ends with the same done message and status bar
        ' reset.
        Resume ExitSub
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    ''' <summary>
    ''' Does nothing for a full licence; on a temporary one, each call lowers the count by one, and
    ''' the licence becomes invalid once Counter_Remain reaches 0 or less, which the processing
    ''' loops check before their next contact.
    ''' </summary>
    Private Sub Decrease_And_Check_Eval_Counter()
        ' ======================================================================================================================================
        ' = If this license is temporary then decrease counter ================================================================================
        ' ======================================================================================================================================
        '
        If bolTemporary_License Then
            ' ** Decrease the Eval Count *******************************************************************************************************
            Our_License_Manager.Decrease_Counter()
            ' For example, with 1 use left the decrease brings Counter_Remain to 0, and
            ' bolValidLicense is cleared.
            If Our_License_Manager.Counter_Remain <= 0 Then
                bolValidLicense = False
            End If
            ' ** Display remaining number of time to process data *******************************************************************************
            TextEval2.Text = "You have " & Our_License_Manager.Counter_Remain() & " Data Fields Modifications Left."
        End If
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim answer As Object
        ' InputBox returns a string with "100" offered as the default; Cancel gives an empty
        ' string.
        answer = InputBox("How many items do you want to analyze for unique User Defined Properties?", "Enter the number of items to analyze.", "100")
        If answer = "" Then Exit Sub
        ' Non-numeric text and numbers of 0 or less end the handler without any message.
        If IsNumeric(answer) = True Then
            If answer > 0 Then
                ' The answer is passed on as the string the user typed.
                Analyze_And_List_User_Defined_Fields(answer)
                MsgBox("Analyses is done for the first " & answer & " contacts for user defined properties. ")
                StatusBar1.Panels(0).Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once without raising the form closing events.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' ** Application closed with the menu
        End
    End Sub
    ''' <summary>
    ''' Checks the name, adds it to both field lists unless it is already there, then goes through
    ''' every contact, deleting any property of that name and adding it again with the type chosen
    ''' in ComboUserType; existing values of that property are therefore lost.
    ''' </summary>
    Private Sub AddUserProperty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddUserProperty.Click
        '-----------------------------------------------------------------------------------------------------------------------------
        ' Name : AddUserProperty_Click
        ' Description : Add new user property to contact folder
        '
        '-----------------------------------------------------------------------------------------------------------------------------
        Dim bolFound As Boolean, intNumberOfItems As Integer
        Dim varItem As Object
        Dim MyUserProperties As Outlook.UserProperties, MyUserProperty As Outlook.UserProperty
        Dim strModuleName As String, bolEvaluateStepAction As Boolean, intCounterAnswer As Integer
        Dim intCounterTotal As Integer
        Dim New_Added_Item As System.Windows.Forms.ListViewItem

        ' strModuleName is moved forward at each step, so the error message names the last step
        ' reached.
        strModuleName = "OucAdd"
        On Error GoTo ErrorHandler
        If txtUserProperty.Text.Length = 0 Then
            MsgBox("You cannot add an empty User Defined Property.")
            Exit Sub
        End If
        If bolValidLicense = False Then
            MsgBox("Your evaluation has expired.")
            Exit Sub
        End If
        ' Step mode asks for confirmation after every contact.
        bolEvaluateStepAction = chkStepAction.Checked ' ** Get the Step by Step or Step by Step variable
        ' ** First step should be to make sure there are no invalid characters
        ' ** Characters [, ], _, are invalid in Outlook User Defined Fields and should not be inserted
        If InStr(txtUserProperty.Text, "]") > 0 Or
            InStr(txtUserProperty.Text, "[") > 0 Or
            InStr(txtUserProperty.Text, "_") > 0 Or
            InStr(txtUserProperty.Text, "*") > 0 Then
            ' Any one of the four characters rejects the whole name before Outlook is touched.
            MsgBox("Characters [, ], _, and * are invalid in Outlook User Defined Properties. Reenter again.")
            Exit Sub
        End If

        ' ** Second step should be to only add the property if it is not yet in th listing ******
        ' ** of User Defined Fields
        bolFound = False
        ' The comparison ignores case, so "Phone2" matches "PHONE2" and the lists are not
        ' extended, although every contact is still processed.
        For Each New_Added_Item In ListUserDefinedFields.Items
            If UCase(New_Added_Item.Text) = UCase(txtUserProperty.Text) Then
                bolFound = True
            End If
        Next
        gOutlookItemsInFolder = gOutlookFolder.Items
        ' An empty folder exits before the lists change, so no name is listed without contacts
        ' behind it.
        If gOutlookItemsInFolder.count > 0 Then
            intNumberOfItems = gOutlookItemsInFolder.count
            intCounterTotal = 0
        Else
            MsgBox("There are no contacts in this folder.")
            Exit Sub
        End If
        ' Both lists get the new name tagged "Y", so later source and destination choices treat it
        ' as a user defined property.
        If bolFound = False Then
            New_Added_Item = ListUserDefinedFields.Items.Add(txtUserProperty.Text)
            New_Added_Item.Font = New Font(New_Added_Item.Font, Drawing.FontStyle.Bold)
            New_Added_Item.Tag = "Y" ' ** set the new item tag to user defined property
            New_Added_Item = ListViewDestinationField.Items.Add(txtUserProperty.Text)
            New_Added_Item.Font = New Font(New_Added_Item.Font, Drawing.FontStyle.Bold)
            New_Added_Item.Tag = "Y" ' ** set the new item tag to user defined property
        End If
        ' ** Third step should be to add the property to all the Outlook Contacts *******
        For Each varItem In gOutlookItemsInFolder
            ' Counts contacts for the progress text in the status bar.
            intCounterTotal = intCounterTotal + 1
            strModuleName = "OucAdd10001"
            ' ** get the field (just to see if it is there) before deleting it
            MyUserProperties = varItem.UserProperties
            strModuleName = "OucAdd10002"
            ' If a contact has no UserProperties collection, this call raises an error and the
            ' handler ends the whole run.
            MyUserProperty = MyUserProperties.Find(txtUserProperty.Text)
            strModuleName = "OucAdd10003"
            ' Deleting and saving first makes sure the property added next is new and has the
            ' chosen type, not the old one.
            If Not (MyUserProperty Is Nothing) Then
                strModuleName = "OucAdd10003A"
                MyUserProperty.Delete()
                strModuleName = "OucAdd10003B"
                varItem.Save()
            End If
            strModuleName = "OucAdd10005"
            ' "Integer" maps to olNumber, the same as "Number"; text matching no case adds
            ' nothing, but the contact is still saved and counted.
            Select Case ComboUserType.Text
                Case "Text"
                    MyUserProperties.Add(txtUserProperty.Text, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olText)
                Case "Number"
                    MyUserProperties.Add(txtUserProperty.Text, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber)
                Case "Percent"
                    MyUserProperties.Add(txtUserProperty.Text, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olPercent)
                Case "Currency"
                    MyUserProperties.Add(txtUserProperty.Text, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olCurrency)
                Case "Yes/No"
                    MyUserProperties.Add(txtUserProperty.Text, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olYesNo)
                Case "Date/Time"
                    MyUserProperties.Add(txtUserProperty.Text, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olDateTime)
                Case "Duration"
                    MyUserProperties.Add(txtUserProperty.Text, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olDuration)
                Case "Keywords"
                    MyUserProperties.Add(txtUserProperty.Text, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olKeywords)
                Case "Combination"
                    MyUserProperties.Add(txtUserProperty.Text, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olCombination)
                Case "Formula"
                    MyUserProperties.Add(txtUserProperty.Text, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olFormula)
                Case "Integer"
                    MyUserProperties.Add(txtUserProperty.Text, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber)
                Case Else
            End Select
            strModuleName = "OucAdd10006"
            varItem.Save()
            strModuleName = "OucAdd10007"
            StatusBar1.Panels(0).Text = "Adding User Property to " & CStr(intCounterTotal) & " out of " & CStr(intNumberOfItems)
            ' The prompt comes before the counter is lowered, so answering No leaves this contact
            ' uncounted against the licence.
            If bolEvaluateStepAction Or bolTemporary_License Then
                intCounterAnswer = MsgBox("The contact: " & varItem.FullName & " was processed." & vbCrLf & "This message is only displayed if you are evaluating the product or you are step processing." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo)
                If intCounterAnswer = MsgBoxResult.No Then GoTo ExitSub
            End If
            If bolTemporary_License Then Decrease_And_Check_Eval_Counter()
        Next varItem
' Reached after the last contact, on No, or from the error handler.
ExitSub:
        MsgBox("Done Adding User Defined Property: " & txtUserProperty.Text)
        StatusBar1.Panels(0).Text = ""
        Exit Sub
ErrorHandler:
        ' The message names the step in strModuleName, for example "OucAdd10005" for a failure
        ' while adding the property.
        MsgBox("Error " & strModuleName & " on adding user property. Description: " & Err.Description)
        Resume ExitSub
    End Sub


    ''' <summary>
    ''' Writes the text in txtPasteData into the selected field of every contact in the folder,
    ''' going through UserProperties for user defined fields and Set_Outlook_Field for standard
    ''' ones, with optional only-to-empty and add-if-missing rules.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim intItem As Integer, varItem As Object
        Dim intCounterAnswer As Integer
        Dim strModuleName As String, strSourceFieldName As String
        Dim strPastedData As String, bolPasteEmpty As Boolean
        Dim bolEvaluateStepAction As Boolean
        Dim MyUserProperty As Outlook.UserProperty, MyUserProperties As Outlook.UserProperties
        Dim intTotal As Integer
        strModuleName = "OucPA"
        On Error GoTo ErrorHandler
        ' =============================================================================
        ' = Verify Temporary License restriction ======================================
        ' =============================================================================
        '
        If bolValidLicense = False Then
            MsgBox("Your evaluation license has expired.")
            Exit Sub
        End If

        ' =============================================================================
        ' = Assign all variables ======================================================
        ' =============================================================================
        '
        bolEvaluateStepAction = chkStepAction.Checked
        If txtFieldSelectedMain.Text.Length = 0 Then
            MsgBox("Please select a source field.")
            Exit Sub
        End If
        strSourceFieldName = txtFieldSelectedMain.Text ' ** Assign field into pasting to
        strPastedData = txtPasteData.Text ' ** Assign data to paste
        bolPasteEmpty = chkPasteOnlyToEmpty.Checked ' ** Only copy if contact is empty
        gOutlookItemsInFolder = gOutlookFolder.Items
        intTotal = gOutlookFolder.Items.Count
        intItem = 0
        ' intItem counts the contacts reached, including skipped ones.
        For Each varItem In gOutlookItemsInFolder
            ' The licence can expire partway through, because Decrease_And_Check_Eval_Counter runs
            ' inside this loop.
            If bolValidLicense = False Then GoTo ExitSub
            intItem = intItem + 1 ' ** Increment the intitem counter by 1
            If txtUserPropertyFlag.Text = "Y" Then
                MyUserProperties = varItem.UserProperties
                strModuleName = "OucPA.10001"
                ' A contact without a UserProperties collection gets no change but still goes
                ' through the prompt and the counter below.
                If Not (MyUserProperties Is Nothing) Then
                    MyUserProperty = MyUserProperties.Find(strSourceFieldName)
                    strModuleName = "OucPA.10002"
                    If MyUserProperty Is Nothing Then
                        ' A contact lacking the property either gets it added as text or is
                        ' skipped, depending on chkAddUserProperty.
                        If chkAddUserProperty.Checked = True Then
                            MyUserProperty = MyUserProperties.Add(strSourceFieldName, Microsoft.Office.Interop.Outlook.OlUserPropertyType.olText)
                        Else
                            GoTo Skip_This_Item
                        End If
                    End If
                    If bolPasteEmpty Then
                        ' A property that already has content keeps it; for example, a value "A12"
                        ' has length 3 and the contact is skipped.
                        If Len(MyUserProperty.Value) > 0 Then
                            GoTo Skip_This_Item
                        Else
                            MyUserProperty.Value = strPastedData
                            varItem.Save()
                        End If
                    Else
                        MyUserProperty.Value = strPastedData
                        varItem.Save()
                    End If
                End If
            Else
                ' The emptiness test reads the standard field through Is_Standard_Field_Empty,
                ' so only contacts whose field is empty receive the pasted text.
                If bolPasteEmpty Then
                    strModuleName = "OucPA.10003"
                    If Is_Standard_Field_Empty(varItem, strSourceFieldName) Then
                        strModuleName = "OucPA.10004"
                        ' Reads the text boxes directly, which hold the same values saved in the
                        ' locals above.
                        Set_Outlook_Field(txtFieldSelectedMain.Text, txtPasteData.Text, varItem)
                        strModuleName = "OucPA.10005"
                    Else
                        GoTo Skip_This_Item
                    End If
                Else
                    Set_Outlook_Field(txtFieldSelectedMain.Text, txtPasteData.Text, varItem)
                    varItem.Save()
                End If
            End If
            ' Only contacts that were not skipped reach the prompt.
            If bolEvaluateStepAction Or bolTemporary_License Then
                intCounterAnswer = MsgBox("The contact: " & varItem.FullName & " was processed." & vbCrLf & "This message is only displayed if you are evaluating the product or you are step processing." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo)
                If intCounterAnswer = MsgBoxResult.No Then GoTo ExitSub
            End If
            ' The counter is lowered after the prompt, so answering No leaves this contact
            ' uncounted.
            If bolTemporary_License Then Decrease_And_Check_Eval_Counter()
' Skipped contacts jump here, past both the prompt and the licence counter.
Skip_This_Item:
        Next varItem
ExitSub:
        MsgBox("Done Pasting '" & txtPasteData.Text & "' into field: " & txtFieldSelectedMain.Text)
        StatusBar1.Panels(0).Text = ""
        StatusBar1.Panels(1).Text = "" ' ** Clear the status bar item
        Exit Sub
ErrorHandler:
        ' The message names the contact being processed when the error occurred, along with the
        ' step in strModuleName.
        MsgBox("Error " & strModuleName & " on pasting into field on contact. " & If(varItem Is Nothing, "", varItem.FullName) & ". Description: " & Err.Description)
        Resume ExitSub
    End Sub


    Private Sub StatusBar1_PanelClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.StatusBarPanelClickEventArgs) Handles StatusBar1.PanelClick

    End Sub

End Class
