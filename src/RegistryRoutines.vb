''' <summary>
''' All per-user settings go through two primitives: regQuery_A_Key reads and regCreate_Key_Value
''' writes, both always under HKEY_CURRENT_USER\Software\DataFieldsMgr4Outlook. The numbered
''' accessors (Get_Application_Registry_Data / Set_Registry_Data) and the name-based activity
''' accessors (Get_Activities_Data / Set_Activity_Data) are thin wrappers that only choose the value
''' name. Every primitive shows a message box on failure instead of throwing, so callers see an
''' empty or default result rather than an exception.
''' </summary>
Friend Module RegistryRoutines

    '--------------------------- SOME WinAPI DEFINITIONS TO SWITCH ON OR OFF BECAUSE OF SHOWINTASKBAR PROPERTY BUG OF VB THAT KEEPS THE ALWAYS ON TOP FORM ON THE TOP EVEN WHEN NOT ACTIVE!
    Private Const HWND_TOPMOST As Short = -1
    Private Const HWND_NOTOPMOST As Short = -2
    Private Const SWP_NOSIZE As Short = &H1S
    Private Const SWP_NOMOVE As Short = &H2S

    'This will control the stay-on-top of the form the option of this system has!

    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    '-------------------------------------- End of Code

    '----------------------------- Most current code for accessing the Windows Registry accessible to Visual Basic 6-----------------------
    Private m_lngRetVal As Integer

    Private Const REG_NONE = 0
    Private Const REG_SZ = 1
    Private Const REG_EXPAND_SZ = 2
    Private Const REG_BINARY = 3
    Private Const REG_DWORD = 4
    Private Const REG_DWORD_LITTLE_ENDIAN = 4
    Private Const REG_DWORD_BIG_ENDIAN = 5
    Private Const REG_LINK = 6
    Private Const REG_MULTI_SZ = 7
    Private Const REG_RESOURCE_LIST = 8
    Private Const REG_FULL_RESOURCE_DESCRIPTOR = 9
    Private Const REG_RESOURCE_REQUIREMENTS_LIST = 10


    Private Const KEY_QUERY_VALUE = 1
    Private Const KEY_SET_VALUE = 2
    Private Const KEY_CREATE_SUB_KEY = 4
    Private Const KEY_ENUMERATE_SUB_KEYS = 8
    Private Const KEY_NOTIFY = 16
    Private Const KEY_CREATE_LINK = 32
    Private Const KEY_ALL_ACCESS = 63

    'These are the registry keys:
    Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
    ''' <summary>
    ''' Every method here assigns this root to lngRootKey, but the registry calls themselves go
    ''' through Microsoft.Win32.Registry.CurrentUser directly.
    ''' </summary>
    Public Const HKEY_CURRENT_USER As Integer = &H80000001
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Public Const HKEY_USERS As Integer = &H80000003
    Public Const HKEY_PERFORMANCE_DATA As Integer = &H80000004
    Public Const HKEY_CURRENT_CONFIG As Integer = &H80000005
    Public Const HKEY_DYN_DATA As Integer = &H80000006

    Private Const ERROR_SUCCESS As Integer = 0
    Private Const ERROR_ACCESS_DENIED As Integer = 5
    Private Const ERROR_NO_MORE_ITEMS As Integer = 259

    ''' <summary>
    ''' Relative path under HKEY_CURRENT_USER of the single key that holds every value named below,
    ''' plus the arbitrary activity names passed to Set_Activity_Data.
    ''' </summary>
    Private Const PersonalCRM1 As String = "Software\DataFieldsMgr4Outlook"
    '  Contains key strings for folders we are to look up!
    Private Const Folder_Name As String = "FolderName" 'Will be "Folder_Name & 1"
    Private Const Folder_EntryID As String = "FolderEntryID" 'Will be "Folder_EntryId & 1
    Private Const Folder_StoreID As String = "FolderStoreID" 'Will be "Folder_StoreID & 1
    Private Const Our_Home_Directory As String = "HomeDir" ' Used to record title and path series used!
    Private Const frmStandardFieldWidth1 As String = "stdw1"
    Private Const frmStandardFieldWidth2 As String = "stdw2"
    Private Const frmUserFieldWidth1 As String = "usrw1"
    Private Const frmUserFieldWidth2 As String = "usrw2"
    ''' <summary>
    ''' Value names for the e-mail validation options, written through codes 30 to 33 of
    ''' Set_Registry_Data. They are stored as whatever string the caller passes, so any timeout
    ''' parsing happens in the caller.
    ''' </summary>
    Private Const EmailValidationAddress As String = "emlvaladd" : Private Const EmailValidationLevel As String = "emlvallevel" : Private Const EmailValidationDNSTimeout As String = "emlvaldns" : Private Const EmailValidationSMTPTimeout As String = "emlvalsmtp"

    ''' <summary>
    ''' Value names for codes 20 and 21, which remember which field and field type were last chosen.
    ''' </summary>
    Private Const LastField As String = "lstfield" : Private Const LastFieldType As String = "lstfieldtype" ' For use to find out the last field selected in the SelectADateCalender 9-10-2002

    Private Const REG_OPTION_NON_VOLATILE As Integer = 0 'Key is preserved when system is rebooted.
    Private Const REG_OPTION_VOLATILE As Integer = 1 'Key is not preserved when system is rebooted.

    '------------------------------ Code to improve registry code (not use so much global parameters!)-----------------------
    Public Function regDoes_Key_Exist(ByVal lngRootKey As Integer, ByVal strRegKeyPath As String) As Boolean
        ' lngRootKey is not consulted. strRegKeyPath is opened as a subkey of HKEY_CURRENT_USER.
        Dim objTestforFailure As Object
        Dim My_Main_Registry_Key As Microsoft.Win32.RegistryKey

        My_Main_Registry_Key = Microsoft.Win32.Registry.CurrentUser
        Try
            objTestforFailure = My_Main_Registry_Key.OpenSubKey(strRegKeyPath)
            If objTestforFailure Is Nothing Then
                regDoes_Key_Exist = False
                Exit Function
            Else
                objTestforFailure.Close()
                regDoes_Key_Exist = True
            End If
        Catch ex As Exception
            MsgBox("Error on reg_Does_Key_Exists: " & ex.Message)
        End Try
    End Function ' -MOVED HERE FROM PAGE_UTILITIES- 11/29/03

    ''' <summary>
    ''' lngRootKey is ignored and the lookup is always under HKEY_CURRENT_USER. A missing key, a
    ''' missing value and any exception all return "", so callers cannot tell an unset value from
    ''' one stored as an empty string.
    ''' </summary>
    Public Function regQuery_A_Key(ByVal lngRootKey As Integer, ByVal strRegKeyPath As String, ByVal strRegSubKey As String) As Object
        Dim objReadRawRegistry As Object
        Dim My_Main_Registry_Key As Microsoft.Win32.RegistryKey
        Dim My_Sub_Registry_Key As Microsoft.Win32.RegistryKey


        My_Main_Registry_Key = Microsoft.Win32.Registry.CurrentUser
        Try

            My_Sub_Registry_Key = My_Main_Registry_Key.OpenSubKey(strRegKeyPath)
            If My_Sub_Registry_Key Is Nothing Then
                'No KEY IS PRESENT SINCE PATH IS NOT FOUND!
                regQuery_A_Key = ""
                Exit Function
            End If
            objReadRawRegistry = My_Sub_Registry_Key.GetValue(strRegSubKey)
            My_Sub_Registry_Key.Close()

            If objReadRawRegistry Is Nothing Then
                'No KEY IS PRESENT SINCE ITEM IS NOT FOUND!
                regQuery_A_Key = ""
                Exit Function
            Else
                ' Non-string values are turned into text here. For example, a DWORD holding 5
                ' comes back as "5".
                regQuery_A_Key = CStr(objReadRawRegistry)
                Exit Function
            End If
        Catch ex As Exception
            MsgBox("Error on regQuery_A_Key: " & ex.Message)
            regQuery_A_Key = ""
        End Try
        Exit Function

    End Function ' -MOVED HERE FROM PAGE_UTILITIES- 11/29/03

    'Open/Creates a Registry Key
    Public Sub regCreate_Key_Value(ByVal lngRootKey As Integer, ByVal strRegKeyPath As String, ByVal strRegSubKey As String, ByRef varRegData As Object)
        '------------------------------ New registry code added 09-24-2002---------------------------------

        Dim My_Main_Registry_Key As Microsoft.Win32.RegistryKey
        My_Main_Registry_Key = Microsoft.Win32.Registry.CurrentUser
        Try
            My_Main_Registry_Key = My_Main_Registry_Key.CreateSubKey(strRegKeyPath)
            My_Main_Registry_Key.SetValue(strRegSubKey, varRegData)
            My_Main_Registry_Key.Close()
        Catch ex As Exception
            MsgBox("Error on Create_Key_Value: " & ex.Message)
        End Try

    End Sub ' -MOVED HERE FROM PAGE_UTILITIES- 11/29/03

    Public Sub Create_Temporary_Registry_Keys()

        On Error GoTo Registry_Error

        Dim varDoesKeyExist As Object
        Dim strRegKeyPath As String = ""
        Dim lngRegType As Integer
        Dim lngRootKey As Integer
        lngRootKey = HKEY_CURRENT_USER
Registry_Exit:
        Exit Sub
Registry_Error:
        MsgBox("Error Creating Temporary Keys. Error: " & Err.Description)
        Resume Registry_Exit
    End Sub '-MOVED FROM PAGE_UTILITIES 11/29/03-

    ''' <summary>
    ''' Maps a numeric code to a value name under the settings key. Only the codes 3, 4, 5, 7, 10 to
    ''' 13, 20, 21 and 30 to 33 are recognised, and they match Set_Registry_Data one for one. For
    ''' example, 31 reads "emlvallevel". A known code whose value was never written returns "". An
    ''' unknown code shows a message and returns Nothing.
    ''' </summary>
    Public Function Get_Application_Registry_Data(ByRef Data_Number As Integer) As String

        Dim lngRootKey As Integer
        lngRootKey = HKEY_CURRENT_USER

        Select Case Data_Number

            Case 3 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, Folder_Name))
            Case 4 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, Folder_EntryID))
            Case 5 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, Folder_StoreID))
            Case 7 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, Our_Home_Directory))
            Case 10 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, frmStandardFieldWidth1))
            Case 11 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, frmStandardFieldWidth2))
            Case 12 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, frmUserFieldWidth1))
            Case 13 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, frmUserFieldWidth2))
            Case 20 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, LastField))
            Case 21 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, LastFieldType))
            Case 30 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, EmailValidationAddress))
            Case 31 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, EmailValidationLevel))
            Case 32 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, EmailValidationDNSTimeout))
            Case 33 : Get_Application_Registry_Data = CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, EmailValidationSMTPTimeout))
            Case Else : MsgBox("Get Registry " & Data_Number & " Failed.")
        End Select

    End Function  '-MOVED FROM PAGE_UTILITIES 11/29/03-

    ''' <summary>
    ''' Write-side twin of Get_Application_Registry_Data; each code must map to the same value name
    ''' here as there, or a saved setting is read back from the wrong name. An unknown code writes
    ''' nothing and only shows a message.
    ''' </summary>
    Public Sub Set_Registry_Data(ByRef Data_Number As Integer, ByRef strData As String)

        Dim lngRootKey As Integer
        lngRootKey = HKEY_CURRENT_USER

        Select Case Data_Number

            Case 3 : regCreate_Key_Value(lngRootKey, PersonalCRM1, Folder_Name, strData)
            Case 4 : regCreate_Key_Value(lngRootKey, PersonalCRM1, Folder_EntryID, strData)
            Case 5 : regCreate_Key_Value(lngRootKey, PersonalCRM1, Folder_StoreID, strData)
            Case 7 : regCreate_Key_Value(lngRootKey, PersonalCRM1, Our_Home_Directory, strData)
            Case 10 : regCreate_Key_Value(lngRootKey, PersonalCRM1, frmStandardFieldWidth1, strData)
            Case 11 : regCreate_Key_Value(lngRootKey, PersonalCRM1, frmStandardFieldWidth2, strData)
            Case 12 : regCreate_Key_Value(lngRootKey, PersonalCRM1, frmUserFieldWidth1, strData)
            Case 13 : regCreate_Key_Value(lngRootKey, PersonalCRM1, frmUserFieldWidth2, strData)
            Case 20 : regCreate_Key_Value(lngRootKey, PersonalCRM1, LastField, strData)
            Case 21 : regCreate_Key_Value(lngRootKey, PersonalCRM1, LastFieldType, strData)
            Case 30 : regCreate_Key_Value(lngRootKey, PersonalCRM1, EmailValidationAddress, strData)
            Case 31 : regCreate_Key_Value(lngRootKey, PersonalCRM1, EmailValidationLevel, strData)
            Case 32 : regCreate_Key_Value(lngRootKey, PersonalCRM1, EmailValidationDNSTimeout, strData)
            Case 33 : regCreate_Key_Value(lngRootKey, PersonalCRM1, EmailValidationSMTPTimeout, strData)
            Case Else : MsgBox("Set Registry " & Data_Number & " Failed.")

        End Select
    End Sub ' -MOVED FROM PAGE_UTILITIES 11/29/03-

    ''' <summary>
    ''' Activity_Name is converted to text and used directly as the value name. Only the exact
    ''' string "1" yields 1. A missing value, "0", "01" or "True" all yield 0, so Set_Activity_Data
    ''' must be given "1" to mark an activity as set.
    ''' </summary>
    Public Function Get_Activities_Data(ByRef Activity_Name As Object) As Short
        '-- Function retrieves any values stored in the registry

        Dim lngRootKey As Integer
        lngRootKey = HKEY_CURRENT_USER

        If CStr(regQuery_A_Key(lngRootKey, PersonalCRM1, CStr(Activity_Name))) = "1" Then
            Get_Activities_Data = 1 ' Set do not show it as success.
        Else
            Get_Activities_Data = 0
        End If

    End Function  ' -MOVED FROM PAGE_UTILITIES 11/29/03-

    ''' <summary>
    ''' Reads a machine-wide value under HKEY_LOCAL_MACHINE rather than the per-user key. Every
    ''' failure path returns 0, so 0 means "unknown or not installed".
    ''' </summary>
    Public Function Get_ACT_Version_Number() As Short

        Dim varACT_Version_Data As Object
        Dim My_ACT_Version_Registry_Key As Microsoft.Win32.RegistryKey
        Dim My_Main_ACT_Version_Registry_Key As Microsoft.Win32.RegistryKey
        Dim strRegKeyPath As String = "SOFTWARE\ACT\Act7Updater"
        Dim iVersion As Short

        My_Main_ACT_Version_Registry_Key = Microsoft.Win32.Registry.LocalMachine
        Try
            My_ACT_Version_Registry_Key = My_Main_ACT_Version_Registry_Key.OpenSubKey(strRegKeyPath)
            ' If the key is absent, OpenSubKey gives Nothing and this call throws; the Catch below
            ' turns that into a result of 0.
            varACT_Version_Data = My_ACT_Version_Registry_Key.GetValue("LastAppliedUpdateVersion")
            My_ACT_Version_Registry_Key.Close()

            If varACT_Version_Data Is Nothing Then
                Return 0
            End If

            ' Only the first character of the stored text is used. For example, "7.0.1" gives 7
            ' and "12.0" gives 1. A first character that is not a digit makes CInt throw, which
            ' also returns 0.
            iVersion = CInt(Left(CStr(varACT_Version_Data), 1))
            Return iVersion
        Catch ex As Exception
            Return 0
        End Try


    End Function ' -MOVED HERE FROM PAGE_UTILITIES- 11/29/03

    ''' <summary>
    ''' Writes under the same settings key as the numbered codes, so an activity name that equals
    ''' one of the constant value names (for example "lstfield") overwrites that setting.
    ''' </summary>
    Public Sub Set_Activity_Data(ByRef Registry_Name As Object, ByRef strData As Object)
        '-- Code to write to the registry settings

        '-- We can now enter in our data
        Dim lngRootKey As Integer
        lngRootKey = HKEY_CURRENT_USER

        regCreate_Key_Value(lngRootKey, PersonalCRM1, CStr(Registry_Name), strData)
    End Sub ' -MOVED HERE FROM PAGE_UTILITIES- 11/29/03

    Public Sub StayOnTop(ByRef frm As System.Windows.Forms.Form)
        ' SWP_NOMOVE Or SWP_NOSIZE (value 3) makes Windows ignore the zero position and size, so
        ' only the Z-order changes. The Short constant -1 widens to the Integer -1 that
        ' SetWindowPos expects.
        Call SetWindowPos(frm.Handle.ToInt32, HWND_TOPMOST, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE)
    End Sub

    Public Sub StayNormal(ByRef frm As System.Windows.Forms.Form)
        ' Counterpart of StayOnTop: it drops the topmost flag while keeping the form's position
        ' and size, by the same flag combination.
        Call SetWindowPos(frm.Handle.ToInt32, HWND_NOTOPMOST, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE)
    End Sub

    ''' <summary>
    ''' Fills the shared license manager object and the module-level Software_Heading and
    ''' Reseller_Page_Name. It must run before any code that reads those fields.
    ''' Variable_Name_Location is advanced before each group of assignments, so the error message
    ''' reports the last checkpoint reached. For example, a failure while reading the file version
    ''' reports "0004".
    ''' </summary>
    Public Sub Set_Registration_And_Encryption_Variables()

        '-------------------------------------- REGISTRATION AND ENCRYPTION AND REGISTRY VARIABLES -------------------------------------------------
        On Error GoTo Init_Error
        Dim Variable_Name_Location As String = "0001"
        With GlobalVariables.Our_License_Manager
            .varMy_Hidden_Root = "Software\Microsoft\Active Setup\Installed Components" '   --This is available for REGISTER and UNREGISTER windows (shows up blank) 1-10 char

            '   Web page communication
            Variable_Name_Location = "0002"  ' Checking Web communication variables
            .HostToConnectTo = "203.0.113.10" '   --Host Address to connect and transmit/receive
            Variable_Name_Location = "0003"  ' Checking Web communication variables
            .PortNumber = 80 '                  -- there are 65535 ports (we use port 80 normally for internet schenario and this is what should be used unless company absolutely uses another routing port-- should be numeric!

            '   License program special global variables
            Variable_Name_Location = "0004"  ' Checking Web communication variables
            .varProductVersionNumber = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart & "." & System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart & "." & System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileVersion
            Variable_Name_Location = "0005"  ' Checking Web communication variables
            .varMy_Hidden_Register = "{HIDDEN-REGISTER-KEY-PLACEHOLDER}" '--This is available for REGISTER window to be passed on after REGISTER window process is over.
            Variable_Name_Location = "0006"  ' Checking Web communication variables
            .varMy_Extension_Register = "{EXTENSION-REGISTER-KEY-PLACEHOLDER}" '--This is available for licensing after the REGISTER process is over as an extension to recover original registration page.
            Variable_Name_Location = "0007"  ' Checking Web communication variables
            .varEncryptionKeyword = "ENCRYPTION-KEYWORD-PLACEHOLDER" 'THIS IS THE MASTER ENCRYPTION EXCHANGE KEY THAT IS DIFFERENTIATED BY THE ACTUAL ENCRYPT WORD KEY
            Variable_Name_Location = "0008"  ' Checking Web communication variables
            .varEncryptionWordString1 = "ENCRYPTION-WORD-STRING-1-PLACEHOLDER"
            Variable_Name_Location = "0009"  ' Checking Web communication variables
            .varEncryptionWordString2 = "ENCRYPTION-WORD-STRING-2-PLACEHOLDER"  'DEPENDING ON THE VALUE -- a ABOVE DETERMINES WHICH OF THESE TWO STRINGS ARE USED.  -- OTHER WORDS MURPHY'S LAW OF THE INVERSE VALUES OF THE DIGITS THAT MAKE UP THA VALUE OF "A" WILL DETERMINE WHICH SET OF ENCRYPTION HEAVY LETTER STRINGS WILL BE USED!
            Variable_Name_Location = "0010"  ' Checking Web communication variables

            '       LICENSE MANAGER CONTROLS AND VARIABLES
            Variable_Name_Location = "0015"  ' Checking Web communication variables
            .varProductID = 469
            ' Software_Heading has to be assigned before the copy into .varSoftwareHeading at the
            ' end of the With block, or the form heading would receive the earlier value.
            Software_Heading = "Data Fields Manager for Outlook" ' DO NOT USE COMPANY OR SPELLING WILL NOT MATCH AND CAUSE MALFUNCTION
            .varLicense_Prime_Number = 503
            .varInit_Counter_Value = 100
            Variable_Name_Location = "0017"  ' Checking Web communication variables
            Reseller_Page_Name = "linkinfoDFM4Outlook.dat"
            Variable_Name_Location = "0018"  ' Checking Web communication variables
            .varRegistrationPage = "http://www.registration.example/manual-registration-form.htm"

            '       Form specifics
            .varSoftwareHeading = Software_Heading ' For the Form heading (take it off of the task bar)
        End With

Init_Exit:

        Exit Sub

' Reached on any failure above. The remaining assignments after the failing one are skipped, so
' the license manager can be left partly set. The error is cleared and the sub simply ends.
Init_Error:
        MsgBox("Error " & Variable_Name_Location & " on license procedure. Err: " & Err.Description)
        Err.Clear()

    End Sub ' -MOVED HERE FROM PAGE_UTILITIES- 11/29/03

    ''' <summary>
    ''' Items are separated by the five-character marker "-:::-", and item n is the text after the
    ''' n-th marker up to the next marker or the end. Text before the first marker is never
    ''' returned. For example, with "x-:::-A-:::-B", item 1 gives "A" and item 2 gives "B".
    ''' </summary>
    Public Function Get_Item_From_Coded_String(ByVal strNodeString As String, ByVal iItem_Number As Integer) As String

        '-- Function retrieves the start and end positions of the number
        '-- of fields contained in a coded string in order to return
        '-- a specific piece of data

        On Error GoTo Get_Error
        Dim iCounter As Integer
        Dim iStartPosition, iEndPosition As Integer

        '-- Set up to loop through the items in the string
        iStartPosition = 0
        ' The test sits at the bottom of the loop, so it always runs at least once; an item number
        ' of 0 or less therefore behaves like 1. Each pass finds the next marker and counts the
        ' item number down. For example, in "x-:::-A-:::-B" asking for item 2 finds markers at 2
        ' and then 8.
        Do
            iStartPosition = InStr(iStartPosition + 1, strNodeString, "-:::-", CompareMethod.Binary)
            iItem_Number = iItem_Number - 1
        Loop Until iItem_Number <= 0 Or iStartPosition = 0

        ' The search starts one past the chosen marker. Continuing the example, the search from 9
        ' finds nothing, so the end becomes Len + 1 = 14.
        iEndPosition = InStr(iStartPosition + 1, strNodeString, "-:::-", CompareMethod.Binary)

        ' A start of 0 means fewer markers than the requested item, or an empty input string;
        ' either way the result is "".
        If iStartPosition = 0 Then
            '-- No data in field
            Get_Item_From_Coded_String = ""
        Else
            If iEndPosition = 0 Then
                iEndPosition = Len(strNodeString) + 1
            End If
            ' Skips the 5 marker characters. In the example, Mid(s, 8 + 5, 14 - 8 - 5) = Mid(s,
            ' 13, 1) = "B". Two adjacent markers give an empty item.
            Get_Item_From_Coded_String = Mid(strNodeString, iStartPosition + 5, iEndPosition - iStartPosition - 5)
        End If

Get_Exit:
        Exit Function

Get_Error:
        MsgBox("Error: " & Err.Description)
        Resume Get_Exit

    End Function  '-MOVED FROM PAGE_UTILITIES 11/29/03-

End Module
