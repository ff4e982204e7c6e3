' Stand-in for the outside safe contact wrapper: it reads and writes the wrapped contact's
' guarded fields straight through, and saves the wrapped contact.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Outlook

Namespace evsaLio341

    <ProgId("evsaLio341.evsaLio34ContactItem")>
    Public Class evsaLio34ContactItem
        Public Property Item As ContactItem

        Public Property Body As String
            Get
                Return Item.Body
            End Get
            Set(ByVal Value As String)
                Item.Body = Value
            End Set
        End Property

        Public Property Email1Address As String
            Get
                Return Item.Email1Address
            End Get
            Set(ByVal Value As String)
                Item.Email1Address = Value
            End Set
        End Property

        Public Property Email2Address As String
            Get
                Return Item.Email2Address
            End Get
            Set(ByVal Value As String)
                Item.Email2Address = Value
            End Set
        End Property

        Public Property Email3Address As String
            Get
                Return Item.Email3Address
            End Get
            Set(ByVal Value As String)
                Item.Email3Address = Value
            End Set
        End Property

        Public Property FullName As String
            Get
                Return Item.FullName
            End Get
            Set(ByVal Value As String)
                Item.FullName = Value
            End Set
        End Property

        Public Property NetMeetingAlias As String
            Get
                Return Item.NetMeetingAlias
            End Get
            Set(ByVal Value As String)
                Item.NetMeetingAlias = Value
            End Set
        End Property

        Public Property ReferredBy As String
            Get
                Return Item.ReferredBy
            End Get
            Set(ByVal Value As String)
                Item.ReferredBy = Value
            End Set
        End Property

        Public Sub Save()
            Item.Save()
        End Sub
    End Class

End Namespace

Namespace eSuite341

    <ProgId("eSuite341.eSuite34ContactItem")>
    Public Class eSuite34ContactItem
        Inherits evsaLio341.evsaLio34ContactItem
    End Class

End Namespace
