Option Strict Off
Option Explicit On

Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one named field of a contact from a mapped value and then saves the contact, so each
    ''' call changes and stores a single property. The field name picks a Select Case branch. Most
    ''' branches assign the value straight to the late-bound contact, while date fields accept only
    ''' blank or parseable dates and Gender accepts only numeric values. Body and the three e-mail
    ''' addresses are written through the shared Redemption_Contact object after it is pointed at
    ''' the contact, and the blnUseRedemption flag those branches set decides which object saves and
    ''' whose FullName appears in an error message. Unknown names are reported without saving, and
    ''' any run-time error goes to the handler at the end.
    ''' </summary>
    Public Function Set_Outlook_Field(ByVal strOutlookField As String, ByVal strFieldValue As Object, ByRef OutlookContactItem As Object) As Boolean

        ' Every failure from here on jumps to Set_Outlook_Field_Error instead of reaching the
        ' caller, including a late-bound property the contact does not have or rejects.
        On Error GoTo Set_Outlook_Field_Error
        ' Starts False so plain property writes are saved on the contact itself; only the Body and
        ' e-mail branches set it to True.
        Dim blnUseRedemption As Boolean = False

        Select Case strOutlookField
            ' Most branches pass the value straight to the property of the same name. Conversion
            ' to the property's type happens at run time, and a value that cannot convert raises
            ' an error that the handler reports.
            Case "Account" : OutlookContactItem.Account = strFieldValue
            Case "Anniversary"
                ' A blank value clears the date by writing dNoneDate rather than leaving the old
                ' anniversary in place.
                If Len(strFieldValue) = 0 Then
                    OutlookContactItem.Anniversary = dNoneDate
                Else
                    ' Text that is not a date, such as "31/31/99", is skipped without notice: the
                    ' property keeps its old value and the contact is still saved below.
                    If IsDate(strFieldValue) Then OutlookContactItem.Anniversary = CDate(strFieldValue)
                End If
            Case "AssistantName" : OutlookContactItem.AssistantName = strFieldValue
            Case "AssistantTelephoneNumber" : OutlookContactItem.AssistantTelephoneNumber = strFieldValue
            Case "BillingInformation" : OutlookContactItem.BillingInformation = strFieldValue
            Case "Birthday"
                If Len(strFieldValue) = 0 Then
                    OutlookContactItem.Birthday = dNoneDate
                Else
                    ' Same rule as Anniversary: unparseable text leaves Birthday untouched, while
                    ' a blank value writes dNoneDate.
                    If IsDate(strFieldValue) Then
                        OutlookContactItem.Birthday = CDate(strFieldValue)
                    End If
                End If
            Case "Body"

                ' Set before any helper step, so an error inside this branch is reported with the
                ' helper's FullName and the save further down goes through the helper.
                blnUseRedemption = True
                ' The helper object lives on the form and is shared by every call, so it is
                ' created only on first use, and its usage counter starts at 0 then.
                If Redemption_Contact Is Nothing Then
                    Redemption_Contact = CreateObject("eSuite341.eSuite34ContactItem")
                    Redemption_Usage_Counter = 0
                End If

                ' A counter value of 201 or more discards the helper, creates a new instance and
                ' resets the counter to 0.
                If Redemption_Usage_Counter > 200 Then
                    Redemption_Contact = Nothing
                    Redemption_Contact = CreateObject("eSuite341.eSuite34ContactItem")
                    Redemption_Usage_Counter = 0
                End If

                ' Pointing the helper at this call's contact must come before the field write.
                ' Otherwise the value and the later Save would go to whichever contact the shared
                ' helper wrapped last.
                Redemption_Contact.Item = OutlookContactItem

                ' Length is read late-bound, so a Nothing value raises an error that the handler
                ' reports. An empty string writes a single space, so the body becomes " " rather
                ' than empty.
                If strFieldValue.length = 0 Then
                    Redemption_Contact.Body = " "
                Else
                    Redemption_Contact.Body = strFieldValue
                End If

            Case "Business2TelephoneNumber" : OutlookContactItem.Business2TelephoneNumber = strFieldValue
            Case "BusinessAddress" : OutlookContactItem.BusinessAddress = strFieldValue
            Case "BusinessAddressCity" : OutlookContactItem.BusinessAddressCity = strFieldValue
            Case "BusinessAddressCountry" : OutlookContactItem.BusinessAddressCountry = strFieldValue
            Case "BusinessAddressPostalCode" : OutlookContactItem.BusinessAddressPostalCode = strFieldValue
            Case "BusinessAddressPostOfficeBox" : OutlookContactItem.BusinessAddressPostOfficeBox = strFieldValue
            Case "BusinessAddressState" : OutlookContactItem.BusinessAddressState = strFieldValue
            Case "BusinessAddressStreet" : OutlookContactItem.BusinessAddressStreet = strFieldValue
            Case "BusinessFaxNumber" : OutlookContactItem.BusinessFaxNumber = strFieldValue
            Case "BusinessHomePage" : OutlookContactItem.BusinessHomePage = strFieldValue
            Case "BusinessTelephoneNumber" : OutlookContactItem.BusinessTelephoneNumber = strFieldValue
            Case "CallbackTelephoneNumber" : OutlookContactItem.CallbackTelephoneNumber = strFieldValue
            Case "CarTelephoneNumber" : OutlookContactItem.CarTelephoneNumber = strFieldValue
            Case "Categories" : OutlookContactItem.Categories = strFieldValue
            Case "Children" : OutlookContactItem.Children = strFieldValue
            Case "Companies" : OutlookContactItem.Companies = strFieldValue
            Case "CompanyMainTelephoneNumber" : OutlookContactItem.CompanyMainTelephoneNumber = strFieldValue
            Case "CompanyName" : OutlookContactItem.CompanyName = strFieldValue
            Case "ComputerNetworkName" : OutlookContactItem.ComputerNetworkName = strFieldValue
            Case "CustomerID" : OutlookContactItem.CustomerID = strFieldValue
            Case "Department" : OutlookContactItem.Department = strFieldValue
            Case "Email1Address"
                ' Same sequence as Body: create or renew the shared helper, point it at the
                ' contact, then write the address through it.
                blnUseRedemption = True
                If Redemption_Contact Is Nothing Then
                    Redemption_Contact = CreateObject("eSuite341.eSuite34ContactItem")
                    Redemption_Usage_Counter = 0
                End If
                If Redemption_Usage_Counter > 200 Then
                    Redemption_Contact = Nothing
                    Redemption_Contact = CreateObject("eSuite341.eSuite34ContactItem")
                    Redemption_Usage_Counter = 0
                End If

                Redemption_Contact.Item = OutlookContactItem
                Redemption_Contact.Email1Address = strFieldValue
            ' Email2Address and Email3Address repeat the Email1Address steps and differ only in
            ' the helper property they write.
            Case "Email2Address"
                blnUseRedemption = True
                If Redemption_Contact Is Nothing Then
                    Redemption_Contact = CreateObject("eSuite341.eSuite34ContactItem")
                    Redemption_Usage_Counter = 0
                End If
                If Redemption_Usage_Counter > 200 Then
                    Redemption_Contact = Nothing
                    Redemption_Contact = CreateObject("eSuite341.eSuite34ContactItem")
                    Redemption_Usage_Counter = 0
                End If

                Redemption_Contact.Item = OutlookContactItem
                Redemption_Contact.Email2Address = strFieldValue
            Case "Email3Address"
                blnUseRedemption = True
                If Redemption_Contact Is Nothing Then
                    Redemption_Contact = CreateObject("eSuite341.eSuite34ContactItem")
                    Redemption_Usage_Counter = 0
                End If
                If Redemption_Usage_Counter > 200 Then
                    Redemption_Contact = Nothing
                    Redemption_Contact = CreateObject("eSuite341.eSuite34ContactItem")
                    Redemption_Usage_Counter = 0
                End If

                Redemption_Contact.Item = OutlookContactItem
                Redemption_Contact.Email3Address = strFieldValue
            Case "FileAs" : OutlookContactItem.FileAs = strFieldValue
            Case "FirstName" : OutlookContactItem.FirstName = strFieldValue
            Case "FTPSite" : OutlookContactItem.FTPSite = strFieldValue
            Case "FullName" : OutlookContactItem.FullName = strFieldValue
            Case "Gender"
                ' Only numeric text is accepted. For example, "2" is written, while "Female" is
                ' skipped and the contact is saved with Gender unchanged.
                If IsNumeric(strFieldValue) = True Then
                    OutlookContactItem.Gender = strFieldValue
                End If
            Case "GovernmentIDNumber" : OutlookContactItem.GovernmentIDNumber = strFieldValue
            Case "Hobby" : OutlookContactItem.Hobby = strFieldValue
            Case "Home2TelephoneNumber" : OutlookContactItem.Home2TelephoneNumber = strFieldValue
            Case "HomeAddress" : OutlookContactItem.HomeAddress = strFieldValue
            Case "HomeAddressCity" : OutlookContactItem.HomeAddressCity = strFieldValue
            Case "HomeAddressCountry" : OutlookContactItem.HomeAddressCountry = strFieldValue
            Case "HomeAddressPostalCode" : OutlookContactItem.HomeAddressPostalCode = strFieldValue
            Case "HomeAddressPostOfficeBox" : OutlookContactItem.HomeAddressPostOfficeBox = strFieldValue
            Case "HomeAddressState" : OutlookContactItem.HomeAddressState = strFieldValue
            Case "HomeAddressStreet" : OutlookContactItem.HomeAddressStreet = strFieldValue
            Case "HomeFaxNumber" : OutlookContactItem.HomeFaxNumber = strFieldValue
            Case "HomeTelephoneNumber" : OutlookContactItem.HomeTelephoneNumber = strFieldValue
            Case "Initials" : OutlookContactItem.Initials = strFieldValue
            Case "InternetFreeBusyAddress" : OutlookContactItem.InternetFreeBusyAddress = strFieldValue
            Case "ISDNNumber" : OutlookContactItem.ISDNNumber = strFieldValue
            Case "IMAddress" : OutlookContactItem.IMAddress = strFieldValue
            Case "JobTitle" : OutlookContactItem.JobTitle = strFieldValue
            Case "Journal" : OutlookContactItem.Journal = strFieldValue
            Case "Language" : OutlookContactItem.Language = strFieldValue
            Case "LastName" : OutlookContactItem.LastName = strFieldValue
            Case "MailingAddress" : OutlookContactItem.MailingAddress = strFieldValue
            Case "MailingAddressCity" : OutlookContactItem.MailingAddressCity = strFieldValue
            Case "MailingAddressCountry" : OutlookContactItem.MailingAddressCountry = strFieldValue
            Case "MailingAddressPostalCode" : OutlookContactItem.MailingAddressPostalCode = strFieldValue
            Case "MailingAddressPostOfficeBox" : OutlookContactItem.MailingAddressPostOfficeBox = strFieldValue
            Case "MailingAddressState" : OutlookContactItem.MailingAddressState = strFieldValue
            Case "MailingAddressStreet" : OutlookContactItem.MailingAddressStreet = strFieldValue
            Case "ManagerName" : OutlookContactItem.ManagerName = strFieldValue
            Case "MessageClass" : OutlookContactItem.MessageClass = strFieldValue
            Case "MiddleName" : OutlookContactItem.MiddleName = strFieldValue
            Case "Mileage" : OutlookContactItem.Mileage = strFieldValue
            Case "MobileTelephoneNumber" : OutlookContactItem.MobileTelephoneNumber = strFieldValue
            Case "NetMeetingAlias" : OutlookContactItem.NetMeetingAlias = strFieldValue
            Case "NetMeetingServer" : OutlookContactItem.NetMeetingServer = strFieldValue
            Case "NickName" : OutlookContactItem.NickName = strFieldValue
            Case "OfficeLocation" : OutlookContactItem.OfficeLocation = strFieldValue
            Case "OrganizationalIDNumber" : OutlookContactItem.OrganizationalIDNumber = strFieldValue
            Case "OtherAddress" : OutlookContactItem.OtherAddress = strFieldValue
            Case "OtherAddressCity" : OutlookContactItem.OtherAddressCity = strFieldValue
            Case "OtherAddressCountry" : OutlookContactItem.OtherAddressCountry = strFieldValue
            Case "OtherAddressPostalCode" : OutlookContactItem.OtherAddressPostalCode = strFieldValue
            Case "OtherAddressPostOfficeBox" : OutlookContactItem.OtherAddressPostOfficeBox = strFieldValue
            Case "OtherAddressState" : OutlookContactItem.OtherAddressState = strFieldValue
            Case "OtherAddressStreet" : OutlookContactItem.OtherAddressStreet = strFieldValue
            Case "OtherFaxNumber" : OutlookContactItem.OtherFaxNumber = strFieldValue
            Case "OtherTelephoneNumber" : OutlookContactItem.OtherTelephoneNumber = strFieldValue
            Case "PagerNumber" : OutlookContactItem.PagerNumber = strFieldValue
            Case "PersonalHomePage" : OutlookContactItem.PersonalHomePage = strFieldValue
            Case "PrimaryTelephoneNumber" : OutlookContactItem.PrimaryTelephoneNumber = strFieldValue
            Case "Profession" : OutlookContactItem.Profession = strFieldValue
            Case "RadioTelephoneNumber" : OutlookContactItem.RadioTelephoneNumber = strFieldValue
            Case "ReferredBy" : OutlookContactItem.ReferredBy = strFieldValue
            Case "Spouse" : OutlookContactItem.Spouse = strFieldValue
            Case "Subject" : OutlookContactItem.Subject = strFieldValue
            Case "Suffix" : OutlookContactItem.Suffix = strFieldValue
            Case "TelexNumber" : OutlookContactItem.TelexNumber = strFieldValue
            Case "Title" : OutlookContactItem.Title = strFieldValue
            Case "TTYTDDTelephoneNumber" : OutlookContactItem.TTYTDDTelephoneNumber = strFieldValue
            Case "User1" : OutlookContactItem.User1 = strFieldValue
            Case "User2" : OutlookContactItem.User2 = strFieldValue
            Case "User3" : OutlookContactItem.User3 = strFieldValue
            Case "User4" : OutlookContactItem.User4 = strFieldValue
            Case "WebPage" : OutlookContactItem.WebPage = strFieldValue
            Case Else
                ' An unmapped name is shown to the user and the function leaves before the save
                ' step, so nothing on the contact is changed or stored.
                MsgBox("Field missing in map: " & strOutlookField)
                Exit Function
        End Select
        ' When the helper was used, saving through it stores the write it made on the wrapped
        ' contact; every other branch saves the contact directly.
        If blnUseRedemption = True Then
            Redemption_Contact.Save()
        Else
            OutlookContactItem.Save()
        End If
        Set_Outlook_Field = True

        ' Turns the handler off before the normal exit, so execution falls through to the exit
        ' label as a plain return.
        On Error GoTo 0
Set_Outlook_Field_Exit:
        Exit Function
Set_Outlook_Field_Error:
        ' The flag picks whose FullName names the contact in the message, matching the object that
        ' was being written when the error occurred.
        If blnUseRedemption = True And Not (Redemption_Contact Is Nothing) Then
            MsgBox("Error on Set_Outlook_Field. Contact: " & Redemption_Contact.FullName & " error: " & Err.Description)
        Else
            MsgBox("Error on Set_Outlook_Field. Contact: " & OutlookContactItem.FullName & " error: " & Err.Description)
        End If
        ' Resume clears the error state and leaves through Set_Outlook_Field_Exit, so the caller
        ' never sees an exception from this function.
        Resume Set_Outlook_Field_Exit
    End Function
End Class
