' Stand-in for Outlook (Microsoft.Office.Interop.Outlook): the user properties of a contact.
Imports System.Globalization

Namespace Microsoft.Office.Interop.Outlook

    Public Class UserProperties
        Implements IEnumerable

        Friend ReadOnly Properties As New List(Of UserProperty)

        Friend Sub New(ByVal Property_Elements As IEnumerable(Of XElement))
            For Each Property_Element In Property_Elements
                Dim Type = CType([Enum].Parse(GetType(OlUserPropertyType), Property_Element.@Type), OlUserPropertyType)
                Properties.Add(New UserProperty(Me, Property_Element.@Name, Type, From_Store_Text(Property_Element.Value, Type)))
            Next
        End Sub

        ''' <summary>The property of that name, whatever its case; Nothing when there is none.</summary>
        Public Function Find(ByVal Name As String, Optional ByVal Custom As Object = Nothing) As UserProperty
            Return Properties.Find(Function(Each_Property) String.Equals(Each_Property.Name, Name, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' AddToFolderFields and DisplayFormat are ignored here; in Outlook, AddToFolderFields,
        ''' True by default, also adds the field to the folder's fields.
        ''' </summary>
        Public Function Add(ByVal Name As String, ByVal Type As OlUserPropertyType, Optional ByVal AddToFolderFields As Object = Nothing, Optional ByVal DisplayFormat As Object = Nothing) As UserProperty
            Dim Blank_Value As Object = ""
            Select Case Type
                Case OlUserPropertyType.olDateTime : Blank_Value = ContactItem.None_Date
                Case OlUserPropertyType.olNumber, OlUserPropertyType.olPercent, OlUserPropertyType.olCurrency, OlUserPropertyType.olDuration : Blank_Value = 0.0
                Case OlUserPropertyType.olYesNo : Blank_Value = False
            End Select
            Dim New_Property As New UserProperty(Me, Name, Type, Blank_Value)
            Properties.Add(New_Property)
            Return New_Property
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Properties.ToList().GetEnumerator()
        End Function

        ''' <summary>Reads a stored value as its type; text that does not fit the type stays text.</summary>
        Private Shared Function From_Store_Text(ByVal Text As String, ByVal Type As OlUserPropertyType) As Object
            Dim Number As Double, Moment As Date, Flag As Boolean
            Select Case Type
                Case OlUserPropertyType.olDateTime
                    If Date.TryParse(Text, CultureInfo.InvariantCulture, DateTimeStyles.None, Moment) Then Return Moment
                Case OlUserPropertyType.olNumber, OlUserPropertyType.olPercent, OlUserPropertyType.olCurrency, OlUserPropertyType.olDuration
                    If Double.TryParse(Text, NumberStyles.Float, CultureInfo.InvariantCulture, Number) Then Return Number
                Case OlUserPropertyType.olYesNo
                    If Boolean.TryParse(Text, Flag) Then Return Flag
            End Select
            Return Text
        End Function
    End Class

    Public Class UserProperty
        Private ReadOnly Owner As UserProperties
        Public ReadOnly Property Name As String
        Public ReadOnly Property Type As OlUserPropertyType
        Public Property Value As Object

        Friend Sub New(ByVal Owner_Properties As UserProperties, ByVal Property_Name As String, ByVal Property_Type As OlUserPropertyType, ByVal Property_Value As Object)
            Owner = Owner_Properties
            Name = Property_Name
            Type = Property_Type
            Value = Property_Value
        End Sub

        ''' <summary>Removes the property from its contact; the contact keeps the change once saved.</summary>
        Public Sub Delete()
            Owner.Properties.Remove(Me)
        End Sub
    End Class

End Namespace
