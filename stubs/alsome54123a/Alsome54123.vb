' Stand-in for the outside licensing library alsome54123a. Its licence server cannot be had, so
' no licence can be activated: every key entered is refused and no key is ever made. The trial
' lasts 30 days from the first run, with its modification counter, under the hidden key
' HKEY_CURRENT_USER\<varMy_Hidden_Root>\<varMy_Hidden_Register>. No address is ever contacted.
Imports Microsoft.Win32

Namespace alsome54123a

    Public Enum licStatus
        notvalid
        trial
        valid
        LICENSE_OK = valid
    End Enum

    Public Class Alsome54123
        Private Const Trial_Days As Integer = 30

        ' The settings are kept as given; the encryption words stay as they are and are never read.
        Public varMy_Hidden_Root As String
        Public HostToConnectTo As String
        Public PortNumber As Integer
        Public varProductVersionNumber As String
        Public varMy_Hidden_Register As String
        Public varMy_Extension_Register As String
        Public varEncryptionKeyword As String
        Public varEncryptionWordString1 As String
        Public varEncryptionWordString2 As String
        Public varProductID As Integer
        Public varLicense_Prime_Number As Integer
        Public varInit_Counter_Value As Integer
        Public varRegistrationPage As String
        Public varSoftwareHeading As String

        Private Function Open_Hidden_Key(Optional ByVal Writable As Boolean = False) As RegistryKey
            Return Registry.CurrentUser.OpenSubKey(varMy_Hidden_Root & "\" & varMy_Hidden_Register, Writable)
        End Function

        Public Function Check_If_Software_Already_Installed() As Boolean
            Using Hidden_Key = Open_Hidden_Key()
                Return Hidden_Key IsNot Nothing
            End Using
        End Function

        ''' <summary>Starts the trial: the date of the first run and a full modification counter.</summary>
        Public Sub Create_Hidden_Key()
            Using Hidden_Key = Registry.CurrentUser.CreateSubKey(varMy_Hidden_Root & "\" & varMy_Hidden_Register)
                Hidden_Key.SetValue("FirstRun", Date.Today.ToString("yyyy-MM-dd"))
                Hidden_Key.SetValue("Counter", varInit_Counter_Value)
            End Using
        End Sub

        ''' <summary>A trial while the hidden key exists and its period lasts; never valid.</summary>
        Public Function Is_License_Valid() As licStatus
            If Check_If_Software_Already_Installed() AndAlso Days_Until_Dead() > 0 Then Return licStatus.trial
            Return licStatus.notvalid
        End Function

        Public Function Days_Until_Dead() As Integer
            Using Hidden_Key = Open_Hidden_Key()
                Return Trial_Days - (Date.Today - Date.Parse(CStr(Hidden_Key.GetValue("FirstRun")))).Days
            End Using
        End Function

        Public Function Counter_Remain() As Integer
            Using Hidden_Key = Open_Hidden_Key()
                If Hidden_Key Is Nothing Then Return 0
                Return CInt(Hidden_Key.GetValue("Counter", 0))
            End Using
        End Function

        Public Sub Decrease_Counter()
            Dim Remaining = Counter_Remain()
            Using Hidden_Key = Open_Hidden_Key(True)
                Hidden_Key.SetValue("Counter", Remaining - 1)
            End Using
        End Sub

        Public Sub Enter_License()
            Ask_For_License()
        End Sub

        Public Sub Manual_Enter_License()
            Ask_For_License()
        End Sub

        ''' <summary>Asks for a licence key and reports the licence server's refusal; nothing changes.</summary>
        Private Sub Ask_For_License()
            If InputBox("Enter your license key:", varSoftwareHeading) <> "" Then
                MsgBox("The license server refused this license key. Your license was not activated.")
            End If
        End Sub
    End Class

End Namespace
