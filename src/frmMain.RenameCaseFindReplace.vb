Imports Outlook = Microsoft.Office.Interop.Outlook
Imports alsome54123a

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Menu Items and Buttons"
    ''' <summary>
    ''' Runs licence entry and reads the status once; only LICENSE_OK unlocks the tool, and any
    ''' other status leaves bolValidLicense and bolTemporary_License as they were.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim bolIsLicenseValid As Boolean

        'User license information
        Our_License_Manager.Enter_License()
        'Verify if license is valid.
        If Our_License_Manager.Is_License_Valid = licStatus.LICENSE_OK Then
            bolIsLicenseValid = True
        Else
            bolIsLicenseValid = False
        End If
        If bolIsLicenseValid Then

            ' Clearing the temporary flag stops the per-contact evaluation prompt in the case and
            ' find loops.
            bolValidLicense = True
            bolTemporary_License = False
            TextEval2.Visible = False

            Me.Height = Me.Height - 30

        End If

    End Sub

#End Region

#Region "Change Case Routines"

    ''' <summary>
    ''' Guards run in order (licence, property kind, selection, confirmation), and the folder is
    ''' only touched once all of them pass.
    ''' </summary>
    Private Sub RenameField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameField.Click
        Dim wMsg As Integer

        If bolValidLicense = False Then
            MsgBox("Your evaluation license has expired.")
            Exit Sub
        End If

        If txtUserPropertyFlag.Text = "N" Then
            MsgBox("Only User Defined Properties may be renamed.")
            Exit Sub
        End If

        If txtFieldSelectedMain.Text.Length = 0 Then
            MsgBox("Please select a field to Rename. Remember, only user defined properties may be Renamed.")
            Exit Sub

        End If

        wMsg = MsgBox("The User field " & txtFieldSelectedMain.Text & " will be Renamed to " & txtNewUserFieldName.Text & " for all Contacts in " & txtFolderName.Text & vbCrLf & "THIS ACTION IS IRREVERSIBLE ONCE STARTED!" & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo)
        If wMsg = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Rename_Field reports its own errors and returns normally, so the "Done" message appears
        ' even when the run stopped on an error.
        Rename_Field(txtFieldSelectedMain.Text, txtNewUserFieldName.Text)
        MsgBox("Done Renaming field: " & txtFieldSelectedMain.Text & " to " & txtNewUserFieldName.Text)
    End Sub

    ''' <summary>
    ''' Renames by copying: for each item that has strNameFrom, adds strNameTo with the same
    ''' property type, copies the value across, deletes the old property and saves; items without
    ''' the property are skipped untouched.
    ''' </summary>
    Private Sub Rename_Field(ByVal strNameFrom As String, ByVal strNameTo As String)
        Dim objCurrentItem As Object

        Dim objUserproperty As Outlook.UserProperty
        Dim objNewUserProperty As Outlook.UserProperty
        Dim objUserproperties As Outlook.UserProperties

        On Error GoTo ProcError

        gOutlookItemsInFolder = gOutlookFolder.Items

        '******************************************
        'Loop thru each of the items in the folder
        '******************************************
        For Each objCurrentItem In gOutlookItemsInFolder
            ' objCurrentItem is late bound, so members are resolved by name at run time; an item
            ' lacking UserProperties raises an error that ends the whole loop through ProcError.
            objUserproperties = objCurrentItem.UserProperties
            If objUserproperties Is Nothing Then Continue For

            objUserproperty = objUserproperties.Find(strNameFrom)
            If objUserproperty Is Nothing Then Continue For

            ' The new property takes the old one's Type so the copied Value fits it.
            objNewUserProperty = objUserproperties.Add(strNameTo, objUserproperty.Type)

            If Not objNewUserProperty Is Nothing Then
                ' The value has to be copied before Delete, because the old property cannot be
                ' read once it is deleted.
                objNewUserProperty.Value = objUserproperty.Value
                objUserproperty.Delete()
                ' Save commits the add and the delete together for this item, so an error on a
                ' later item leaves earlier items already renamed.
                objCurrentItem.Save()
            End If
        Next

ExitProc:
        Exit Sub

ProcError:
        MsgBox("Error on Rename Field. Error: " & Err.Description)
        Resume ExitProc
    End Sub



    ''' <summary>
    ''' Reads the selected field from each item, rewrites it in the case chosen in
    ''' ComboCaseOperation, and writes it back, updating the status bar and optionally pausing after
    ''' each contact.
    ''' </summary>
    Private Sub ProcessCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessCase.Click
        Dim iCounter As Integer
        Dim iCounterMax As Integer
        Dim strOutlookField As String
        Dim bolStepProcess As Boolean
        Dim strUserProperty As String
        Dim objCurrentItem As Object

        Dim objUserproperty As Outlook.UserProperty
        Dim objUserproperties As Outlook.UserProperties
        Dim iMsg As Integer

        On Error GoTo ProcError

        If bolValidLicense = False Then
            MsgBox("Your evaluation has expired.")
            Exit Sub
        End If
        If txtFieldSelectedMain.Text.Length = 0 Then
            MsgBox("First Select a field to change the case.")
            Exit Sub

        End If

        'This variable is used when operations have to be performed on contacts one at a time and also for evaluation purposes.
        bolStepProcess = chkStepAction.Checked

        gOutlookItemsInFolder = gOutlookFolder.Items
        ' The total is read once, so the status text shows progress against the count at the start
        ' of the run.
        iCounterMax = gOutlookFolder.Items.Count
        iCounter = 0

        StatusBar1.Panels(0).Text = "Changing case for all contacts."

        '******************************************
        'Loop thru each of the items in the folder
        '******************************************
        For Each objCurrentItem In gOutlookItemsInFolder
            iCounter = iCounter + 1
            '******************************************
            'Get selected field from contact.
            '******************************************
            If txtUserPropertyFlag.Text = "Y" Then
                'This is a user property so a different method will be used to access the fields
                objUserproperties = objCurrentItem.UserProperties
                If Not objUserproperties Is Nothing Then
                    objUserproperty = objUserproperties.Find(txtFieldSelectedMain.Text)
                    If Not objUserproperty Is Nothing Then
                        ' Assigning Value to a String converts whatever the property holds into
                        ' text before the case change.
                        strUserProperty = objUserproperty.Value

                        Select Case ComboCaseOperation.SelectedIndex
                            Case 0 'Uppercase - Changes all characters to uppercase
                                objUserproperty.Value = UCase(strUserProperty)
                            Case 1 'Lowercase - Changes all characters to lowercase
                                objUserproperty.Value = LCase(strUserProperty)
                            Case 2 'Capitalize First - Changes only the first character of the string to uppercase, the rest of the string is converted to lowercase.
                                objUserproperty.Value = Capitalize_First(strUserProperty)
                            Case 3 'Capitalize All Words - Changes the first character of each word in the string to uppercase, all other characters in the string are converted to lowercase.
                                objUserproperty.Value = Capitalize_All(strUserProperty)
                        End Select
                        ' Save runs whenever the property exists, even when the combo index
                        ' matched no Case and the value is unchanged.
                        objCurrentItem.Save()
                    End If
                End If
            Else
                ' Standard fields are read through the helper and converted to String by the
                ' assignment.
                strOutlookField = Get_Outlook_Standard_Field(txtFieldSelectedMain.Text, objCurrentItem)

                'Process Case
                Select Case ComboCaseOperation.SelectedIndex
                    Case 0 'Uppercase - Changes all characters to uppercase
                        Set_Outlook_Field(txtFieldSelectedMain.Text, UCase(strOutlookField), objCurrentItem)

                    Case 1 'Lowercase - Changes all characters to lowercase
                        Set_Outlook_Field(txtFieldSelectedMain.Text, LCase(strOutlookField), objCurrentItem)
                    Case 2 'Capitalize First - Changes only the first character of the string to uppercase, the rest of the string is converted to lowercase.
                        Set_Outlook_Field(txtFieldSelectedMain.Text, Capitalize_First(strOutlookField), objCurrentItem)
                    Case 3 'Capitalize All Words - Changes the first character of each word in the string to uppercase, all other characters in the string are converted to lowercase.
                        Set_Outlook_Field(txtFieldSelectedMain.Text, Capitalize_All(strOutlookField), objCurrentItem)
                End Select
            End If


lblSkip:
            'This code will only execute when the evaluation is active or if step processing is active.
            If bolStepProcess Or bolTemporary_License Then
                ' In step or evaluation mode, every contact calls Decrease_And_Check_Eval_Counter
                ' before the prompt, and answering No jumps to ExitProc so the remaining
                ' contacts are left unchanged.
                Decrease_And_Check_Eval_Counter()
                iMsg = MsgBox("The contact: " & objCurrentItem.FullName & " was processed." & vbCrLf & "This message is only displayed if you are evaluating the product or you are step processing." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo)
                If iMsg = MsgBoxResult.No Then GoTo ExitProc
            End If
            StatusBar1.Panels(1).Text = "Changing case for " & iCounter & " of " & iCounterMax

        Next
' ExitProc is reached on a normal end, after a No answer and after an error, so the finished
' message always shows and both status panels are always cleared.
ExitProc:
        MsgBox("Case Change is Finished.")
        StatusBar1.Panels(0).Text = ""
        StatusBar1.Panels(1).Text = ""
        Exit Sub

ProcError:
        MsgBox("Error on Process Case. Error: " & Err.Description)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Splits the trimmed text at each space, passes every piece through Capitalize_First and joins
    ''' the pieces with single spaces; for example "  mary ann LEE " becomes "Mary Ann Lee".
    ''' </summary>
    Public Function Capitalize_All(ByVal strToCapitalize) As String
        ' Purpose: Capitalize every word in a string
        Dim strWordArray() As String        'Word array
        Dim iFirstSpace As Integer          'Position of the first space in the string
        Dim iHowManyWords As Integer        'How many words?
        Dim intCounter As Integer           'General purpose integer
        Dim strTheString As String          'Output String
        'None of the items below should be empty or the function will cause a runtime error
        On Error GoTo ReturnToSender
        ' Trimming first keeps the first and last words from being empty pieces.
        strToCapitalize = Trim(strToCapitalize)
        iFirstSpace = InStr(strToCapitalize, " ")
        If iFirstSpace > 0 Then
            'Loop through the words in the array and capitalize each one
            Do
                iHowManyWords = iHowManyWords + 1
                ' ReDim Preserve grows the array one slot ahead of the count while keeping the
                ' words already stored.
                ReDim Preserve strWordArray(iHowManyWords)
                ' Left takes the text up to and including the space and Trim drops that space;
                ' Right then keeps only what follows it.
                strWordArray(iHowManyWords - 1) = Trim(Microsoft.VisualBasic.Left(strToCapitalize, iFirstSpace))
                strToCapitalize = Microsoft.VisualBasic.Right(strToCapitalize, Len(strToCapitalize) - iFirstSpace)
                ' Consecutive spaces produce empty pieces, for example "a  b" gives "a", "" and
                ' "b", which are rejoined as "A  B", so inner spacing is kept.
                iFirstSpace = InStr(strToCapitalize, " ")
            Loop While iFirstSpace > 0
            'Dont forget the last one
            iHowManyWords = iHowManyWords + 1
            ReDim Preserve strWordArray(iHowManyWords)
            strWordArray(iHowManyWords - 1) = strToCapitalize
            'Reset the string variable
            strTheString = Capitalize_First(strWordArray(0))
            'put the string back together as a phrase and give it to the user
            For intCounter = 1 To iHowManyWords - 1
                strTheString = strTheString & " " & Capitalize_First(strWordArray(intCounter))
            Next
            Capitalize_All = strTheString
        Else
            ' With no space the whole text is one word, for example "SMITH" becomes "Smith".
            Capitalize_All = Capitalize_First(strToCapitalize)
        End If
FunctionExit:
        Exit Function
ReturnToSender:
        MsgBox("Error on Capitalize All. Error: " & Err.Description)
        Resume FunctionExit
    End Function

    ''' <summary>
    ''' Lowercases the whole text, then uppercases only the first character; for example "mcDONALD"
    ''' becomes "Mcdonald", and empty text is returned as it is.
    ''' </summary>
    Public Shared Function Capitalize_First(ByVal strToCapitalize As Object) As String
        Dim str As String = strToCapitalize.ToString()
        str = LCase(str)
        If str.Length = 0 Then
            Return (str)
        End If
        ' Only a lowercase letter is raised, so "1ST AVE" becomes "1st ave" with the digit left
        ' first.
        If Char.IsLower(str.Chars(0)) Then

            Return (Char.ToUpper(str.Chars(0)) + str.Substring(1, _
               str.Length - 1))
        End If
        Return (str)
    End Function
#End Region

#Region "Find and Replace Subroutine"
    ''' <summary>
    ''' Reads the selected field from each item and either replaces an exact match, replaces each
    ''' occurrence of the find text, or fills empty fields when the find text is empty, pausing per
    ''' contact in step or evaluation mode.
    ''' </summary>
    Private Sub ProcessFindAndReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessFindAndReplace.Click
        Dim iCounter, iCounterMax As Integer
        Dim bolStepProcess As Boolean
        Dim strFindFldValue As String
        Dim strReplaceFldValue As String
        Dim strUserProperty As String
        Dim objCurrentItem As Object
        Dim strFieldSelected As String
        Dim bolMatchWholeString As Boolean
        Dim bolReplaceNullString As Boolean
        Dim objUserproperty As Outlook.UserProperty
        Dim objUserproperties As Outlook.UserProperties
        Dim iMsg As Integer
        Dim iChanges As Integer

        On Error GoTo ProcError

        If bolValidLicense = False Then
            MsgBox("Your evaluation has expired.")
            Exit Sub
        End If
        If txtFieldSelectedMain.Text.Length = 0 Then
            MsgBox("First Select a field to change the case.")
            Exit Sub

        End If

        'This variable is used when operations have to be performed on contacts one at a time and also for evaluation purposes.
        bolStepProcess = chkStepAction.Checked

        'Find and Replace Options.
        bolMatchWholeString = chkMatchWholeString.Checked

        gOutlookItemsInFolder = gOutlookFolder.Items
        iCounterMax = gOutlookFolder.Items.Count
        iCounter = 0

        StatusBar1.Panels(0).Text = "Find and Replace for all contacts."
        '******************************************
        'Set replace if find is empty
        '******************************************
        bolReplaceNullString = False
        ' An empty find text asks Yes, No or Cancel, and only Yes continues, which switches the run
        ' to filling empty fields with the replace text.
        If txtFindString.Text.Length = 0 Then
            iMsg = MsgBox("This is a Null find and replace operation. " & vbCrLf & "The field will be replace when it is empty." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNoCancel)
            If iMsg = MsgBoxResult.No Or iMsg = MsgBoxResult.Cancel Then
                Exit Sub
            Else
                bolReplaceNullString = True
            End If

        End If
        ' The find, replace and field texts are captured once, so the whole loop works on the same
        ' values.
        strReplaceFldValue = txtReplaceString.Text
        strFindFldValue = txtFindString.Text
        strFieldSelected = txtFieldSelectedMain.Text

        '******************************************
        'Loop thru each of the items in the folder
        '******************************************
        For Each objCurrentItem In gOutlookItemsInFolder
            iCounter = iCounter + 1
            '******************************************
            'Get selected field from contact.
            '******************************************

            If txtUserPropertyFlag.Text = "Y" Then

                'This is a user property so a different method will be used to access the fields
                objUserproperties = objCurrentItem.UserProperties
                If Not objUserproperties Is Nothing Then
                    objUserproperty = objUserproperties.Find(strFieldSelected)
                    If Not objUserproperty Is Nothing Then
                        strUserProperty = objUserproperty.Value

                        ' Empty values are filled only in the empty-find mode and then skip the
                        ' matching steps through lblSkip1, so an empty value is never searched.
                        If strUserProperty.Length = 0 Then

                            If bolReplaceNullString Then
                                objUserproperty.Value = strReplaceFldValue
                                objCurrentItem.save()
                                iChanges = iChanges + 1

                            End If
                            GoTo lblSkip1
                        End If

                        'If bolMatchWholeString is false then the find and replace option works by just look for the item to replace. If it is found, then
                        'the item is replaced.
                        If bolMatchWholeString Then
                            'Match Whole Item is TRUE
                            'Find field value(Selected Item) and field value (from text box) must match the same.
                            If strUserProperty = strFindFldValue Then
                                ' A whole-string match replaces "NY" but leaves "NYC" alone.
                                objUserproperty.Value = strReplaceFldValue
                                objCurrentItem.save()
                                iChanges = iChanges + 1
                            End If
                        Else
                            If (InStr(strUserProperty, strFindFldValue)) > 0 Then
                                ' Replace changes every occurrence, so "NYC, NY" with find "NY"
                                ' and replace "New York" becomes "New YorkC, New York".
                                objUserproperty.Value = Replace(strUserProperty, strFindFldValue, strReplaceFldValue)
                                objCurrentItem.save()
                                iChanges = iChanges + 1
                            End If

                        End If
                    End If
                End If
            Else
                'Read field contents to see what is inside.
                strUserProperty = Get_Outlook_Standard_Field(strFieldSelected, objCurrentItem)
                ' Standard fields follow the same empty-value rule, but the write goes through
                ' Set_Outlook_Field and this routine calls no Save on this path.
                If strUserProperty.Length = 0 Then
                    'Field is empty, the user want to place a value in an empty field
                    If bolReplaceNullString Then
                        Call Set_Outlook_Field(strFieldSelected, strReplaceFldValue, objCurrentItem)
                        iChanges = iChanges + 1

                    End If
                    GoTo lblSkip1

                End If
                'If bolMatchWholeString is false then the find and replace option works by just look for the item to replace. If it is found, then
                'the item is replaced.
                If bolMatchWholeString Then
                    'Match Whole Item is TRUE
                    'Find field value(Selected Item) and field value (from text box) must match the same.
                    If strUserProperty = strFindFldValue Then
                        Call Set_Outlook_Field(strFieldSelected, strReplaceFldValue, objCurrentItem)
                        iChanges = iChanges + 1
                    End If
                Else
                    '*********************************************
                    '******Replace the value in the string*******
                    '*********************************************
                    If (InStr(strUserProperty, strFindFldValue)) > 0 Then
                        ' As in the user-property path, every occurrence of the find text inside
                        ' the value is replaced.
                        Call Set_Outlook_Field(strFieldSelected, Replace(strUserProperty, strFindFldValue, strReplaceFldValue), objCurrentItem)
                        iChanges = iChanges + 1
                    End If

                End If
            End If

lblSkip1:
            'This code will only execute when the evaluation is active or if step processing is active.
            If bolStepProcess Or bolTemporary_License Then
                ' Same per-contact pause as in the case change; answering No ends the loop at the
                ' current contact.
                Decrease_And_Check_Eval_Counter()
                iMsg = MsgBox("The contact: " & objCurrentItem.FullName & " was processed." & vbCrLf & "This message is only displayed if you are evaluating the product or you are step processing." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo)
                If iMsg = MsgBoxResult.No Then GoTo ExitProc
            End If
            StatusBar1.Panels(1).Text = "Find/Replace for " & iCounter & " of " & iCounterMax
        Next
' Reached on completion, on No and after an error, so the status panels are always cleared.
ExitProc:
        MsgBox("Find and Replace is Finished.")
        StatusBar1.Panels(0).Text = ""
        StatusBar1.Panels(1).Text = ""
        Exit Sub

ProcError:
        MsgBox("Error on ProcessFindAndReplace. Error: " & Err.Description)
        Resume ExitProc


    End Sub
#End Region

End Class
