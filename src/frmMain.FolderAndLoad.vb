Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Buttons"

    ''' <summary>
    ''' Starts Outlook, lets the user pick a folder, rejects any folder whose default item type is
    ''' not a contact, then refills the field lists and saves the folder's name and IDs in registry
    ''' slots 3 to 5. The registry writes come last, so a cancelled pick, a wrong folder type or an
    ''' error keeps the previously saved folder for the next start.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' ***************************************************************
        ' Purpose:   To list the standard and user defined properties
        '            from one person to another
        ' Parameters: None
        ' Returns:
        '
        ' Initiated: January 6, 2004
        ' Revisions:
        '    3/4/07: minor revision to meet commenting guidelines
        ' ***************************************************************

        On Error GoTo Button1_Click_Error

        ' objActiveWindow is a late-bound Object, so the lower-case display call below is resolved
        ' only at run time.
        Dim objActiveWindow As Object
        Dim oPickedFolder As Microsoft.Office.Interop.Outlook.MAPIFolder

        StatusBar1.Panels(0).Text = "Starting Outlook"

        ' Returning here on False leaves the lists, the text boxes and the saved registry data
        ' unchanged.
        If Start_Outlook("", "") = False Then
            Exit Sub
        End If
        ' *********************************************************************
        ' Display the Microsoft Outlook client-based on the 
        ' active Explorer, or all explorers.  The work folder based on drag and drop onto
        ' any folder icon switches the current explorer to that folder, 
        ' therefore the active explorers argument works with drag and drop

        objActiveWindow = gOutlookApplication.ActiveWindow
        If objActiveWindow Is Nothing = False Then objActiveWindow.display
        StatusBar1.Panels(0).Text = "If the Outlook Folders do not show, click on the Outlook Icon."
        gOutlookApplication.ActiveExplorer.Display()
        gOutlookApplication.ActiveExplorer.ShowPane(Microsoft.Office.Interop.Outlook.OlPane.olFolderList, True)
        ' PickFolder returns Nothing when the user cancels the dialog, which ends the routine at
        ' the check below without clearing any list. The pick replaces gOutlookFolder only once it
        ' passes both checks, so the folder whose fields are listed stays the one processed.
        oPickedFolder = gOutlookNamespace.PickFolder
        ' The Outlook calls above bring Outlook's windows forward, so the form is reactivated and
        ' DoEvents lets it repaint before the slow field listing starts.
        Me.Activate()
        Me.Show()
        Application.DoEvents()
        If oPickedFolder Is Nothing = True Then
            Exit Sub
        End If
        ' Only a folder whose DefaultMessageClass is exactly "IPM.Contact" passes; a mail or
        ' calendar folder gets the message and an early exit with the old lists intact.
        If oPickedFolder.DefaultMessageClass = "IPM.Contact" Then

        Else
            MsgBox("Choose a Contact Folder Store")
            Exit Sub
        End If
        gOutlookFolder = oPickedFolder

        ' The text boxes take the new folder before listing starts, but the registry is written
        ' only after listing succeeds.
        txtFolderName.Text = gOutlookFolder.Name
        txtFolderEntryID.Text = gOutlookFolder.EntryID
        txtFolderStoreID.Text = gOutlookFolder.StoreID

        ' *********************************************************
        '  List the Available Standard Properties

        StatusBar1.Panels(0).Text = "Listing Standard Fields."
        ListViewDestinationField.Items.Clear()
        ListStandardFields.Items.Clear()
        ListUserDefinedFields.Items.Clear()

        StatusBar1.Panels(0).Text = "Listing User Defined Fields."
        ' The standard fields are listed before the user-defined analysis, whose argument of 10
        ' matches the message below saying that only the first 10 items are examined.
        ListStandardOutlookFields()

        ' *********************************************************
        '  List and Analyze the User Defined Properties

        Analyze_And_List_User_Defined_Fields(10)
        StatusBar1.Panels(0).Text = ""

        ' Each Chr(13) & Chr(10) pair is a carriage return and line feed, which splits the message
        ' into five lines.
        MsgBox("The user defined properties have been retrieved for the first 10 items in your folder." & Chr(13) & Chr(10) & "In general, only the user properties that have values are seen." & Chr(13) & Chr(10) & "If you would like to analyze the whole folder for user defined properties, use the " & Chr(13) & Chr(10) & "'Search the Whole Folder for User Defined Properties'" & Chr(13) & Chr(10) & "option in the Tools menu.")
        ' These slot numbers must stay the same as the ones frmMain_Load reads back with
        ' Get_Application_Registry_Data.
        Set_Registry_Data(3, txtFolderName.Text)
        Set_Registry_Data(4, txtFolderEntryID.Text)
        Set_Registry_Data(5, txtFolderStoreID.Text)
Button1_Click_Exit:
        Exit Sub

' Any runtime error above ends up here; resuming at the exit label clears the error and skips the
' registry writes, so a folder that was only partly listed is not remembered.
Button1_Click_Error:
        MsgBox("Failed retrieving contact folder. Error: " & Err.Description)
        Resume Button1_Click_Exit

    End Sub

#End Region

#Region "Form..."

    ''' <summary>
    ''' Loads reseller details, shows the form, turns the licence status into flags and messages,
    ''' then reopens the last saved folder and reselects the last field. frmContactViewScreen is
    ''' created only when this whole path completes, because every early exit jumps past it.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' *************************************************************************
        ' Purpose:  The purpose of this code is to start the form, retrieve application
        '           registry & set up data. With that being said the main risk of this code
        '           is that if things get changed in the registry or in the 
        '           files on disk that have registry & application setup 
        '           data then the program will not operate.
        ' Parameters: The object that controls the start of the program.
        '
        ' Initiated: January 6, 2004
        ' Modified:   1/12/2007 - Added the application instance, version and 
        '              build information to the form title.
        '             2/7/07: Minor revision to the treatment-of-internet-address code
        ' *************************************************************************

        ' *************************************************************************
        ' Purpose:   To retrieve the registry data, set up data
        '            for the program, along with the data retrieved
        '            from previous runs.
        ' Parameters: None. However data is retrieved from the registry and the file system.
        ' Returns:   None. However, the application-specific variables are set.
        ' *************************************************************************

        On Error GoTo Form_Load_Error

        Dim strStopPoint As String
        Dim strURL2 As String
        Dim strData As String

        ' frmMainInterface is assigned before any helper runs, so the helpers called below can
        ' already use it.
        frmMainInterface = Me
        Set_Registration_And_Encryption_Variables()

        Home_Directory = Get_Application_Registry_Data(7)
        strStopPoint = "1000053"

        strMy_Reseller_Info = Home_Directory & "\" & Reseller_Page_Name
        strStopPoint = "1000053a"

        ' If the reseller file exists, only its first line is read, and items 1 to 4 of that coded
        ' line become the reseller name and pages; otherwise fixed defaults are used.
        If System.IO.File.Exists(strMy_Reseller_Info) Then

            ' File number 1 is fixed, so it must not already be open when this runs; FileClose
            ' releases it right after the single LineInput, or in Form_Load_Error when that fails.
            FileOpen(1, strMy_Reseller_Info, OpenMode.Input)
            strData = LineInput(1)
            FileClose(1)

            Reseller_Pages.strReseller_Name = Get_Item_From_Coded_String(strData, 1)
            Reseller_Pages.strReseller_Home_Page = Get_Item_From_Coded_String(strData, 2)
            Reseller_Pages.strReseller_Product_Page = Get_Item_From_Coded_String(strData, 3)
            Reseller_Pages.strReseller_Purchase_Page_1_Users = Get_Item_From_Coded_String(strData, 4)

        Else
            Reseller_Pages.strReseller_Name = "Northwind Software Inc."
            Reseller_Pages.strReseller_Home_Page = "http://www.northwind-software.example"
            Reseller_Pages.strReseller_Product_Page = "http://www.northwind-software.example"
            Reseller_Pages.strReseller_Purchase_Page_1_Users = "http://www.northwind-software.example"

        End If

        ' *********************************************************************
        ' Display a web page or display the reseller page.
        ' Start the Windows default web browser and find out
        ' what licensing information is out there.
        ' *********************************************************************

        strStopPoint = "1000054"

        Me.Show()
        Application.DoEvents()

        ' The browser is started before Create_Hidden_Key, so if Process.Start fails, control
        ' jumps to the error handler and the key is not created.
        If Our_License_Manager.Check_If_Software_Already_Installed = False Then
            MsgBox("Data Fields Manager for Outlook will start your web browser to register this trial" & Chr(13) & Chr(10) & "Registering your evaluation anables you to receive FREE email support for the time of the evaluation.")

            strURL2 = "http://www.northwind-software.example/trial-activation.htm"
            System.Diagnostics.Process.Start(strURL2)

            ' *********************************************************************
            ' Hide the on-disk registry setting for the first run
            ' To support your licensed version you make need
            ' to remove this code, or make significant
            ' changes to the code if you are using any
            ' other licensing software.
            ' *********************************************************************
            Our_License_Manager.Create_Hidden_Key()

        End If

        ' Not valid sets neither flag, trial sets both, and valid sets only bolValidLicense; a
        ' status outside these three leaves both flags unchanged.
        Select Case Our_License_Manager.Is_License_Valid
            Case alsome54123a.licStatus.notvalid
                bolTemporary_License = False
                bolValidLicense = False
            Case alsome54123a.licStatus.trial
                bolTemporary_License = True
                bolValidLicense = True
            Case alsome54123a.licStatus.valid
                bolTemporary_License = False
                bolValidLicense = True
        End Select

        ' A trial whose Counter_Remain is zero or less is treated as invalid. For example, a trial
        ' with Counter_Remain at 0 clears both flags and gets the "Your license has expired!"
        ' screen instead of the countdown.
        If bolTemporary_License = True Then
            If Our_License_Manager.Counter_Remain <= 0 Then
                bolValidLicense = False
                bolTemporary_License = False
            End If
        End If

        ' Both welcome-screen branches use ShowDialog, so loading waits until the user closes that
        ' screen.
        If bolTemporary_License = True Then
            Dim sp As frmWelcomeScreen
            sp = New frmWelcomeScreen
            sp.txtExpirationMessage.Text = "Your Temporary License Expires In " & Our_License_Manager.Days_Until_Dead & " Days!"
            sp.ShowDialog()
            Me.Show()
            Application.DoEvents()
            strStopPoint = "1000057A"
            TextEval2.Text = "You have " & Our_License_Manager.Counter_Remain & " Data Fields Modifications Left."
            strStopPoint = "1000057B"

        Else
            If bolValidLicense = False Then
                Dim sp As frmWelcomeScreen
                sp = New frmWelcomeScreen
                sp.txtExpirationMessage.Text = "Your license has expired!"
                sp.ShowDialog()
                TextEval2.Text = "Your evaluation has expired!"
            Else
                ' This branch is reached only with a full licence, which hides the registration
                ' menu and the trial text.
                bolValidLicense = True
                bolTemporary_License = False
                mnuRegistration.Visible = False
                TextEval2.Visible = False
                Me.Height = Me.Height - 30
            End If

        End If

        ' These are the slots Button1_Click writes after a successful folder pick; an empty folder
        ' name means nothing was saved, so reopening the folder is skipped.
        txtFolderName.Text = Get_Application_Registry_Data(3)
        txtFolderEntryID.Text = Get_Application_Registry_Data(4)
        txtFolderStoreID.Text = Get_Application_Registry_Data(5)

        If txtFolderName.Text.Length > 0 Then
            Dim strEntryID As String = txtFolderEntryID.Text
            Dim strStoreID As String = txtFolderStoreID.Text

            StatusBar1.Panels(0).Text = "Starting Outlook"

            If Start_Outlook("", "") = False Then
                GoTo Form_Load_Exit
            End If

            ' Resume Next covers only the GetFolderFromID call, so a moved or deleted folder gives
            ' a message instead of the general handler; the handler is restored on both paths.
            On Error Resume Next
            gOutlookFolder = gOutlookNamespace.GetFolderFromID(strEntryID, strStoreID)
            If Err.Number <> 0 Or gOutlookFolder Is Nothing Then
                MsgBox("Failed to retrieve stored Outlook Folder. Re-select Outlook Folder.")

                On Error GoTo Form_Load_Error

                ' Leaving here skips the field reselection, the creation of frmContactViewScreen
                ' and the status-bar reset at the exit label.
                Exit Sub
            End If

            On Error GoTo Form_Load_Error

            StatusBar1.Panels(0).Text = "Listing Standard Fields."
            ' This is the same clearing and listing order as in Button1_Click, but without the
            ' contact-folder check or the registry writes.
            ListViewDestinationField.Items.Clear()
            ListStandardFields.Items.Clear()
            ListUserDefinedFields.Items.Clear()

            StatusBar1.Panels(0).Text = "Listing User Defined Fields."
            ListStandardOutlookFields()
            ' *********************************************************
            '  List and Analyze the User Defined Properties

            Analyze_And_List_User_Defined_Fields(10)
            StatusBar1.Panels(0).Text = ""

        End If

        ' Slots 20 and 21 hold the last chosen field name and its list flag; they are applied only
        ' after the lists are refilled, so the matching items can exist.
        txtFieldSelectedMain.Text = Get_Application_Registry_Data(20)
        txtUserPropertyFlag.Text = Get_Application_Registry_Data(21)

        Me.ToolTip1.SetToolTip(Me.ViewContacts, "View Contact standard and user properties.")

        Dim aItem As Windows.Forms.ListViewItem

        ' Only the first item whose text exactly equals the saved name is selected and scrolled
        ' into view, so a renamed field is not found.
        If txtUserPropertyFlag.Text = "Y" Then
            For Each aItem In ListUserDefinedFields.Items
                If aItem.Text = txtFieldSelectedMain.Text Then
                    aItem.Selected = True
                    aItem.EnsureVisible()
                    Exit For
                End If
            Next
        Else
            For Each aItem In ListStandardFields.Items
                If aItem.Text = txtFieldSelectedMain.Text Then
                    aItem.Selected = True
                    aItem.EnsureVisible()
                    Exit For
                End If
            Next

        End If

        ' This is created only once per load, after the lists are ready.
        frmContactViewScreen = New frmViewContacts

' Every path except the Exit Sub after a failed GetFolderFromID ends here and clears the status
' text left by the listing steps.
Form_Load_Exit:
        StatusBar1.Panels(0).Text = ""
        Exit Sub

' Resuming at the exit label clears the error, and the form stays open with whatever loaded before
' the failure.
Form_Load_Error:
        MsgBox("Error on form load. Error: " & Err.Description)
        FileClose(1)
        Resume Form_Load_Exit

    End Sub

#End Region

End Class
