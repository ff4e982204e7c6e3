' Stand-in for Outlook (Microsoft.Office.Interop.Outlook): a folder of the XML store and its items,
' the contacts and the distribution lists that a contact folder holds beside them.
Namespace Microsoft.Office.Interop.Outlook

    Public Class MAPIFolder
        Public ReadOnly Property Name As String
        Public ReadOnly Property EntryID As String
        Public ReadOnly Property StoreID As String
        Public ReadOnly Property DefaultMessageClass As String
        Public ReadOnly Property Items As Items

        Friend Sub New(ByVal Outlook_Application As Application, ByVal Folder_Element As XElement)
            Name = Folder_Element.@Name
            EntryID = Folder_Element.@EntryID
            StoreID = Folder_Element.@StoreID
            DefaultMessageClass = Folder_Element.@DefaultMessageClass
            Items = New Items(From Item_Element In Folder_Element.Elements() Select If(Item_Element.Name = "DistList", New DistListItem(), CObj(New ContactItem(Outlook_Application, Item_Element))))
        End Sub
    End Class

    ''' <summary>The items of a folder, counted from 1 as Outlook counts them.</summary>
    Public Class Items
        Implements IEnumerable

        Private ReadOnly Folder_Items As List(Of Object)

        Friend Sub New(ByVal Folder_Contents As IEnumerable(Of Object))
            Folder_Items = Folder_Contents.ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Folder_Items.Count
            End Get
        End Property

        Public Function Item(ByVal Index As Object) As Object
            Return Folder_Items(CInt(Index) - 1)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Folder_Items.GetEnumerator()
        End Function
    End Class

    ''' <summary>A distribution list: of its members the program reads only its class.</summary>
    Public Class DistListItem
        Public ReadOnly Property [Class] As OlObjectClass = OlObjectClass.olDistributionList
    End Class

End Namespace
