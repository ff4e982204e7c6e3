Option Strict Off
Option Explicit On 
Imports Microsoft.Office.Interop.Outlook

Imports System.Data.OleDb
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks every item in gOutlookFolder and applies one action to the named field on each
    ''' contact: 0 clears it, 2 deletes a user-defined field, 3 trims it. After a complete delete
    ''' pass it also drops the field from both field lists.
    ''' </summary>
    Private Sub Process_Fields(ByVal strFieldName As String, ByVal strUserPropertyFlag As String, ByVal iProcessType As Integer)
        On Error GoTo Process_Fields_Error
        Dim oContact As Object
        Dim iTotalCounter, iAnswer As Integer
        Dim bolStepTrigger As Boolean
        Dim strSelectedField As String
        Dim bolSpecialProcess As Boolean
        Dim bolUserField As Boolean
        Dim oEsuiteContact As Object
        Dim oProcess As Object
        Dim iTrimSize As Integer
        Dim Process_Folder As Microsoft.Office.Interop.Outlook.Items
        Dim Process_Folder_Count As Integer

        '2.0.1
        bolStepTrigger = chkStepAction.Checked
        strSelectedField = txtFieldSelectedMain.Text
        ' Text that is not numeric leaves iTrimSize at 0 for Trim_Outlook_Field. Numeric text is
        ' rounded by CInt, so "3.6" becomes 4.
        If IsNumeric(txtTrimSize.Text) Then
            iTrimSize = CInt(txtTrimSize.Text)
        End If
        ' Only the exact flag "Y" sends fields down the user-property path. Any other value treats
        ' the field as a built-in contact field.
        If strUserPropertyFlag = "Y" Then
            bolUserField = True
        Else
            bolUserField = False
        End If

        ' The choice is made from the field name typed in the text box, not from strFieldName. The
        ' late-bound wrapper created for these four fields is used only to read FullName for the
        ' step prompt. The actions below always receive the raw contact.
        Select Case strSelectedField
            Case "Email1Address"
                bolSpecialProcess = True
            Case "Email2Address"
                bolSpecialProcess = True
            Case "Email3Address"
                bolSpecialProcess = True
            Case "Body"
                bolSpecialProcess = True
            Case Else
                bolSpecialProcess = False
        End Select
        If bolSpecialProcess Then
            oProcess = CreateObject("eSuite341.eSuite34ContactItem")
        End If

        iTotalCounter = 0

        Process_Folder = gOutlookFolder.Items
        Process_Folder_Count = Process_Folder.Count

        ' Only types 0, 2 and 3 set a status message and have an action. Any other value walks the
        ' folder and prompts without changing contacts.
        Select Case iProcessType
            Case 0  'Clear Field
                StatusBar1.Panels(0).Text = "Clearing Field " & txtFieldSelectedMain.Text & " for ALL Contacts (" & Process_Folder_Count & ")'"
            Case 2  'Delete User Field
                StatusBar1.Panels(0).Text = "Deleting User Field " & txtFieldSelectedMain.Text & " for ALL Contacts (" & Process_Folder_Count & ")'"
            Case 3  'Trim Field
                StatusBar1.Panels(0).Text = "Trimming Field " & txtFieldSelectedMain.Text & " for ALL Contacts (" & Process_Folder_Count & ")'"
        End Select


        For Each oContact In Process_Folder
            ' The licence is checked before each item, so a failure stops the pass partway
            ' through. Contacts already changed stay changed, and the list cleanup after the loop
            ' is skipped.
            If bolValidLicense = False Then Exit Sub

            iTotalCounter = iTotalCounter + 1

            ' The counter has already advanced, so progress counts non-contact items as well. Only
            ' true contacts are changed or prompted for.
            If oContact.Class = OlObjectClass.olContact Then
                If bolSpecialProcess Then
                    If oProcess Is Nothing Then
                        oProcess = CreateObject("eSuite341.eSuite34ContactItem")
                    End If
                    ' The current contact is attached to the single reused wrapper. Its FullName
                    ' is then read through the wrapper for the prompt.
                    oProcess.Item = oContact
                    oEsuiteContact = oProcess
                Else
                    oEsuiteContact = oContact
                End If

                Select Case iProcessType
                    Case 0 'This process clears outlook fields
                        Clear_Outlook_Field(oContact, strFieldName, bolUserField)
                    Case 2 'This process deletes outlook user_defined fields
                        Delete_User_Defined_Field(oContact, strFieldName)
                    Case 3 'This process trims outlook fields
                        Trim_Outlook_Field(oContact, strFieldName, bolUserField, iTrimSize)
                End Select

                ' The prompt appears after every contact when stepping or on a temporary licence.
                ' Answering No leaves the sub at once, so later contacts and the list cleanup are
                ' skipped.
                If bolStepTrigger = True Or bolTemporary_License Then
                    iAnswer = MsgBox("The contact: " & oEsuiteContact.FullName & " was processed." & vbCrLf & "This message is only displayed if you are evaluating the product or you are step processing." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo)
                    If iAnswer = vbNo Then Exit Sub
                End If


            End If 'already checks for contact items

            'Update the Progress Bar and the Status Bar
            If iTotalCounter Mod 5 = 0 Then
                ' The display refreshes on every fifth item, and DoEvents keeps the form
                ' responsive. For 12 items it shows 5 / 12 and 10 / 12, but never 12 / 12.
                StatusBar1.Panels(1).Text = iTotalCounter & " / " & Process_Folder_Count
                System.Windows.Forms.Application.DoEvents()
            End If

            ' This runs once per folder item, contact or not, after that item has been handled.
            If bolTemporary_License Then
                Call Decrease_And_Check_Eval_Counter()
            End If
        Next

        ' This is reached only when the loop finished without an early exit. Matching ignores
        ' case, and only the first match in each list is removed. Exit For stops the enumeration
        ' right after the collection changes.
        If iProcessType = 2 Then 'Remove a user field from the List of User Defined Fields
            Dim oTempListView As ListViewItem
            For Each oTempListView In ListUserDefinedFields.Items
                If UCase(strFieldName) = UCase(oTempListView.Text) Then
                    'Delete this User Defined Field
                    oTempListView.Remove()
                    Exit For
                End If
            Next

            For Each oTempListView In ListViewDestinationField.Items
                If UCase(strFieldName) = UCase(oTempListView.Text) Then
                    'Delete this Destination Field
                    oTempListView.Remove()
                    Exit For
                End If
            Next

        End If

Process_Fields_Exit:
        Exit Sub
' Any runtime error that reaches this handler ends the whole pass with a message, and the
' remaining items are left untouched.
Process_Fields_Error:
        MsgBox("Error on Process_Fields. Error: " & Err.Description)
        Resume Process_Fields_Exit
    End Sub
    ''' <summary>
    ''' Errors are handled inside this sub, so a failure on one contact shows a message and
    ''' Process_Fields goes on to the next contact.
    ''' </summary>
    Private Sub Clear_Outlook_Field(ByRef ContactItem As Object, ByVal strFieldNameToClear As String, ByVal bolUserProperty As Boolean)
        'This process clears outlook fields
        On Error GoTo Clear_Outlook_Field_Error

        'UserProperties, such as those defined at ES: 60 a and 60 b
        If bolUserProperty Then
            Dim oUsrResponse As Microsoft.Office.Interop.Outlook.UserProperty
            Dim UserProperties As Microsoft.Office.Interop.Outlook.UserProperties
            ' The contact is late-bound as Object, so UserProperties is resolved at run time.
            UserProperties = ContactItem.UserProperties
            If UserProperties Is Nothing Then
                Exit Sub
            Else
                ' Contacts that lack the named property are skipped without being saved.
                oUsrResponse = UserProperties.Find(strFieldNameToClear)
                If oUsrResponse Is Nothing Then
                    Exit Sub
                Else
                    ' Each property type gets a blank of its own kind: an empty string for
                    ' text-like types, 0 for currency, number and percent, and dNoneDate for
                    ' dates. Types not listed keep their value.
                    Select Case oUsrResponse.Type  '2.0.1 was Find.Type
                        Case Microsoft.Office.Interop.Outlook.OlUserPropertyType.olCombination
                            oUsrResponse.Value = ""
                        Case Microsoft.Office.Interop.Outlook.OlUserPropertyType.olCurrency
                            oUsrResponse.Value = 0
                        Case Microsoft.Office.Interop.Outlook.OlUserPropertyType.olDateTime
                            oUsrResponse.Value = dNoneDate
                        Case Microsoft.Office.Interop.Outlook.OlUserPropertyType.olDuration
                            oUsrResponse.Value = ""
                        Case Microsoft.Office.Interop.Outlook.OlUserPropertyType.olFormula
                            oUsrResponse.Value = ""
                        Case Microsoft.Office.Interop.Outlook.OlUserPropertyType.olKeywords
                            oUsrResponse.Value = ""
                        Case Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber
                            oUsrResponse.Value = 0
                        Case Microsoft.Office.Interop.Outlook.OlUserPropertyType.olPercent
                            oUsrResponse.Value = 0
                        Case Microsoft.Office.Interop.Outlook.OlUserPropertyType.olText
                            oUsrResponse.Value = ""
                    End Select
                End If

                ' The save runs once the property is found, whether or not its type matched a case
                ' above.
                ContactItem.Save()
            End If
        Else 'Not an OutlookVW Field
            ' Built-in fields are cleared by passing an empty string to Set_Outlook_Field.
            Call Set_Outlook_Field(strFieldNameToClear, "", ContactItem)
        End If

Clear_Outlook_Field_Exit:
        Exit Sub
Clear_Outlook_Field_Error:
        MsgBox("Error on Clear Outlook Field. Error: " & Err.Description)
        Resume Clear_Outlook_Field_Exit
    End Sub

    ''' <summary>
    ''' The selected item's text is copied into txtDestinationField and the item is remembered. An
    ''' event that leaves no selection changes neither.
    ''' </summary>
    Private Sub ListViewDestinationField_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewDestinationField.SelectedIndexChanged
        If ListViewDestinationField.SelectedItems.Count > 0 Then
            txtDestinationField.Text = ListViewDestinationField.SelectedItems(0).Text
            Current_Destination_Field = ListViewDestinationField.SelectedItems(0)
        End If
    End Sub
End Class
