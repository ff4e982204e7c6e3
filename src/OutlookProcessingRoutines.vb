Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic


''' <summary>
''' Holds the program's Outlook plumbing: Start_Outlook fills the shared gOutlookApplication and
''' gOutlookNamespace globals, and the two field readers take a late-bound contact object and return
''' a field's value or a sentinel string. The field readers never touch the application globals, so
''' they need only a contact object, wherever it came from.
''' </summary>
Module OutlookProcessingRoutines
	
	''' <summary>
	''' Returns True when an Outlook application and its MAPI namespace are in hand and any logon
	''' succeeded. It returns False after showing a message box, so callers only need to test the
	''' result.
	''' </summary>
	Public Function Start_Outlook(ByVal strProfileName As String, ByVal strProfilePassword As String) As Boolean
		
		' Under Resume Next a failing COM call raises nothing and leaves its target variable
		' unchanged, which is why every step below is followed by a Nothing test or an Err.Number
		' test.
		On Error Resume Next
		
		' True means this call attached to an Outlook that was already running, and False means it
		' created the instance. That difference decides whether a profile logon is attempted and
		' whether Outlook may be quit on failure.
		Dim bolOutlookStartedBefore As Boolean
		
		Dim intRetries As Integer
		
		Dim bolContinue As Boolean
		
		bolContinue = True
		
		intRetries = 0
		
		On Error Resume Next
		
		'Try to connect to an open Outlook...
		gOutlookApplication = GetObject(, "Outlook.Application")
		
		' GetObject with no path attaches to a running instance. If none is running, the error is
		' swallowed and the global stays Nothing, so a new instance is created instead.
		If gOutlookApplication Is Nothing Then
			
			' Clearing here means that if CreateObject also fails, Err.Description in the message
			' below reports that failure and not the earlier GetObject miss.
			Err.Clear()
			
			gOutlookApplication = CreateObject("Outlook.Application")
			
			bolOutlookStartedBefore = False
		Else
			
			bolOutlookStartedBefore = True
		End If
		
		' Nothing here means both attaching and creating failed, so there is no application to
		' take a namespace from.
		If gOutlookApplication Is Nothing Then
			
			MsgBox("Failed Startup of Outlook Application. Exiting..." & vbCrLf & "Error: " & Err.Description)
			
			bolContinue = False
			
			Start_Outlook = bolContinue
			
			Exit Function
		End If
		
		' Every caller of the namespace global depends on this MAPI namespace, so the function
		' stops if it cannot be obtained.
		gOutlookNamespace = gOutlookApplication.GetNamespace("MAPI")
		
		If gOutlookNamespace Is Nothing Then
			
			Err.Clear()
			
			On Error GoTo 0
			
			MsgBox("Failed to Obtain Outlook Namespace. Exiting...")
			
			bolContinue = False
			
			Start_Outlook = bolContinue
			
			Exit Function
		End If
		
		' Clearing before Logon makes the Err.Number test below reflect only the logon attempt.
		Err.Clear()
		
		' Open up the Sender's Mailbox
		If Not bolOutlookStartedBefore Then
			' A profile logon happens only on a freshly created instance with a non-empty profile
			' name. With Nothing or "" no Logon call is made and the function still returns True.
			If strProfileName IsNot Nothing Then
				If strProfileName.Length > 0 Then
					' The two False arguments ask Outlook not to show the profile dialog and not
					' to open a new session, so a wrong name or password surfaces as an error
					' rather than a prompt.
					gOutlookNamespace.Logon(strProfileName, strProfilePassword, False, False)
					If Err.Number <> 0 Then
						MsgBox("Error on logon to profile: " & strProfileName & " " & vbCrLf & Err.Description)
						Err.Clear()
						' Only an instance this function created reaches this point, so an Outlook
						' the user already had open is never quit here.
						gOutlookApplication.Quit()
						bolContinue = False
					End If
				End If
			End If
		End If
		
		' Stays True unless the logon branch above set it to False.
		Start_Outlook = bolContinue
		
	End Function
	
	''' <summary>
	''' Maps a field name to a property read on a late-bound contact, which Option Strict Off
	''' permits. It returns the value, "" after a message box for a name with no Case, or "Err" when
	''' reading the property raised an error. For example, "Department" returns
	''' OutlookContactItem.Department directly, while "Email1Address" is read through the shared
	''' Redemption_Contact helper.
	''' </summary>
	Public Function Get_Outlook_Standard_Field(ByRef strOutlookField As String, ByRef OutlookContactItem As Object) As Object
		
		' Any COM failure, including a contact object lacking the named property, jumps to the
		' handler, which returns the string "Err" instead of raising to the caller.
		On Error GoTo ErrorGetStandardOutlookField
		
		Dim bolRedemptionContactUsed As Boolean
		
        ' default to false
		bolRedemptionContactUsed = False
		
		' The match is an exact, case-sensitive string comparison under the default Option Compare
		' Binary. For example, "firstname" does not match "FirstName" and falls through to Case
		' Else.
		Select Case strOutlookField
			Case "Account"
                '1.015 10-18-2002
				Get_Outlook_Standard_Field = OutlookContactItem.Account
			Case "Anniversary"
				Get_Outlook_Standard_Field = OutlookContactItem.Anniversary
			Case "AssistantName"
				Get_Outlook_Standard_Field = OutlookContactItem.AssistantName
			Case "AssistantTelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.AssistantTelephoneNumber
			Case "BillingInformation"
				Get_Outlook_Standard_Field = OutlookContactItem.BillingInformation
			Case "Birthday"
				Get_Outlook_Standard_Field = OutlookContactItem.Birthday
			' Body, the three e-mail addresses, FullName, NetMeetingAlias and ReferredBy are read
			' through the shared Redemption_Contact object rather than the contact itself. Each of
			' those branches repeats the same three steps, so a change to one usually belongs in
			' all seven.
			Case "Body"
				bolRedemptionContactUsed = True
				' The helper is created lazily on first use and then kept in the global across
				' calls, and its usage counter restarts at 0 whenever a new one is made.
				If Redemption_Contact Is Nothing Then
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				' Once the shared counter exceeds 200, for example at 201, the old helper is
				' released and a fresh one is created with the counter reset to 0.
				If Redemption_Usage_Counter > 200 Then
					Redemption_Contact = Nothing
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				' Item is reassigned on every call, so the shared helper reads the contact passed
				' in now and not the one from a previous call.
				Redemption_Contact.Item = OutlookContactItem
				Get_Outlook_Standard_Field = Redemption_Contact.Body
			Case "Business2TelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.Business2TelephoneNumber
			Case "BusinessAddress"
				Get_Outlook_Standard_Field = OutlookContactItem.BusinessAddress
			Case "BusinessAddressCity"
				Get_Outlook_Standard_Field = OutlookContactItem.BusinessAddressCity
			Case "BusinessAddressCountry"
				Get_Outlook_Standard_Field = OutlookContactItem.BusinessAddressCountry
			Case "BusinessAddressPostalCode"
				Get_Outlook_Standard_Field = OutlookContactItem.BusinessAddressPostalCode
			Case "BusinessAddressPostOfficeBox"
				Get_Outlook_Standard_Field = OutlookContactItem.BusinessAddressPostOfficeBox
			Case "BusinessAddressState"
				Get_Outlook_Standard_Field = OutlookContactItem.BusinessAddressState
			Case "BusinessAddressStreet"
				Get_Outlook_Standard_Field = OutlookContactItem.BusinessAddressStreet
			Case "BusinessFaxNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.BusinessFaxNumber
			Case "BusinessHomePage"
				Get_Outlook_Standard_Field = OutlookContactItem.BusinessHomePage
			Case "BusinessTelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.BusinessTelephoneNumber
			Case "CallbackTelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.CallbackTelephoneNumber
			Case "CarTelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.CarTelephoneNumber
			Case "Categories"
				Get_Outlook_Standard_Field = OutlookContactItem.Categories
			Case "Children"
				Get_Outlook_Standard_Field = OutlookContactItem.Children
			Case "Companies"
				Get_Outlook_Standard_Field = OutlookContactItem.Companies
			Case "CompanyMainTelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.CompanyMainTelephoneNumber
			Case "CompanyName"
				Get_Outlook_Standard_Field = OutlookContactItem.CompanyName
			Case "ComputerNetworkName"
				Get_Outlook_Standard_Field = OutlookContactItem.ComputerNetworkName
			Case "CustomerID"
				Get_Outlook_Standard_Field = OutlookContactItem.CustomerID
			Case "Department"
				Get_Outlook_Standard_Field = OutlookContactItem.Department
			Case "Email1Address"
				bolRedemptionContactUsed = True
				If Redemption_Contact Is Nothing Then
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				If Redemption_Usage_Counter > 200 Then
					Redemption_Contact = Nothing
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				Redemption_Contact.Item = OutlookContactItem
				Get_Outlook_Standard_Field = Redemption_Contact.Email1Address
			Case "Email2Address"
				bolRedemptionContactUsed = True
				If Redemption_Contact Is Nothing Then
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				If Redemption_Usage_Counter > 200 Then
					Redemption_Contact = Nothing
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				Redemption_Contact.Item = OutlookContactItem
				Get_Outlook_Standard_Field = Redemption_Contact.Email2Address
			Case "Email3Address"
				bolRedemptionContactUsed = True
				If Redemption_Contact Is Nothing Then
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				If Redemption_Usage_Counter > 200 Then
					Redemption_Contact = Nothing
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				Redemption_Contact.Item = OutlookContactItem
				Get_Outlook_Standard_Field = Redemption_Contact.Email3Address
			Case "FileAs"
				Get_Outlook_Standard_Field = OutlookContactItem.FileAs
			Case "FirstName"
				Get_Outlook_Standard_Field = OutlookContactItem.FirstName
			Case "FlagStatus"
				' FlagStatus is read as a raw MAPI property rather than through a contact
				' property.
				Dim constPR_FLAG_STATUS As Object
				
				' Redemption_MapiUtils is created once and kept, and unlike Redemption_Contact it
				' has no usage limit that recreates it.
				If Redemption_MapiUtils Is Nothing Then
					Redemption_MapiUtils = CreateObject("evsaLio341.evsaLio34MapiUtils")
				End If
				constPR_FLAG_STATUS = 277872643
				' HrGEtOneProp receives the contact's underlying MAPIOBJECT and the tag held in
				' constPR_FLAG_STATUS, and its result is returned as is.
				Get_Outlook_Standard_Field = Redemption_MapiUtils.HrGEtOneProp(OutlookContactItem.MAPIOBJECT, constPR_FLAG_STATUS)
			Case "FTPSite"
				Get_Outlook_Standard_Field = OutlookContactItem.FTPSite
			Case "FullName"
				bolRedemptionContactUsed = True
				If Redemption_Contact Is Nothing Then
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				If Redemption_Usage_Counter > 200 Then
					Redemption_Contact = Nothing
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				Redemption_Contact.Item = OutlookContactItem
				Get_Outlook_Standard_Field = Redemption_Contact.FullName
			Case "Gender"
				Get_Outlook_Standard_Field = OutlookContactItem.Gender
			Case "GovernmentIDNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.GovernmentIDNumber
			Case "Hobby"
				Get_Outlook_Standard_Field = OutlookContactItem.Hobby
			Case "Home2TelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.Home2TelephoneNumber
			Case "HomeAddress"
				Get_Outlook_Standard_Field = OutlookContactItem.HomeAddress
			Case "HomeAddressCity"
				Get_Outlook_Standard_Field = OutlookContactItem.HomeAddressCity
			Case "HomeAddressCountry"
				Get_Outlook_Standard_Field = OutlookContactItem.HomeAddressCountry
			Case "HomeAddressPostalCode"
				Get_Outlook_Standard_Field = OutlookContactItem.HomeAddressPostalCode
			Case "HomeAddressPostOfficeBox"
				Get_Outlook_Standard_Field = OutlookContactItem.HomeAddressPostOfficeBox
			Case "HomeAddressState"
				Get_Outlook_Standard_Field = OutlookContactItem.HomeAddressState
			Case "HomeAddressStreet"
				Get_Outlook_Standard_Field = OutlookContactItem.HomeAddressStreet
			Case "HomeFaxNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.HomeFaxNumber
			Case "HomeTelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.HomeTelephoneNumber
			Case "Initials"
				Get_Outlook_Standard_Field = OutlookContactItem.Initials
			Case "InternetFreeBusyAddress"
				Get_Outlook_Standard_Field = OutlookContactItem.InternetFreeBusyAddress
			Case "ISDNNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.ISDNNumber
			Case "IMAddress"
				Get_Outlook_Standard_Field = OutlookContactItem.IMAddress
			Case "Importance"
				Get_Outlook_Standard_Field = OutlookContactItem.Importance
			Case "JobTitle"
				Get_Outlook_Standard_Field = OutlookContactItem.JobTitle
			Case "Journal"
				Get_Outlook_Standard_Field = OutlookContactItem.Journal
			Case "Language"
				Get_Outlook_Standard_Field = OutlookContactItem.Language
			Case "LastName"
				Get_Outlook_Standard_Field = OutlookContactItem.LastName
			Case "MailingAddress"
				Get_Outlook_Standard_Field = OutlookContactItem.MailingAddress
			Case "MailingAddressCity"
				Get_Outlook_Standard_Field = OutlookContactItem.MailingAddressCity
			Case "MailingAddressCountry"
				Get_Outlook_Standard_Field = OutlookContactItem.MailingAddressCountry
			Case "MailingAddressPostalCode"
				Get_Outlook_Standard_Field = OutlookContactItem.MailingAddressPostalCode
			Case "MailingAddressPostOfficeBox"
				Get_Outlook_Standard_Field = OutlookContactItem.MailingAddressPostOfficeBox
			Case "MailingAddressState"
				Get_Outlook_Standard_Field = OutlookContactItem.MailingAddressState
			Case "MailingAddressStreet"
				Get_Outlook_Standard_Field = OutlookContactItem.MailingAddressStreet
			Case "ManagerName"
				Get_Outlook_Standard_Field = OutlookContactItem.ManagerName
			Case "MessageClass"
				Get_Outlook_Standard_Field = OutlookContactItem.MessageClass
			Case "MiddleName"
				Get_Outlook_Standard_Field = OutlookContactItem.MiddleName
			Case "Mileage"
				Get_Outlook_Standard_Field = OutlookContactItem.Mileage
			Case "MobileTelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.MobileTelephoneNumber
			Case "NetMeetingAlias"
				bolRedemptionContactUsed = True
				If Redemption_Contact Is Nothing Then
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				If Redemption_Usage_Counter > 200 Then
					Redemption_Contact = Nothing
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				Redemption_Contact.Item = OutlookContactItem
				Get_Outlook_Standard_Field = Redemption_Contact.NetMeetingAlias
			Case "NetMeetingServer"
				Get_Outlook_Standard_Field = OutlookContactItem.NetMeetingServer
			Case "NickName"
				Get_Outlook_Standard_Field = OutlookContactItem.NickName
			Case "NoAging"
				Get_Outlook_Standard_Field = OutlookContactItem.NoAging
			Case "OfficeLocation"
				Get_Outlook_Standard_Field = OutlookContactItem.OfficeLocation
			Case "OrganizationalIDNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.OrganizationalIDNumber
			Case "OtherAddress"
				Get_Outlook_Standard_Field = OutlookContactItem.OtherAddress
			Case "OtherAddressCity"
				Get_Outlook_Standard_Field = OutlookContactItem.OtherAddressCity
			Case "OtherAddressCountry"
				Get_Outlook_Standard_Field = OutlookContactItem.OtherAddressCountry
			Case "OtherAddressPostalCode"
				Get_Outlook_Standard_Field = OutlookContactItem.OtherAddressPostalCode
			Case "OtherAddressPostOfficeBox"
				Get_Outlook_Standard_Field = OutlookContactItem.OtherAddressPostOfficeBox
			Case "OtherAddressState"
				Get_Outlook_Standard_Field = OutlookContactItem.OtherAddressState
			Case "OtherAddressStreet"
				Get_Outlook_Standard_Field = OutlookContactItem.OtherAddressStreet
			Case "OtherFaxNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.OtherFaxNumber
			Case "OtherTelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.OtherTelephoneNumber
			Case "PagerNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.PagerNumber
			Case "PersonalHomePage"
				Get_Outlook_Standard_Field = OutlookContactItem.PersonalHomePage
			Case "PrimaryTelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.PrimaryTelephoneNumber
			Case "Profession"
				Get_Outlook_Standard_Field = OutlookContactItem.Profession
			Case "RadioTelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.RadioTelephoneNumber
			Case "ReferredBy"
				bolRedemptionContactUsed = True
				If Redemption_Contact Is Nothing Then
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				If Redemption_Usage_Counter > 200 Then
					Redemption_Contact = Nothing
					Redemption_Contact = CreateObject("evsaLio341.evsaLio34ContactItem")
					Redemption_Usage_Counter = 0
				End If
				Redemption_Contact.Item = OutlookContactItem
				Get_Outlook_Standard_Field = Redemption_Contact.ReferredBy
			Case "Sensitivity"
				Get_Outlook_Standard_Field = OutlookContactItem.Sensitivity
			Case "Spouse"
				Get_Outlook_Standard_Field = OutlookContactItem.Spouse
			Case "Subject"
				Get_Outlook_Standard_Field = OutlookContactItem.Subject
			Case "Suffix"
				Get_Outlook_Standard_Field = OutlookContactItem.Suffix
			Case "TelexNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.TelexNumber
			Case "Title"
				Get_Outlook_Standard_Field = OutlookContactItem.Title
			Case "TTYTDDTelephoneNumber"
				Get_Outlook_Standard_Field = OutlookContactItem.TTYTDDTelephoneNumber
			Case "User1"
				Get_Outlook_Standard_Field = OutlookContactItem.User1
			Case "User2"
				Get_Outlook_Standard_Field = OutlookContactItem.User2
			Case "User3"
				Get_Outlook_Standard_Field = OutlookContactItem.User3
			Case "User4"
				Get_Outlook_Standard_Field = OutlookContactItem.User4
			Case "WebPage"
				Get_Outlook_Standard_Field = OutlookContactItem.WebPage
			' Any name without a Case, such as a user-defined field name, shows a message box on
			' each call and returns "". Callers can thus tell an unmapped name ("") from a read
			' failure ("Err").
			Case Else
				MsgBox("Field missing in map: " & strOutlookField)
				Get_Outlook_Standard_Field = ""
				Exit Function
		End Select

ExitGetStandardOutlookField: 
		Exit Function
		
' Resume clears the error state before leaving, so the caller sees a normal return carrying the
' "Err" string.
ErrorGetStandardOutlookField: 
		Get_Outlook_Standard_Field = "Err"
		
		Resume ExitGetStandardOutlookField
		
	End Function
	
	''' <summary>
	''' Reads a user-defined property by name and returns one of three kinds of result: its Value,
	''' "&lt;Not Existent&gt;" when the contact has no such property, or "" when reading raised an
	''' error. For example, a name that Find cannot match gives "&lt;Not Existent&gt;", while an
	''' object with no UserProperties member gives "".
	''' </summary>
	Public Function Get_Outlook_User_Field(ByVal strUserFieldName As String, myContact As Object) As Object
		
		' Errors such as a myContact that lacks UserProperties, or a failing Find, are turned into
		' an empty-string result here rather than raised.
		On Error GoTo FieldNotExist
		
		Dim myUserDefinedFieldCollection As Outlook.UserProperties
		Dim myUserDefinedField As Outlook.UserProperty
		
		' Gets the collection of UserDefinedFields
		myUserDefinedFieldCollection = myContact.UserProperties
		
		' A missing collection is reported the same way as a missing field, so callers need only
		' test for one sentinel.
		If myUserDefinedFieldCollection Is Nothing Then
			Get_Outlook_User_Field = "<Not Existent>"
			Exit Function
		End If
		
		' Find looks the property up by name in this item's UserProperties collection and returns
		' Nothing when no property has that name.
		myUserDefinedField = myUserDefinedFieldCollection.Find(strUserFieldName)
		
		If myUserDefinedField Is Nothing Then
			Get_Outlook_User_Field = "<Not Existent>"
			Exit Function
		End If
		' The value is returned as stored, so its type depends on how the user property was
		' defined, and it can be a date or number rather than a string.
		Get_Outlook_User_Field = myUserDefinedField.Value

ExitGetOutlookUserField: 
		Exit Function
		
' "" here is distinct from "<Not Existent>": "" means reading failed, while the other means the
' lookup ran and found nothing.
FieldNotExist: 
		Get_Outlook_User_Field = ""
		
		Resume ExitGetOutlookUserField
		
	End Function
End Module
