''' <summary>One test for each job of the main window, each started as a user would start it.</summary>
<TestFixture>
Public Class Job_Tests
    Inherits Program_Test

    <Test>
    Public Sub Start_And_Licence()
        ' The expected 30 is the licensing stub's 30 trial days minus 0 days since the first run,
        ' so the trial must start on the day of the test.
        Start_Program()
        StringAssert.StartsWith("Data Fields Manager for Outlook will start your web browser", Messages(0))
        Assert.That(Browser_Lines(1), [Is].EqualTo({"http://www.northwind-software.example/trial-activation.htm"}))
        Assert.That(Messages(1), [Is].EqualTo("Your Temporary License Expires In 30 Days!"))
        Assert.That(Find(Of TextBox)("TextEval2").Text, [Is].EqualTo("You have 100 Data Fields Modifications Left."))
    End Sub

    <Test>
    Public Sub Pick_A_Contact_Folder()
        Start_With_Contacts()
        Assert.That(Find(Of TextBox)("txtFolderName").Text, [Is].EqualTo("Contacts"))
        Assert.That(Items_Of("ListStandardFields"), Has.Length.EqualTo(99).And.Contains("Email1Address"))
        Assert.That(Items_Of("ListUserDefinedFields"), [Is].EqualTo({"Budget", "Discount", "Newsletter", "Next Meeting", "Region", "Score"}))
        ' 105 is the 99 standard names above plus the six user-defined ones.
        Assert.That(Items_Of("ListViewDestinationField"), Has.Length.EqualTo(105))
        Assert.That(Settings_Value("FolderName"), [Is].EqualTo("Contacts"))
    End Sub

    <Test>
    Public Sub Reopen_The_Last_Folder_And_Field()
        Start_With_Contacts()
        Pick("ListUserDefinedFields", "Score")
        ' After the restart, the folder and the user field picked before it come back, and the Y
        ' flag is the one a user-defined field shows.
        Restart_Program()
        Assert.That(Find(Of TextBox)("txtFolderName").Text, [Is].EqualTo("Contacts"))
        Assert.That(Find(Of ListView)("ListUserDefinedFields").SelectedItems(0).Text, [Is].EqualTo("Score"))
        Assert.That(Find(Of TextBox)("txtUserPropertyFlag").Text, [Is].EqualTo("Y"))
    End Sub

    <Test>
    Public Sub Clear_A_Field()
        ' The Outlook stub reads a DistList element put first in the folder as a DistListItem,
        ' which has only its Class, so clearing must pass over an item with no JobTitle and still
        ' report done.
        Change_Store(Sub(Folder) Folder.AddFirst(<DistList/>))
        Start_With_Contacts()
        Pick("ListStandardFields", "JobTitle")
        Click("ClearFields")
        Assert.That(Field_Values("JobTitle"), Has.All.Empty)
        Assert.That(Messages.Last(), [Is].EqualTo("Clearing of Field JobTitle Done."))
    End Sub

    <Test>
    Public Sub Delete_A_User_Field()
        Start_With_Contacts()
        Pick("ListUserDefinedFields", "Region")
        Click("DeleteField")
        Assert.That(User_Values("Region"), Has.All.Null)
        Assert.That(Items_Of("ListUserDefinedFields"), Has.No.Member("Region"))
        Assert.That(Items_Of("ListViewDestinationField"), Has.No.Member("Region"))
    End Sub

    <Test>
    Public Sub Copy_A_Field()
        Start_With_Contacts()
        Pick("ListStandardFields", "CompanyName")
        Pick("ListViewDestinationField", "Department")
        Click("CopyField")
        Assert.That(Field_Values("Department"), [Is].EqualTo({"Acme Corporation", "Globex", "", "Initech", "Umbrella Ltd", "Research and Development", "Acme Corporation"}))
    End Sub

    <Test>
    Public Sub Change_Case()
        Start_With_Contacts()
        Pick("ListStandardFields", "JobTitle")
        ' Index 0 of the case list turns text to upper case, as the expected values show; blank
        ' fields stay blank.
        Find(Of ComboBox)("ComboCaseOperation").SelectedIndex = 0
        Click("ProcessCase")
        Assert.That(Field_Values("JobTitle"), [Is].EqualTo({"SALES MANAGER", "ENGINEER", "", "", "", "CONSULTANT", ""}))
    End Sub

    <Test>
    Public Sub Find_And_Replace()
        Start_With_Contacts()
        Pick("ListStandardFields", "BusinessAddressState")
        Type_Into("txtFindString", "NY")
        Type_Into("txtReplaceString", "New York")
        Click("ProcessFindAndReplace")
        ' The replace works inside the text, not only on whole values: the second expected value,
        ' New YorkC, keeps the text after NY, and CA is left as it was.
        Assert.That(Field_Values("BusinessAddressState"), [Is].EqualTo({"New York", "New YorkC", "", "CA", "", "", "New York"}))
    End Sub

    <Test>
    Public Sub File_As()
        Start_With_Contacts()
        Find(Of ComboBox)("ComboFileContactAs").Text = "Last, First"
        ' A contact with only one name gets that name alone, without the comma, as Ann and Brown
        ' show; the stored case is kept, as in berg, peter.
        Click("ChangeFileAs")
        Assert.That(Field_Values("FileAs"), [Is].EqualTo({"Smith, John", "Jones, Mary", "Ann", "Brown", "", "berg, peter", "Garcia, Carlos"}))
    End Sub

    <Test>
    Public Sub Add_A_User_Field()
        Start_With_Contacts()
        Type_Into("txtUserProperty", "Rating")
        Find(Of ComboBox)("ComboUserType").Text = "Number"
        Click("AddUserProperty")
        ' UserProperties.Add in the Outlook stub gives a Number property the blank value 0.0,
        ' which To_Store_Text writes as "0" in the invariant culture; Type.ToString() stores the
        ' type as olNumber.
        Assert.That(User_Values("Rating"), Has.All.EqualTo("0"))
        Assert.That(Contacts().Elements("UserProperty").Where(Function(Item) Item.@Name = "Rating").Select(Function(Item) Item.@Type), Has.All.EqualTo("olNumber"))
        Assert.That(Items_Of("ListUserDefinedFields"), Has.Member("Rating"))
        Assert.That(Items_Of("ListViewDestinationField"), Has.Member("Rating"))
    End Sub

    <Test>
    Public Sub Paste_A_Value()
        Start_With_Contacts()
        Pick("ListStandardFields", "Hobby")
        Type_Into("txtPasteData", "Chess")
        Click("Button2")
        Assert.That(Field_Values("Hobby"), Has.All.EqualTo("Chess"))
    End Sub

    <Test>
    Public Sub Rename_A_User_Field()
        Start_With_Contacts()
        Pick("ListUserDefinedFields", "Score")
        Type_Into("txtNewUserFieldName", "Points")
        Click("RenameField")
        Assert.That(User_Values("Score"), Has.All.Null)
        ' Renaming keeps each value and its Number type: a Double read back as 42 is written again
        ' as "42", and contacts with no Score get no Points.
        Assert.That(User_Values("Points"), [Is].EqualTo({"42", "7", Nothing, "99", Nothing, Nothing, Nothing}))
        Assert.That(Contacts().Elements("UserProperty").Where(Function(Item) Item.@Name = "Points").Select(Function(Item) Item.@Type), Has.All.EqualTo("olNumber"))
    End Sub

    <Test>
    Public Sub Trim_A_Field()
        Start_With_Contacts()
        Pick("ListStandardFields", "Email1Address")
        Type_Into("txtTrimSize", "4")
        Click("TrimNow")
        ' Each address keeps its first four characters, as p.be shows, and a blank one stays
        ' blank.
        Assert.That(Field_Values("Email1Address"), [Is].EqualTo({"john", "mary", "", "brow", "", "p.be", "c.ga"}))
    End Sub

    <Test>
    Public Sub View_Contacts()
        Start_With_Contacts()
        Click("ViewContacts")
        Dim Viewer = Application.OpenForms.OfType(Of frmViewContacts).Single()
        ' Value_Of reads the second column of the row whose first column holds the field's name,
        ' in one of the viewer's lists.
        Dim Value_Of = Function(List As String, Field As String) Find(Of ListView)(List, Viewer).Items.Cast(Of ListViewItem).First(Function(Item) Item.Text = Field).SubItems(1).Text
        Assert.That(Value_Of("ListStandard", "FirstName"), [Is].EqualTo("John"))
        Click("NextRecord", Viewer)
        Assert.That(Value_Of("ListStandard", "FirstName"), [Is].EqualTo("Mary"))
        Assert.That(Value_Of("ListUser", "Score"), [Is].EqualTo("7"))
        ' Picking a user field in the viewer also selects it in the main window, with the Y flag
        ' of a user-defined field.
        Pick("ListUser", "Region", Viewer)
        Assert.That(Find(Of TextBox)("txtFieldSelectedMain").Text, [Is].EqualTo("Region"))
        Assert.That(Find(Of TextBox)("txtUserPropertyFlag").Text, [Is].EqualTo("Y"))
        Viewer.Close()
        Assert.That(Settings_Value("stdw1"), [Is].Not.Null)
    End Sub

    <Test>
    Public Sub Find_The_User_Fields()
        Start_With_Contacts()
        Menu("Tools", "Refresh Properties")
        Assert.That(Items_Of("ListUserDefinedFields"), Has.Length.EqualTo(6))
        ' The queued 2 is the contact count that the done message repeats; the list stays at six
        ' because those contacts add no new names.
        Answers.Enqueue("2")
        Menu("Tools", "Search More Contacts for User Defined Properties")
        Assert.That(Messages.Last(), [Is].EqualTo("Analyses is done for the first 2 contacts for user defined properties. "))
        Assert.That(Items_Of("ListUserDefinedFields"), Has.Length.EqualTo(6))
    End Sub

    <Test>
    Public Sub Email_Validation_Options()
        Start_Program()
        Menu("Tools", "Email Address Validation", "Validate")
        Dim Options = Application.OpenForms.OfType(Of frmEmailValidation).Single()
        Assert.That(Find(Of TextBox)("txtDNSTimeout", Options).Text, [Is].EqualTo("10"))
        Find(Of ComboBox)("ComboEmailValidationLevel", Options).SelectedIndex = 2
        Options.Close()
        ' The level chosen is saved as emlvallevel when the options window closes, and it is shown
        ' again when the window reopens.
        Assert.That(Settings_Value("emlvallevel"), [Is].EqualTo("2"))
        Menu("Tools", "Email Address Validation", "Validate")
        Assert.That(Find(Of ComboBox)("ComboEmailValidationLevel", Application.OpenForms.OfType(Of frmEmailValidation).Single()).SelectedIndex, [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub Help_And_Web_Pages()
        Start_Program()
        For Each Item In {"Online Help", "Online Tutorials", "Printable .pdf Manual", "Product Updates", "Online Support", "Suggest Improvements", "Help Topics"}
            Menu("Help", Item)
        Next
        Menu("Registration", "Purchase")
        ' Seven help pages and the purchase page make eight; with the trial page from the start as
        ' the first line, nine lines are read. Skip(1) drops that first line, and EquivalentTo
        ' ignores the order.
        Assert.That(Browser_Lines(9).Skip(1), [Is].EquivalentTo({"http://www.software-vendor.example/help/index.html", "http://www.software-vendor.example/learn.htm",
            "http://www.software-vendor.example/help/manual.pdf", "http://www.software-vendor.example/product-updates.htm", "http://www.software-vendor.example/support.htm",
            "http://www.software-vendor.example/product-suggest.htm", "/data-fields-mgr-4-outlook.chm", "http://software-vendor.example/purchase.htm"}))
        Menu("Help", "About User Fields Manager")
        Dim About = Application.OpenForms.OfType(Of frmAbout).Single()
        ' frmAbout_Load copies Software_Heading into txtHeading, and the OK click handler closes
        ' the form, so no frmAbout is left open.
        Assert.That(About.txtHeading.Text, [Is].EqualTo("Data Fields Manager for Outlook"))
        About.OK.PerformClick()
        Assert.That(Application.OpenForms.OfType(Of frmAbout), [Is].Empty)
    End Sub

    <Test>
    Public Sub Activation_Is_Refused()
        Start_Program()
        Answers.Enqueue("1234-5678")
        Menu("Registration", "Internet Activation")
        ' The licensing stub refuses any non-empty key and changes nothing, so after a restart the
        ' trial still reports its full 30 days.
        StringAssert.Contains("refused", Messages.Last())
        Answers.Enqueue("1234-5678")
        Menu("Registration", "Email Activation")
        StringAssert.Contains("refused", Messages.Last())
        Restart_Program()
        Assert.That(Messages.Last(), [Is].EqualTo("Your Temporary License Expires In 30 Days!"))
    End Sub

    <Test>
    Public Sub Step_Action_Stops_On_No()
        Start_With_Contacts()
        Pick("ListStandardFields", "Hobby")
        Type_Into("txtPasteData", "Chess")
        Answers.Enqueue("No")
        Click("Button2")
        ' With No queued as the answer, only the first contact gets the value before the job
        ' stops; the other six keep a blank Hobby.
        Assert.That(Field_Values("Hobby"), [Is].EqualTo({"Chess", "", "", "", "", "", ""}))
    End Sub
End Class
