Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns whether or not field is empty.  Since some fields may have no default value, tests for less than or equal to zero length.
    ''' </summary>
    Public Function Is_Standard_Field_Empty(ByRef OutlookContactItem As Object, ByVal strOutlookField As String) As Boolean

        ' Any run-time error from here on jumps to errH, which returns False. Such errors include
        ' a member the passed object does not have, a COM failure while reading a property, or
        ' Nothing passed as the contact. A caller therefore cannot tell a failed read from a field
        ' that holds data, and a False result never proves the field has content.
        On Error GoTo errH

        ' strOutlookField selects exactly one property of the late-bound contact to read, and only
        ' the first Case whose label equals the name runs. Matching follows the project's Option
        ' Compare setting. Under the default binary comparison, "firstname" would not equal
        ' "FirstName" and would fall through to Case Else with its warning box.
        Select Case strOutlookField
            ' Every branch has the same shape: a length above zero sets the result to False,
            ' meaning the field holds something, and a length of zero sets it to True. For
            ' example, Account = "ABC" gives Len 3 and returns False, while Account = "" gives 0
            ' and returns True.
            Case "Account"
                ' The parameter is typed Object, so each property is resolved by name at run time.
                ' A member the passed object lacks is not caught when compiling; it fails only
                ' when its branch runs and lands in errH, returning False.
                If Len(OutlookContactItem.Account) > 0 Then
                    ' Assigning to the function name only records the value to be returned; it
                    ' does not leave the function. Control continues past End Select to exitH,
                    ' where Exit Function hands this value back.
                    Is_Standard_Field_Empty = False
                Else
                    ' Len never returns a negative number, so this Else runs exactly when the
                    ' length is zero. Len also returns 0 for Nothing, so a property that comes
                    ' back unset counts as empty, just like an empty string.
                    Is_Standard_Field_Empty = True
                End If
            ' Len measures only text. The dates are empty when they hold dNoneDate, Gender when it
            ' is 0 (unspecified) and Journal when it is False.
            Case "Anniversary"
                If OutlookContactItem.Anniversary <> dNoneDate Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "AssistantName"
                If Len(OutlookContactItem.AssistantName) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' Phone numbers are measured exactly as stored, with no trimming or digit check. "+1
            ' 555" gives Len 6 and returns False, and so would a value holding only punctuation.
            Case "AssistantTelephoneNumber"
                If Len(OutlookContactItem.AssistantTelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "BillingInformation"
                If Len(OutlookContactItem.BillingInformation) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Birthday"
                If OutlookContactItem.Birthday <> dNoneDate Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' Len counts every character, including spaces and line breaks. A body holding just
            ' one carriage-return and line-feed pair gives Len 2 and returns False. A single space
            ' gives Len 1 and likewise counts as not empty, so whitespace-only content is never
            ' reported as empty.
            Case "Body"
                If Len(OutlookContactItem.Body) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Business2TelephoneNumber"
                If Len(OutlookContactItem.Business2TelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' The composite address and each of its parts have separate cases, and each reads only
            ' its own property. Checking "BusinessAddress" never consults BusinessAddressCity or
            ' the other parts, so callers wanting every part tested must ask for each name.
            Case "BusinessAddress"
                If Len(OutlookContactItem.BusinessAddress) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "BusinessAddressCity"
                If Len(OutlookContactItem.BusinessAddressCity) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "BusinessAddressCountry"
                If Len(OutlookContactItem.BusinessAddressCountry) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "BusinessAddressPostalCode"
                If Len(OutlookContactItem.BusinessAddressPostalCode) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "BusinessAddressPostOfficeBox"
                If Len(OutlookContactItem.BusinessAddressPostOfficeBox) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "BusinessAddressState"
                If Len(OutlookContactItem.BusinessAddressState) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "BusinessAddressStreet"
                If Len(OutlookContactItem.BusinessAddressStreet) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "BusinessFaxNumber"
                If Len(OutlookContactItem.BusinessFaxNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "BusinessHomePage"
                If Len(OutlookContactItem.BusinessHomePage) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "BusinessTelephoneNumber"
                If Len(OutlookContactItem.BusinessTelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "CallbackTelephoneNumber"
                If Len(OutlookContactItem.CallbackTelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "CarTelephoneNumber"
                If Len(OutlookContactItem.CarTelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' The whole property value is measured as one string. Any non-blank content, whether
            ' one entry or several, gives a length above zero and a result of False.
            Case "Categories"
                If Len(OutlookContactItem.Categories) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Children"
                If Len(OutlookContactItem.Children) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Companies"
                If Len(OutlookContactItem.Companies) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "CompanyMainTelephoneNumber"
                If Len(OutlookContactItem.CompanyMainTelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "CompanyName"
                If Len(OutlookContactItem.CompanyName) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "ComputerNetworkName"
                If Len(OutlookContactItem.ComputerNetworkName) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "CustomerID"
                If Len(OutlookContactItem.CustomerID) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Department"
                If Len(OutlookContactItem.Department) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' Each of the three address slots has its own case and is tested alone. "a@b" gives
            ' Len 3 and returns False; no check is made that the text is a well-formed address.
            Case "Email1Address"
                If Len(OutlookContactItem.Email1Address) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Email2Address"
                If Len(OutlookContactItem.Email2Address) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Email3Address"
                If Len(OutlookContactItem.Email3Address) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "FileAs"
                If Len(OutlookContactItem.FileAs) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "FirstName"
                If Len(OutlookContactItem.FirstName) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "FTPSite"
                If Len(OutlookContactItem.FTPSite) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' FullName is read on its own. Its name parts have separate cases further down, so
            ' this branch says nothing about whether FirstName, MiddleName or LastName hold
            ' values.
            Case "FullName"
                If Len(OutlookContactItem.FullName) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Gender"
                If OutlookContactItem.Gender <> 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "GovernmentIDNumber"
                If Len(OutlookContactItem.GovernmentIDNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Hobby"
                If Len(OutlookContactItem.Hobby) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Home2TelephoneNumber"
                If Len(OutlookContactItem.Home2TelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "HomeAddress"
                If Len(OutlookContactItem.HomeAddress) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "HomeAddressCity"
                If Len(OutlookContactItem.HomeAddressCity) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "HomeAddressCountry"
                If Len(OutlookContactItem.HomeAddressCountry) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "HomeAddressPostalCode"
                If Len(OutlookContactItem.HomeAddressPostalCode) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "HomeAddressPostOfficeBox"
                If Len(OutlookContactItem.HomeAddressPostOfficeBox) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "HomeAddressState"
                If Len(OutlookContactItem.HomeAddressState) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "HomeAddressStreet"
                If Len(OutlookContactItem.HomeAddressStreet) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "HomeFaxNumber"
                If Len(OutlookContactItem.HomeFaxNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "HomeTelephoneNumber"
                If Len(OutlookContactItem.HomeTelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' Like every other case, this makes one property read and one Len call. A COM
            ' exception raised by the read skips the If entirely and goes to errH.
            Case "Initials"
                If Len(OutlookContactItem.Initials) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "InternetFreeBusyAddress"
                If Len(OutlookContactItem.InternetFreeBusyAddress) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "ISDNNumber"
                If Len(OutlookContactItem.ISDNNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "IMAddress"
                If Len(OutlookContactItem.IMAddress) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "JobTitle"
                If Len(OutlookContactItem.JobTitle) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Journal"
                If OutlookContactItem.Journal Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Language"
                If Len(OutlookContactItem.Language) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "LastName"
                If Len(OutlookContactItem.LastName) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "MailingAddress"
                If Len(OutlookContactItem.MailingAddress) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "MailingAddressCity"
                If Len(OutlookContactItem.MailingAddressCity) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "MailingAddressCountry"
                If Len(OutlookContactItem.MailingAddressCountry) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "MailingAddressPostalCode"
                If Len(OutlookContactItem.MailingAddressPostalCode) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "MailingAddressPostOfficeBox"
                If Len(OutlookContactItem.MailingAddressPostOfficeBox) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "MailingAddressState"
                If Len(OutlookContactItem.MailingAddressState) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "MailingAddressStreet"
                If Len(OutlookContactItem.MailingAddressStreet) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "ManagerName"
                If Len(OutlookContactItem.ManagerName) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' The property is read and measured the same way as the contact's personal fields. Its
            ' result follows the same length-above-zero rule, with no special handling.
            Case "MessageClass"
                If Len(OutlookContactItem.MessageClass) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "MiddleName"
                If Len(OutlookContactItem.MiddleName) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' The value is passed to Len exactly as returned. A numeric-looking string such as "0"
            ' has Len 1 and therefore returns False, not True.
            Case "Mileage"
                If Len(OutlookContactItem.Mileage) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "MobileTelephoneNumber"
                If Len(OutlookContactItem.MobileTelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "NetMeetingAlias"
                If Len(OutlookContactItem.NetMeetingAlias) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "NetMeetingServer"
                If Len(OutlookContactItem.NetMeetingServer) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "NickName"
                If Len(OutlookContactItem.NickName) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "OfficeLocation"
                If Len(OutlookContactItem.OfficeLocation) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "OrganizationalIDNumber"
                If Len(OutlookContactItem.OrganizationalIDNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "OtherAddress"
                If Len(OutlookContactItem.OtherAddress) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "OtherAddressCity"
                If Len(OutlookContactItem.OtherAddressCity) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "OtherAddressCountry"
                If Len(OutlookContactItem.OtherAddressCountry) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "OtherAddressPostalCode"
                If Len(OutlookContactItem.OtherAddressPostalCode) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "OtherAddressPostOfficeBox"
                If Len(OutlookContactItem.OtherAddressPostOfficeBox) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "OtherAddressState"
                If Len(OutlookContactItem.OtherAddressState) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "OtherAddressStreet"
                If Len(OutlookContactItem.OtherAddressStreet) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "OtherFaxNumber"
                If Len(OutlookContactItem.OtherFaxNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "OtherTelephoneNumber"
                If Len(OutlookContactItem.OtherTelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "PagerNumber"
                If Len(OutlookContactItem.PagerNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "PersonalHomePage"
                If Len(OutlookContactItem.PersonalHomePage) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "PrimaryTelephoneNumber"
                If Len(OutlookContactItem.PrimaryTelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Profession"
                If Len(OutlookContactItem.Profession) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "RadioTelephoneNumber"
                If Len(OutlookContactItem.RadioTelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "ReferredBy"
                If Len(OutlookContactItem.ReferredBy) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Spouse"
                If Len(OutlookContactItem.Spouse) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' The same zero-length rule applies here: only an empty or Nothing value yields True.
            Case "Subject"
                If Len(OutlookContactItem.Subject) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Suffix"
                If Len(OutlookContactItem.Suffix) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "TelexNumber"
                If Len(OutlookContactItem.TelexNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "Title"
                If Len(OutlookContactItem.Title) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "TTYTDDTelephoneNumber"
                If Len(OutlookContactItem.TTYTDDTelephoneNumber) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' User1 to User4 are four independent cases, each reading its own property. A name
            ' such as "User5" is not listed and ends in Case Else with a warning.
            Case "User1"
                If Len(OutlookContactItem.User1) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "User2"
                If Len(OutlookContactItem.User2) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "User3"
                If Len(OutlookContactItem.User3) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            Case "User4"
                If Len(OutlookContactItem.User4) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' This is the last named case. Any field name not matched by a label above reaches
            ' Case Else.
            Case "WebPage"
                If Len(OutlookContactItem.WebPage) > 0 Then
                    Is_Standard_Field_Empty = False
                Else
                    Is_Standard_Field_Empty = True
                End If
            ' Any name not listed above arrives here, including an empty string or Nothing,
            ' because neither equals any label. In that case the message text ends right after the
            ' colon, since concatenating Nothing adds no characters.
            Case Else
                ' MsgBox is modal, so the caller waits until the user closes the dialog before
                ' getting a result. When an unlisted name is checked for many contacts in turn,
                ' one dialog appears per call.
                MsgBox("Field missing in map: " & strOutlookField)
                ' An unlisted field is reported as not empty, the same answer a read error gives.
                ' A caller that acts only on True will therefore treat the field as holding data.
                Is_Standard_Field_Empty = False

                ' This leaves directly instead of falling through to exitH. Both routes end the
                ' function the same way, returning the False just set.
                Exit Function

        End Select

' When any matched Case finishes without error, control falls out of End Select to this label.
' This is the only route for a normal, successful result.
exitH:
        ' Without this Exit Function, every successful check would run straight on into errH. That
        ' handler would overwrite the computed result with False, so every field would appear to
        ' hold data.
        Exit Function

' Reached only through the On Error jump. It forces False whatever value, if any, was recorded
' before the failure, which keeps the rule that any error counts as not empty.
errH:
        Is_Standard_Field_Empty = False
        ' Resume, rather than GoTo, ends error-handling mode and clears the pending error before
        ' control moves to exitH. exitH then returns the False set just above.
        Resume exitH

    End Function

End Class
