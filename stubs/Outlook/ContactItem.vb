' Stand-in for Outlook (Microsoft.Office.Interop.Outlook): a contact of the XML store. Its
' standard fields are the properties below; Save writes the contact into the store file, so a
' change that is not saved is not written.
Imports System.Globalization
Imports System.Reflection

Namespace Microsoft.Office.Interop.Outlook

    Public Class ContactItem
        Friend Shared ReadOnly None_Date As Date = #1/1/4501#

        Private ReadOnly Outlook_Application As Application
        Private Contact_Element As XElement

        Public ReadOnly Property [Class] As OlObjectClass = OlObjectClass.olContact
        Public ReadOnly Property UserProperties As UserProperties

        Public Property MessageClass As String = "IPM.Contact"
        Public Property Anniversary As Date = None_Date
        Public Property Birthday As Date = None_Date
        Public Property Gender As Integer
        Public Property Importance As Integer = 1
        Public Property Sensitivity As Integer
        Public Property NoAging As Boolean
        Public Property Journal As Boolean
        Public Property Account As String = ""
        Public Property AssistantName As String = ""
        Public Property AssistantTelephoneNumber As String = ""
        Public Property BillingInformation As String = ""
        Public Property Body As String = ""
        Public Property Business2TelephoneNumber As String = ""
        Public Property BusinessAddress As String = ""
        Public Property BusinessAddressCity As String = ""
        Public Property BusinessAddressCountry As String = ""
        Public Property BusinessAddressPostOfficeBox As String = ""
        Public Property BusinessAddressPostalCode As String = ""
        Public Property BusinessAddressState As String = ""
        Public Property BusinessAddressStreet As String = ""
        Public Property BusinessFaxNumber As String = ""
        Public Property BusinessHomePage As String = ""
        Public Property BusinessTelephoneNumber As String = ""
        Public Property CallbackTelephoneNumber As String = ""
        Public Property CarTelephoneNumber As String = ""
        Public Property Categories As String = ""
        Public Property Children As String = ""
        Public Property Companies As String = ""
        Public Property CompanyMainTelephoneNumber As String = ""
        Public Property CompanyName As String = ""
        Public Property ComputerNetworkName As String = ""
        Public Property CustomerID As String = ""
        Public Property Department As String = ""
        Public Property Email1Address As String = ""
        Public Property Email2Address As String = ""
        Public Property Email3Address As String = ""
        Public Property FTPSite As String = ""
        Public Property FileAs As String = ""
        Public Property FirstName As String = ""
        ''' <summary>
        ''' A plain field in this stub; in Outlook, setting FullName also parses it into FirstName,
        ''' MiddleName, LastName and the other name parts.
        ''' </summary>
        Public Property FullName As String = ""
        Public Property GovernmentIDNumber As String = ""
        Public Property Hobby As String = ""
        Public Property Home2TelephoneNumber As String = ""
        Public Property HomeAddress As String = ""
        Public Property HomeAddressCity As String = ""
        Public Property HomeAddressCountry As String = ""
        Public Property HomeAddressPostOfficeBox As String = ""
        Public Property HomeAddressPostalCode As String = ""
        Public Property HomeAddressState As String = ""
        Public Property HomeAddressStreet As String = ""
        Public Property HomeFaxNumber As String = ""
        Public Property HomeTelephoneNumber As String = ""
        Public Property IMAddress As String = ""
        Public Property ISDNNumber As String = ""
        Public Property Initials As String = ""
        Public Property InternetFreeBusyAddress As String = ""
        Public Property JobTitle As String = ""
        Public Property Language As String = ""
        Public Property LastName As String = ""
        Public Property MailingAddress As String = ""
        Public Property MailingAddressCity As String = ""
        Public Property MailingAddressCountry As String = ""
        Public Property MailingAddressPostOfficeBox As String = ""
        Public Property MailingAddressPostalCode As String = ""
        Public Property MailingAddressState As String = ""
        Public Property MailingAddressStreet As String = ""
        Public Property ManagerName As String = ""
        Public Property MiddleName As String = ""
        Public Property Mileage As String = ""
        Public Property MobileTelephoneNumber As String = ""
        Public Property NetMeetingAlias As String = ""
        Public Property NetMeetingServer As String = ""
        Public Property NickName As String = ""
        Public Property OfficeLocation As String = ""
        Public Property OrganizationalIDNumber As String = ""
        Public Property OtherAddress As String = ""
        Public Property OtherAddressCity As String = ""
        Public Property OtherAddressCountry As String = ""
        Public Property OtherAddressPostOfficeBox As String = ""
        Public Property OtherAddressPostalCode As String = ""
        Public Property OtherAddressState As String = ""
        Public Property OtherAddressStreet As String = ""
        Public Property OtherFaxNumber As String = ""
        Public Property OtherTelephoneNumber As String = ""
        Public Property PagerNumber As String = ""
        Public Property PersonalHomePage As String = ""
        Public Property PrimaryTelephoneNumber As String = ""
        Public Property Profession As String = ""
        Public Property RadioTelephoneNumber As String = ""
        Public Property ReferredBy As String = ""
        Public Property Spouse As String = ""
        Public Property Subject As String = ""
        Public Property Suffix As String = ""
        Public Property TTYTDDTelephoneNumber As String = ""
        Public Property TelexNumber As String = ""
        Public Property Title As String = ""
        Public Property User1 As String = ""
        Public Property User2 As String = ""
        Public Property User3 As String = ""
        Public Property User4 As String = ""
        Public Property WebPage As String = ""

        Friend Sub New(ByVal Store_Application As Application, ByVal Element As XElement)
            Outlook_Application = Store_Application
            Contact_Element = Element
            For Each Field In Standard_Fields()
                Dim Field_Element = Element.Element(Field.Name)
                If Field_Element IsNot Nothing Then Field.SetValue(Me, Convert.ChangeType(Field_Element.Value, Field.PropertyType, CultureInfo.InvariantCulture))
            Next
            UserProperties = New UserProperties(Element.Elements("UserProperty"))
        End Sub

        ''' <summary>Writes this contact, with its user properties, into the store file.</summary>
        Public Sub Save()
            Dim Saved_Element As New XElement("Contact")
            For Each Field In Standard_Fields()
                Dim Field_Value = Field.GetValue(Me)
                If Not (Field_Value.Equals("") OrElse Field_Value.Equals(None_Date)) Then Saved_Element.Add(New XElement(Field.Name, To_Store_Text(Field_Value)))
            Next
            For Each Each_Property As UserProperty In UserProperties
                Saved_Element.Add(New XElement("UserProperty", New XAttribute("Name", Each_Property.Name), New XAttribute("Type", Each_Property.Type.ToString()), To_Store_Text(Each_Property.Value)))
            Next
            Contact_Element.ReplaceWith(Saved_Element)
            Contact_Element = Saved_Element
            Outlook_Application.Save_Store()
        End Sub

        Private Shared Function Standard_Fields() As IEnumerable(Of PropertyInfo)
            Return GetType(ContactItem).GetProperties().Where(Function(Field) Field.CanWrite)
        End Function

        Private Shared Function To_Store_Text(ByVal Value As Object) As String
            If TypeOf Value Is Date Then Return CDate(Value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            Return Convert.ToString(Value, CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace
