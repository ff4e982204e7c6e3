' Stand-in for Outlook (Microsoft.Office.Interop.Outlook): Outlook is a host program that these
' machines lack. The application works on a plain XML store named by the environment variable
' OUTLOOK_STORE, which it loads when it is created.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlUserPropertyType
        olText = 1
        olNumber = 3
        olDateTime = 5
        olYesNo = 6
        olDuration = 7
        olKeywords = 11
        olPercent = 12
        olCurrency = 14
        olFormula = 18
        olCombination = 19
    End Enum

    Public Enum OlObjectClass
        olContact = 40
        olDistributionList = 69
    End Enum

    Public Enum OlPane
        olFolderList = 2
    End Enum

    <ProgId("Outlook.Application")>
    Public Class Application
        Private ReadOnly Store_Path As String = Environment.GetEnvironmentVariable("OUTLOOK_STORE")
        Private ReadOnly Store_Document As XDocument = XDocument.Load(Store_Path)
        Private ReadOnly Folders As New List(Of MAPIFolder)

        Public Sub New()
            For Each Folder_Element In Store_Document.Root.Elements("Folder")
                Folders.Add(New MAPIFolder(Me, Folder_Element))
            Next
        End Sub

        ''' <summary>The stand-in has no window of its own.</summary>
        Public Function ActiveWindow() As Object
            ' Always Nothing here; Outlook gives its active Explorer or Inspector window when one
            ' is open.
            Return Nothing
        End Function

        Public Function ActiveExplorer() As Explorer
            Return New Explorer()
        End Function

        Public Function GetNamespace(ByVal Type As String) As [NameSpace]
            Return New [NameSpace](Folders)
        End Function

        ''' <summary>
        ''' Empty here; Outlook closes itself on Quit.
        ''' </summary>
        Public Sub Quit()
        End Sub

        ''' <summary>Writes the whole store back to its file.</summary>
        Friend Sub Save_Store()
            Store_Document.Save(Store_Path)
        End Sub
    End Class

    Public Class Explorer
        ''' <summary>
        ''' Empty here; Outlook shows the explorer window.
        ''' </summary>
        Public Sub Display()
        End Sub

        Public Sub ShowPane(ByVal Pane As OlPane, ByVal Visible As Boolean)
        End Sub
    End Class

    Public Class [NameSpace]
        Private ReadOnly Folders As List(Of MAPIFolder)

        Friend Sub New(ByVal Store_Folders As List(Of MAPIFolder))
            Folders = Store_Folders
        End Sub

        Public Sub Logon(Optional ByVal Profile As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal ShowDialog As Object = Nothing, Optional ByVal NewSession As Object = Nothing)
        End Sub

        Public Function GetFolderFromID(ByVal EntryIDFolder As String, Optional ByVal EntryIDStore As Object = Nothing) As MAPIFolder
            For Each Folder In Folders
                ' Here the store ID must equal the folder's, and an omitted one compares as empty
                ' text; Outlook searches the default store when none is given.
                If Folder.EntryID = EntryIDFolder AndAlso Folder.StoreID = CStr(EntryIDStore) Then Return Folder
            Next
            Throw New COMException("The folder " & EntryIDFolder & " is not in the store.")
        End Function

        ''' <summary>Lists the store's folders in a modal dialog; Nothing when the user cancels.</summary>
        Public Function PickFolder() As MAPIFolder
            Using Dialog As New System.Windows.Forms.Form(), FolderList As New System.Windows.Forms.ListBox(),
                  OK As New System.Windows.Forms.Button(), Cancel As New System.Windows.Forms.Button()
                Dialog.Text = "Select Folder"
                Dialog.ClientSize = New System.Drawing.Size(260, 230)
                FolderList.Name = "FolderList"
                FolderList.SetBounds(10, 10, 240, 180)
                For Each Folder In Folders
                    FolderList.Items.Add(Folder.Name)
                Next
                OK.Text = "OK"
                OK.DialogResult = System.Windows.Forms.DialogResult.OK
                OK.SetBounds(90, 198, 75, 23)
                Cancel.Text = "Cancel"
                Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Cancel.SetBounds(175, 198, 75, 23)
                Dialog.Controls.AddRange({FolderList, OK, Cancel})
                Dialog.AcceptButton = OK
                Dialog.CancelButton = Cancel
                If Dialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK OrElse FolderList.SelectedIndex < 0 Then Return Nothing
                Return Folders(FolderList.SelectedIndex)
            End Using
        End Function
    End Class

End Namespace
