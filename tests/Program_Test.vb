Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Runs the program as it joins itself: a new registry and a new copy of the sample store for
''' each test, the real frmMain through its own Load, and a timer that answers the modal dialogs
''' the way a user would, keeping their texts in Messages. A dialog that offers a choice takes the
''' next of Answers (a button's text, a folder's name, or the text for an input box); without one
''' it gets Yes or OK.
''' </summary>
Public MustInherit Class Program_Test
    Protected Main As frmMain
    Protected Messages As List(Of String)
    Protected Answers As Queue(Of String)
    Protected Store_Path As String
    Protected Browser_Log As String
    Private ReadOnly Answered As New HashSet(Of Form)
    Private WithEvents Dialog_Timer As Timer

    <SetUp>
    Public Sub Start_Fresh()
        Registry.CurrentUser.DeleteSubKeyTree("Software", False)
        Dim Work_Folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Store_Path = Path.Combine(Work_Folder, "store.xml")
        File.Copy(Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", "..", "stubs", "Outlook", "sample-store.xml"), Store_Path)
        Browser_Log = Path.Combine(Work_Folder, "browser.log")
        Environment.SetEnvironmentVariable("OUTLOOK_STORE", Store_Path)
        Environment.SetEnvironmentVariable("BROWSER_LOG", Browser_Log)
        Messages = New List(Of String)
        Answers = New Queue(Of String)
        Dialog_Timer = New Timer With {.Interval = 10}
        Dialog_Timer.Start()
    End Sub

    <TearDown>
    Public Sub Close_Everything()
        If TestContext.CurrentContext.Result.Outcome.Status = Interfaces.TestStatus.Failed Then TestContext.WriteLine(String.Join(" | ", Messages))
        For Each Open_Form In Application.OpenForms.Cast(Of Form).ToList()
            Open_Form.Close()
        Next
        Dialog_Timer.Dispose()
    End Sub

    Protected Sub Start_Program()
        ' A new process starts without Outlook: the program's own global is cleared.
        GetType(frmMain).Assembly.GetType("Data_Fields_Manager_For_Outlook.GlobalVariables").GetField("gOutlookApplication").SetValue(Nothing, Nothing)
        Main = New frmMain()
        Main.Show()
        Application.DoEvents()
    End Sub

    Protected Sub Restart_Program()
        Main.Close()
        Start_Program()
    End Sub

    ''' <summary>Starts the program and picks the sample's contact folder, as most jobs begin.</summary>
    Protected Sub Start_With_Contacts()
        Start_Program()
        Answers.Enqueue("Contacts")
        Click("Button1")
    End Sub

    ''' <summary>Changes the "Contacts" folder of the store file before the program reads it.</summary>
    Protected Sub Change_Store(ByVal Change As Action(Of XElement))
        Dim Store = XDocument.Load(Store_Path)
        Change(Store.Root.Element("Folder"))
        Store.Save(Store_Path)
    End Sub

    Protected Function Find(Of T As Control)(ByVal Name As String, Optional ByVal Owner As Form = Nothing) As T
        Return CType((If(Owner, Main)).Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>Clicks the named button, first opening the tab that holds it.</summary>
    Protected Sub Click(ByVal Name As String, Optional ByVal Owner As Form = Nothing)
        Dim Target = Find(Of Button)(Name, Owner)
        If TypeOf Target.Parent Is TabPage Then CType(Target.Parent.Parent, TabControl).SelectedTab = CType(Target.Parent, TabPage)
        Target.PerformClick()
        Application.DoEvents()
    End Sub

    Protected Sub Type_Into(ByVal Name As String, ByVal Text As String)
        Find(Of Control)(Name).Text = Text
    End Sub

    Protected Sub Menu(ByVal ParamArray Path() As String)
        Dim Items = Main.Menu.MenuItems
        Dim Item As MenuItem = Nothing
        For Each Item_Text In Path
            Item = Items.Cast(Of MenuItem).First(Function(Each_Item) Each_Item.Text = Item_Text)
            Items = Item.MenuItems
        Next
        Item.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Selects the item of that text in the named list view alone, as a click would.</summary>
    Protected Sub Pick(ByVal List_Name As String, ByVal Text As String, Optional ByVal Owner As Form = Nothing)
        Dim List = Find(Of ListView)(List_Name, Owner)
        List.SelectedItems.Clear()
        List.Items.Cast(Of ListViewItem).First(Function(Item) Item.Text = Text).Selected = True
        Application.DoEvents()
    End Sub

    Protected Function Items_Of(ByVal List_Name As String) As String()
        Return Find(Of ListView)(List_Name).Items.Cast(Of ListViewItem).Select(Function(Item) Item.Text).ToArray()
    End Function

    Protected Function Contacts(Optional ByVal Folder As String = "Contacts") As IEnumerable(Of XElement)
        Return XDocument.Load(Store_Path).Root.Elements("Folder").First(Function(Each_Folder) Each_Folder.@Name = Folder).Elements("Contact")
    End Function

    ''' <summary>A standard field of every contact of the folder, "" where it is not stored.</summary>
    Protected Function Field_Values(ByVal Field As String) As String()
        Return Contacts().Select(Function(Contact) If(Contact.Element(Field)?.Value, "")).ToArray()
    End Function

    ''' <summary>A user property of every contact of the folder, Nothing where the contact lacks it.</summary>
    Protected Function User_Values(ByVal Name As String) As String()
        Return Contacts().Select(Function(Contact) Contact.Elements("UserProperty").FirstOrDefault(Function(Item) Item.@Name = Name)?.Value).ToArray()
    End Function

    ''' <summary>The browser stand-in's log, once it holds Count lines or five seconds have passed.</summary>
    Protected Function Browser_Lines(ByVal Count As Integer) As String()
        Dim Deadline = Date.Now.AddSeconds(5)
        Do
            Dim Lines = If(File.Exists(Browser_Log), File.ReadAllLines(Browser_Log), {})
            If Lines.Length >= Count OrElse Date.Now > Deadline Then Return Lines
            Threading.Thread.Sleep(50)
        Loop
    End Function

    Protected Function Settings_Value(ByVal Name As String) As Object
        Using Settings = Registry.CurrentUser.OpenSubKey("Software\DataFieldsMgr4Outlook")
            Return Settings?.GetValue(Name)
        End Using
    End Function

    Private Sub Dialog_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Dialog_Timer.Tick
        For Each Open_Form In Application.OpenForms.Cast(Of Form).ToList()
            If Open_Form.Modal AndAlso Open_Form.Visible AndAlso Answered.Add(Open_Form) Then Answer(Open_Form)
        Next
    End Sub

    Private Sub Answer(ByVal Dialog As Form)
        Dim Buttons = Dialog.Controls.OfType(Of Button).ToList()
        Dim Welcome = TryCast(Dialog, frmWelcomeScreen)
        If Welcome IsNot Nothing Then
            Messages.Add(Welcome.txtExpirationMessage.Text)
            Welcome.Continue.PerformClick()
            Return
        End If
        If Dialog.GetType().Name = "MessageBoxForm" Then
            Messages.Add(CStr(Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialog)))
        Else
            Messages.Add(String.Join(" ", Dialog.Controls.OfType(Of Label).Select(Function(Prompt) Prompt.Text)))
        End If
        Dim Choice = "OK"
        If Buttons.Count > 1 Then Choice = If(Answers.Count > 0, Answers.Dequeue(), If(Buttons.Any(Function(Each_Button) Each_Button.Text.Replace("&", "") = "Yes"), "Yes", "OK"))
        Dim Folder_List = Dialog.Controls.OfType(Of ListBox).FirstOrDefault()
        If Folder_List IsNot Nothing Then
            Folder_List.SelectedIndex = Folder_List.Items.IndexOf(Choice)
            If Folder_List.SelectedIndex < 0 Then Choice = "Cancel" Else Choice = "OK"
        End If
        Dim Input = Dialog.Controls.OfType(Of TextBox).FirstOrDefault()
        If Input IsNot Nothing AndAlso Choice <> "Cancel" Then
            Input.Text = Choice
            Choice = "OK"
        End If
        Buttons.First(Function(Each_Button) Each_Button.Text.Replace("&", "") = Choice).PerformClick()
    End Sub
End Class
