Imports System.IO
Imports System.Environment
Imports Microsoft.Win32.RegistryKey
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports System.Drawing.Printing
Imports System.Security.Permissions

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites the FileAs field of every item in the current folder from its company, first,
    ''' middle and last names, in the layout named by ComboFileContactAs.Text. Nothing is written
    ''' unless the licence flag is set and the user answers Yes. Any runtime error jumps to
    ''' ErrorRoutine, which reports it and resumes at ExitRoutine, so the items after the failing
    ''' one are left untouched.
    ''' </summary>
    Private Sub ChangeFileAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFileAs.Click
        'use fields company, first, middle, last and remainder
        On Error GoTo ErrorRoutine
        Dim strFileAs As String
        Dim MyResponse As MsgBoxResult
        Dim ItemCounter As Integer


        ' bolValidLicense is only read here; when False the routine stops before any prompt or
        ' change.
        If bolValidLicense = False Then
            MsgBox("Your evaluation has expired.")
            Exit Sub
        End If

        ' Only Yes goes on; No and Cancel both leave every contact as it is.
        MyResponse = MsgBox("Do you want to change the File As field for all the contacts?", MsgBoxStyle.YesNoCancel)

        If MyResponse = MsgBoxResult.No Or MyResponse = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Dim bolStepAction As Boolean 'object created to hold whether to step process or not
        Dim strResultCodeTest As String
        Dim intMessageCloseOption As Integer

        bolStepAction = chkStepAction.Checked

        'Re-establish value for folder items.
        gOutlookItemsInFolder = gOutlookFolder.Items

        ' The total is used only for the "n of total" status text.
        Dim iTotalContacts As Integer = gOutlookFolder.Items.Count
        ItemCounter = 0

        StatusBar1.Panels(0).Text = "Changing File As for all contacts."

        Dim objTempContactItem As Object


        Dim strTempCompany As String ' Dim the temp variable to hold the company name for the contact
        Dim strTempFullName As String ' temp holder for full name
        Dim strTempLastName As String ' temp holder for last name
        Dim strTempFirstName As String ' temp holder for the first name
        Dim strTempRemainder As String


        ' Items are late-bound Objects, so each field read and write below is resolved at run
        ' time, and a member an item lacks raises an error into ErrorRoutine.
        For Each objTempContactItem In gOutlookItemsInFolder

            ItemCounter = ItemCounter + 1


            strTempCompany = Get_Outlook_Standard_Field("CompanyName", objTempContactItem) 'Get the Company name field 
            strTempFirstName = Get_Outlook_Standard_Field("FirstName", objTempContactItem)
            strTempLastName = Get_Outlook_Standard_Field("LastName", objTempContactItem)
            ' Parts are joined with single spaces before trimming, so an empty middle name leaves
            ' a double space inside: First "John", Middle "", Last "Smith" gives "John  Smith".
            ' Trim only removes the outer spaces.
            strTempFullName = Get_Outlook_Standard_Field("FirstName", objTempContactItem) & " " & Get_Outlook_Standard_Field("MiddleName", objTempContactItem) & " " & Get_Outlook_Standard_Field("LastName", objTempContactItem)
            strTempFullName = Trim(strTempFullName)
            ' Get_Remainder drops the last word of the full name, so "John Paul Smith" yields
            ' "John Paul". A full name that is the last name alone leaves no remainder.
            If strTempFullName = strTempLastName Then strTempRemainder = "" Else strTempRemainder = Get_Remainder(strTempFullName)

            Select Case ComboFileContactAs.Text
                Case "Company"
                    'Set the contact as filed by the company name
                    strFileAs = strTempCompany.ToString

                ' With a company the layout is "(Company) Last, First": company "Acme", last
                ' "Smith", first "Jo" gives "(Acme) Smith, Jo". Without a company it falls back to
                ' "Last, First", the last name alone, or the first name alone.
                Case "(Company) Last, First"
                    strResultCodeTest = "4023c-2"
                    If Len(strTempCompany) = 0 Then
                        strResultCodeTest = "4023c-4"
                        'no company name
                        If Len(strTempLastName) <> 0 And Len(strTempFirstName) <> 0 Then
                            strResultCodeTest = "4023c-5"
                            strFileAs = strTempLastName.ToString & ", " & strTempFirstName.ToString
                        ElseIf Len(strTempLastName) <> 0 Then
                            strResultCodeTest = "4023c-6"
                            strFileAs = strTempLastName.ToString
                        Else
                            strResultCodeTest = "4023c-7"
                            'Only the first name here
                            strFileAs = strTempFirstName.ToString
                        End If

                    ElseIf Len(strTempLastName) <> 0 And Len(strTempFirstName) <> 0 Then
                        strFileAs = "(" & strTempCompany.ToString & ") " & strTempLastName.ToString & ", " & strTempFirstName.ToString
                    ElseIf Len(strTempLastName) <> 0 Then
                        strFileAs = "(" & strTempCompany.ToString & ") " & strTempLastName.ToString
                    Else
                        ' With an empty last name the first name follows the bracket; if the first
                        ' name is empty too, the result is "(Acme) " with a trailing space.
                        strFileAs = "(" & strTempCompany.ToString & ") " & strTempFirstName.ToString
                    End If


                ' A comma is used only when both names are present: "Smith" and "Jo" give "Smith,
                ' Jo". If only one is set it stands alone, and if both are empty the result is
                ' empty.
                Case "Last, First"
                    If Len(strTempFirstName) = 0 Then
                        strFileAs = strTempLastName.ToString 'set the file as field to just the last name, no comma
                    ElseIf Len(strTempLastName) = 0 Then
                        strFileAs = strTempFirstName.ToString 'set the file as field to just the first name, no comma
                    Else
                        strFileAs = strTempLastName.ToString & ", " & strTempFirstName.ToString
                    End If


                ' Same fallbacks as "(Company) Last, First", but the bracketed company moves to
                ' the end: "Smith, Jo (Acme)".
                Case "Last, First (Company)"

                    strResultCodeTest = "4023c-2"
                    If Len(strTempCompany) = 0 Then
                        strResultCodeTest = "4023c-4"
                        'no company name
                        If Len(strTempLastName) <> 0 And Len(strTempFirstName) <> 0 Then
                            strResultCodeTest = "4023c-5"
                            strFileAs = strTempLastName.ToString & ", " & strTempFirstName.ToString
                        ElseIf Len(strTempLastName) <> 0 Then
                            strResultCodeTest = "4023c-6"
                            strFileAs = strTempLastName.ToString
                        Else
                            strResultCodeTest = "4023c-7"
                            'Only the first name here
                            strFileAs = strTempFirstName.ToString
                        End If

                    ElseIf Len(strTempLastName) <> 0 And Len(strTempFirstName) <> 0 Then
                        strFileAs = strTempLastName.ToString & ", " & strTempFirstName.ToString & " (" & strTempCompany.ToString & ")"
                    ElseIf Len(strTempLastName.ToString) <> 0 Then
                        strFileAs = strTempLastName.ToString & " (" & strTempCompany.ToString & ")"
                    Else
                        strFileAs = strTempFirstName.ToString & " (" & strTempCompany.ToString & ")"
                    End If


                ' The company is joined with " - ": "Smith, Jo - Acme". Unlike the bracket
                ' layouts, a contact with only a company gets the company alone.
                Case "Last, First - Company"
                    strResultCodeTest = "40232c"
                    If Len(strTempCompany) = 0 Then
                        'no company name
                        If Len(strTempLastName) <> 0 And Len(strTempFirstName) <> 0 Then
                            strFileAs = strTempLastName.ToString & ", " & strTempFirstName.ToString
                        ElseIf Len(strTempLastName) <> 0 Then
                            strFileAs = strTempLastName.ToString 'set the file as field to just the last name, no comma
                        Else
                            'Only the first name here
                            strFileAs = strTempFirstName.ToString
                        End If

                    ElseIf Len(strTempLastName) <> 0 And Len(strTempFirstName) <> 0 Then
                        strFileAs = strTempLastName.ToString & ", " & strTempFirstName.ToString & " - " & strTempCompany.ToString
                    ElseIf Len(strTempLastName) <> 0 Then
                        strFileAs = strTempLastName.ToString & " - " & strTempCompany.ToString
                    ElseIf Len(strTempFirstName) <> 0 Then
                        strFileAs = strTempFirstName.ToString & " - " & strTempCompany.ToString
                    Else
                        strFileAs = strTempCompany.ToString
                    End If


                ' Like the dash layout but joined by a single space: "Smith, Jo Acme". The company
                ' stands alone when both names are empty.
                Case "Last, First Company"
                    strResultCodeTest = "40232c2"
                    If Len(strTempCompany) = 0 Then
                        'no company name
                        If Len(strTempFirstName) <> 0 And Len(strTempLastName) <> 0 Then
                            strFileAs = strTempLastName.ToString & ", " & strTempFirstName.ToString
                        ElseIf Len(strTempLastName) <> 0 Then
                            strFileAs = strTempLastName.ToString 'set the file as field to just the last name, no comma
                        Else
                            'Only the first name here
                            strFileAs = strTempFirstName.ToString
                        End If

                    ElseIf Len(strTempLastName) <> 0 And Len(strTempFirstName) <> 0 Then
                        strFileAs = strTempLastName.ToString & ", " & strTempFirstName.ToString & " " & strTempCompany.ToString
                    ElseIf Len(strTempLastName) <> 0 Then
                        strFileAs = strTempLastName.ToString & " " & strTempCompany.ToString
                    ElseIf Len(strTempFirstName) <> 0 Then
                        strFileAs = strTempFirstName.ToString & " " & strTempCompany.ToString
                    Else
                        strFileAs = strTempCompany.ToString
                    End If


                ' Remainder layouts put LastName first, then the rest of the full name. First
                ' "John", Middle "Paul", Last "Smith", company "Acme" gives "Smith, John Paul
                ' (Acme)".
                Case "Last, Remainder (Company)"
                    strResultCodeTest = "40232c1"
                    If Len(strTempCompany) = 0 Then
                        'no company name
                        If Len(strTempLastName) <> 0 And Len(strTempRemainder) <> 0 Then
                            strFileAs = strTempLastName.ToString & ", " & strTempRemainder.ToString
                        ElseIf Len(strTempLastName) <> 0 Then
                            strFileAs = strTempLastName.ToString

                        Else
                            strFileAs = strTempRemainder.ToString
                        End If
                    ElseIf Len(strTempLastName) <> 0 And Len(strTempRemainder) <> 0 Then
                        strFileAs = strTempLastName.ToString & ", " & strTempRemainder.ToString & " (" & strTempCompany.ToString & ")"
                    ElseIf Len(strTempLastName) <> 0 Then
                        strFileAs = strTempLastName.ToString & " (" & strTempCompany.ToString & ")"
                    ElseIf Len(strTempRemainder) <> 0 Then
                        strFileAs = strTempRemainder.ToString & " (" & strTempCompany.ToString & ")"
                    Else
                        strFileAs = strTempCompany.ToString
                    End If

                ' Dash variant of the Remainder layout: "Smith, John Paul - Acme". With no name
                ' parts at all the company stands alone.
                Case "Last, Remainder - Company"
                    strResultCodeTest = "40232c"
                    If Len(strTempCompany) = 0 Then
                        'no company name
                        If Len(strTempLastName) <> 0 And Len(strTempRemainder) <> 0 Then
                            strFileAs = strTempLastName.ToString & ", " & strTempRemainder.ToString
                        ElseIf Len(strTempLastName) <> 0 Then
                            strFileAs = strTempLastName.ToString

                        Else
                            strFileAs = strTempRemainder.ToString
                        End If
                    ElseIf Len(strTempLastName) <> 0 And Len(strTempRemainder) <> 0 Then
                        strFileAs = strTempLastName.ToString & ", " & strTempRemainder.ToString & " - " & strTempCompany.ToString
                    ElseIf Len(strTempLastName) <> 0 Then
                        strFileAs = strTempLastName.ToString & " - " & strTempCompany.ToString
                    ElseIf Len(strTempRemainder) <> 0 Then
                        strFileAs = strTempRemainder.ToString & " - " & strTempCompany.ToString
                    Else
                        strFileAs = strTempCompany.ToString
                    End If

                ' Space-joined Remainder variant: "Smith, John Paul Acme".
                Case "Last, Remainder Company"
                    strResultCodeTest = "40232c5"
                    If Len(strTempCompany) = 0 Then
                        'no company name
                        If Len(strTempLastName) <> 0 And Len(strTempRemainder) <> 0 Then
                            strFileAs = strTempLastName.ToString & ", " & strTempRemainder.ToString
                        ElseIf Len(strTempLastName) <> 0 Then
                            strFileAs = strTempLastName.ToString

                        Else
                            strFileAs = strTempRemainder.ToString
                        End If
                    ElseIf Len(strTempLastName) <> 0 And Len(strTempRemainder) <> 0 Then
                        strFileAs = strTempLastName.ToString & ", " & strTempRemainder.ToString & " " & strTempCompany.ToString
                    ElseIf Len(strTempLastName) <> 0 Then
                        strFileAs = strTempLastName.ToString & " " & strTempCompany.ToString
                    ElseIf Len(strTempRemainder) <> 0 Then
                        strFileAs = strTempRemainder.ToString & " " & strTempCompany.ToString
                    Else
                        strFileAs = strTempCompany.ToString
                    End If
            End Select

            ' With the box ticked, an empty result leaves the existing FileAs as it is; unticked,
            ' the empty string is written through Set_Outlook_Field.
            If chkIgnoreEmptyFileAs.Checked Then
                If Len(strFileAs) <> 0 Then
                    Call Set_Outlook_Field("FileAs", strFileAs, objTempContactItem)
                End If

            Else

                Call Set_Outlook_Field("FileAs", strFileAs, objTempContactItem)
            End If

            'stop if evaluating or if step action is confirmed
            If bolStepAction = True Or bolTemporary_License = True Then

                Call Decrease_And_Check_Eval_Counter()

                ' FullName is read late-bound, so an item without it raises an error here, after
                ' its FileAs has already been set.
                intMessageCloseOption = MsgBox("The contact: " & objTempContactItem.FullName & " was processed." & Chr(13) & Chr(10) & "This message is only displayed if you are evaluating the product or you are step processing." & Chr(13) & Chr(10) & "Do you want to continue?", MsgBoxStyle.YesNo)

                ' No skips the remaining items; the one just named has already been changed.
                If intMessageCloseOption = MsgBoxResult.No Then
                    GoTo ExitRoutine
                End If

            End If

            ' Updated after the write, so "3 of 10" means three items have been processed.
            StatusBar1.Panels(1).Text = "Modifying FileAs for " & ItemCounter & " of " & iTotalContacts
        Next

' Reached on normal completion, on a No answer, and after an error, so the finished message always
' shows.
ExitRoutine:
        MsgBox("FileAs Modification is Finished.")

        StatusBar1.Panels(0).Text = ""
        StatusBar1.Panels(1).Text = ""

        Exit Sub

' Resume, rather than Exit Sub, clears the error state and still runs the status-bar clearing
' below.
ErrorRoutine:
        MsgBox("Error on ChangeFileAs. Error: " & Err.Description)
        Resume ExitRoutine
    End Sub

    ''' <summary>
    ''' Returns the text before the first space of the trimmed name, or the whole trimmed name when
    ''' it has no space: "Mary Ann Lee" gives "Mary", and "Cher" gives "Cher". InStr is 1-based, so
    ''' Left takes FirstSpace - 1 characters. Empty input also ends as "" through the Else branch.
    ''' </summary>
    Function Get_Firstname(ByVal strName As String) As String
        'Passes the full name of the contact and then returns the first name.
        Dim FirstSpace As Long 'holder for the first space location
        Dim mystring As String 'holdver for string

        mystring = Trim(strName)

        If Len(mystring) = 0 Then
            Get_Firstname = ""
        End If
        'Find the first space - if < 0 then then there is no middle name or last name

        FirstSpace = InStr(1, mystring, " ")

        If FirstSpace > 0 Then
            Get_Firstname = Microsoft.VisualBasic.Left(mystring, FirstSpace - 1)
        Else
            Get_Firstname = mystring
        End If
    End Function

    ''' <summary>
    ''' Walks back from the last character to the last space and returns the trimmed text before it,
    ''' which is every word but the last. "John  Smith" stops at position 6, the second space; Left
    ''' gives "John  " and Trim gives "John". With no space the loop ends at 0 and the whole trimmed
    ''' name comes back, so "Smith" gives "Smith". Empty input skips the loop and returns "".
    ''' </summary>
    Function Get_Remainder(ByVal strName As String) As String
        'Passes the full name of the contact and then returns everything before the last name.
        Dim LastSpace As Long 'holder for the last space location
        Dim mystring As String 'holdver for string

        mystring = Trim(strName)

        If Len(mystring) = 0 Then
            Get_Remainder = ""
        End If
        'Search backwards for the last space - if none then there is no last name

        LastSpace = Len(mystring)

        ' Mid is 1-based, so reaching 0 means no space was found.
        Do While LastSpace > 0
            If Mid(mystring, LastSpace, 1) = " " Then
                Exit Do
            End If
            LastSpace = LastSpace - 1
        Loop

        If LastSpace > 0 Then
            Get_Remainder = Trim(Microsoft.VisualBasic.Left(mystring, LastSpace))
        Else
            Get_Remainder = mystring
        End If
    End Function

    Private Sub chkIgnoreEmptyFileAs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIgnoreEmptyFileAs.CheckedChanged

    End Sub

    ''' <summary>
    ''' Trims the selected field for every item in the folder by passing the field name, the
    ''' user-property flag text and 3 to Process_Fields. The licence check, a non-empty field
    ''' selection and a Yes answer must all pass first.
    ''' </summary>
    Private Sub TrimNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrimNow.Click
        'Routine added due to user request to trim a field of all its data. 

        Dim intMessageReturnValue As Integer

        If bolValidLicense = False Then
            MsgBox("Your evaluation license has expired.")
            Exit Sub
        End If

        If txtFieldSelectedMain.Text.Length = 0 Then
            MsgBox("Please select a field to trim.")
            Exit Sub
        End If

        intMessageReturnValue = MsgBox("All the contents in the field " & txtFieldSelectedMain.Text & " will be trimmed for ALL items in the folder " & txtFolderName.Text & Chr(13) & Chr(10) & "THIS ACTION IS IRREVERSIBLE ONCE STARTED!" & Chr(13) & Chr(10) & "Do you want to continue?", MsgBoxStyle.YesNo)

        ' A YesNo box returns only Yes or No, so testing for No alone covers the cancel path.
        If intMessageReturnValue = MsgBoxResult.No Then
            Exit Sub
        End If

        Call Process_Fields(txtFieldSelectedMain.Text, txtUserPropertyFlag.Text, 3)

        MsgBox("Field: " & txtFieldSelectedMain.Text & " Trimmed.")

        ' The status panels are cleared after Process_Fields returns, whatever it left on them.
        StatusBar1.Panels(0).Text = ""
        StatusBar1.Panels(1).Text = ""

    End Sub

    ''' <summary>
    ''' Cuts one field of one item down to iMaxTrimCharacters characters. For a user-defined field
    ''' it looks the property up by name and does nothing when the property is absent, empty or
    ''' already short enough; otherwise it keeps the leftmost characters and saves the item. A
    ''' standard field is always read and written back through Get_Outlook_Standard_Field and
    ''' Set_Outlook_Field, whether or not it got shorter.
    ''' </summary>
    Private Sub Trim_Outlook_Field(ByRef MyContact As Object, ByVal strFieldName As String, ByVal bolUserProperty As Boolean, ByVal iMaxTrimCharacters As Integer)

        'Passes the contact, Standard Outlook/MAPI field name, and the type of field
        'True = user defined field
        'False = Standard MAPI field
        'the maxmimum number of characters to keep

        On Error GoTo ErrorRoutine
        Dim MyUserProperties As Outlook.UserProperties
        Dim CurrentlySelectedField As Outlook.UserProperty


        If bolUserProperty = True Then

            MyUserProperties = MyContact.UserProperties

            'Now iterate through the list of global user defined fields
            CurrentlySelectedField = MyUserProperties.Find(strFieldName)

            'Now see if it found that field
            If CurrentlySelectedField Is Nothing = True Then
                'it did not find the property, return nothing
                Exit Sub
            End If

            If CurrentlySelectedField.Value Is Nothing = True Then
                Exit Sub
            End If

            ' Example: "Springfield" with a limit of 5 becomes "Sprin"; a 5-character value is
            ' equal, not greater, so nothing is changed or saved.
            If Len(CurrentlySelectedField.Value) > iMaxTrimCharacters = True Then
                'Value is greater than selection.
                CurrentlySelectedField.Value = Microsoft.VisualBasic.Left(CurrentlySelectedField.Value, iMaxTrimCharacters)
                ' Save is called only on this branch, so items whose user field was already short
                ' are not saved here.
                MyContact.Save()
            Else
                'value is less than the length of the field
            End If
        Else


            ' Left returns the whole string when it is shorter than the limit, and a limit of 0
            ' gives an empty string; a negative limit raises an error into ErrorRoutine.
            Call Set_Outlook_Field(strFieldName, Microsoft.VisualBasic.Left(Get_Outlook_Standard_Field(strFieldName, MyContact), iMaxTrimCharacters), MyContact)

        End If

        Exit Sub

ErrorRoutine:
        MsgBox("Error on Trim_Outlook_Field. Error: " & Err.Description)
        ' ExitRoutine sits at the very end of the Sub, so resuming there just returns.
        Resume ExitRoutine
ExitRoutine:
    End Sub

    ''' <summary>
    ''' Shows the contact view form held in frmContactViewScreen. If Show raises an error, for
    ''' example because that form was never created or has been closed and disposed, a new
    ''' frmViewContacts replaces it and is shown.
    ''' </summary>
    Private Sub ViewContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewContacts.Click
        'Routine to view contacts

        Err.Clear()
        ' Resume Next lets Err.Number be tested after Show instead of leaving the Sub.
        On Error Resume Next
        frmContactViewScreen.Show()

        If Err.Number <> 0 Then
            Err.Clear()

            frmContactViewScreen = New frmViewContacts()

            frmContactViewScreen.Show()
        End If

        ' Focus runs in either case, still under Resume Next.
        frmContactViewScreen.Focus()

    End Sub

    ''' <summary>
    ''' Saves the selected field name and the user-property flag text through Set_Registry_Data as
    ''' the form closes.
    ''' </summary>
    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Call Set_Registry_Data(20, txtFieldSelectedMain.Text)
        Call Set_Registry_Data(21, txtUserPropertyFlag.Text)
    End Sub

    ''' <summary>
    ''' The test is exact and case-sensitive: "y", "N" or empty text all disable chkAddUserProperty.
    ''' </summary>
    Private Sub txtUserPropertyFlag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserPropertyFlag.TextChanged
        'determine if they can add user properties
        ' If the value is false, then they cannot add user properties.

        If txtUserPropertyFlag.Text = "Y" Then
            chkAddUserProperty.Enabled = True
        Else
            chkAddUserProperty.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the three field lists. Resume Next covers the whole routine, so closing a contact
    ''' view that is not open, or a failure in either listing call, goes unreported.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        On Error Resume Next
        'Routine to test the viewing of the contacts window
        frmContactViewScreen.Close()
        Err.Clear()
        Me.StatusBar1.Panels(0).Text = "Listing Standard Fields."
        ' Clearing all three lists first keeps entries from an earlier listing from being doubled.
        Me.ListViewDestinationField.Items.Clear()
        Me.ListStandardFields.Items.Clear()
        Me.ListUserDefinedFields.Items.Clear()
        Me.StatusBar1.Panels(0).Text = "Listing User Defined Fields."

        ' Standard fields are listed before the user-defined ones.
        Call ListStandardOutlookFields()
        Call Analyze_And_List_User_Defined_Fields(10)


        ' The status text is cleared once both listings have returned.
        Me.StatusBar1.Panels(0).Text = ""


    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ' A new validation window is created on every click, so several can be open at once.
        Dim frmEmailValidationScreen As New frmEmailValidation
        frmEmailValidationScreen.Show()
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        ' Process.Start with a web address hands it to the shell, which opens it in the default
        ' browser.
        System.Diagnostics.Process.Start("http://www.software-vendor.example/help/index.html")
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        ' Each click opens a fresh About form rather than reusing one.
        Dim frmAbout As New frmAbout
        frmAbout.Show()

    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        ' The compiled help file is looked for in Home_Directory and opened with this form as its
        ' parent.
        Help.ShowHelp(Me, Home_Directory & "\data-fields-mgr-4-outlook.chm")
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' Opens the manual address with whatever the shell associates with it.
        System.Diagnostics.Process.Start("http://www.software-vendor.example/help/manual.pdf")
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        ' Same shell hand-off as the other web menu items.
        System.Diagnostics.Process.Start("http://www.software-vendor.example/learn.htm")

    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        'Product Update menu item
        System.Diagnostics.Process.Start("http://www.software-vendor.example/product-updates.htm")
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        'Home Page menu item
        System.Diagnostics.Process.Start("http://www.software-vendor.example/")
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        'Customer support 
        System.Diagnostics.Process.Start("http://www.software-vendor.example/support.htm")
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        'Customer product request
        System.Diagnostics.Process.Start("http://www.software-vendor.example/product-suggest.htm")
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        'Purchase the product over the Internet.
        System.Diagnostics.Process.Start("http://software-vendor.example/purchase.htm")
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' The heading is assigned on every click, just ahead of Manual_Enter_License.
        Our_License_Manager.varSoftwareHeading = "Data Fields Manager for Outlook."
        Our_License_Manager.Manual_Enter_License()
    End Sub

End Class
