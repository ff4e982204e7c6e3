''' <summary>The rules, branches and refusals that the jobs rest on.</summary>
<TestFixture>
Public Class Rule_Tests
    Inherits Program_Test

    <Test>
    Public Sub Tools_Refuse_Without_A_Selected_Field()
        ' Start_With_Contacts leaves four dialog texts in Messages from start-up and the folder
        ' choice, so every assertion below skips those four and checks only what the test's own
        ' clicks produced.
        Start_With_Contacts()
        ' The whole store file is snapshotted so the final check can prove that no refused tool
        ' wrote anything.
        Dim Before = File.ReadAllText(Store_Path)
        ' No field is selected yet, so each of these four tools should refuse with exactly one
        ' message.
        For Each Tool In {"ClearFields", "TrimNow", "ProcessCase", "CopyField"}
            Click(Tool)
        Next
        ' A source without a destination should draw CopyField's second refusal. That makes five
        ' expected messages in all.
        Pick("ListStandardFields", "FirstName")
        Click("CopyField")
        Assert.That(Messages.Skip(4), [Is].EqualTo({"Please select a field to clear.", "Please select a field to trim.", "First Select a field to change the case.", "Please select a source field.", "Please select a destination field."}))
        Assert.That(File.ReadAllText(Store_Path), [Is].EqualTo(Before))
    End Sub

    <Test>
    Public Sub Standard_Fields_Cannot_Be_Deleted_Or_Renamed()
        Start_With_Contacts()
        Pick("ListUserDefinedFields", "Region")
        Click("ViewContacts")
        ' ViewContacts opens a second form. Single fails the test unless exactly one is open, and
        ' passing it as Owner makes Pick search that form rather than Main.
        Pick("ListStandard", "JobTitle", Application.OpenForms.OfType(Of frmViewContacts).Single())
        Click("DeleteField")
        Click("RenameField")
        Assert.That(Messages.Skip(4), [Is].EqualTo({"Only User Defined Properties may be deleted.", "Only User Defined Properties may be renamed."}))
        ' The first contact's job title still holds its sample value, so neither refusal touched
        ' the store.
        Assert.That(Field_Values("JobTitle")(0), [Is].EqualTo("sales manager"))
    End Sub

    <Test>
    Public Sub User_Property_Names_Are_Checked()
        Start_With_Contacts()
        ' The first click has an empty name; the second uses a name with an underscore. Each
        ' should give its own refusal.
        Click("AddUserProperty")
        Type_Into("txtUserProperty", "Phone_2")
        Click("AddUserProperty")
        Assert.That(Messages.Skip(4), [Is].EqualTo({"You cannot add an empty User Defined Property.", "Characters [, ], _, and * are invalid in Outlook User Defined Properties. Reenter again."}))
        ' No contact carries a Phone_2 property, so User_Values gives Nothing for all of them.
        Assert.That(User_Values("Phone_2"), Has.All.Null)
    End Sub

    <Test>
    Public Sub Only_Contact_Folders_Are_Taken()
        Start_Program()
        ' The folder list holds "Inbox", so the dialog answers OK, and the program itself must
        ' turn the non-contact folder down.
        Answers.Enqueue("Inbox")
        Click("Button1")
        Assert.That(Messages.Last(), [Is].EqualTo("Choose a Contact Folder Store"))
        ' A refused folder should leave neither the text box nor the FolderName registry value
        ' set.
        Assert.That(Find(Of TextBox)("txtFolderName").Text, [Is].Empty)
        Assert.That(Settings_Value("FolderName"), [Is].Null)
        Answers.Enqueue("Contacts")
        Click("Button1")
        Pick("ListStandardFields", "JobTitle")
        ' Inbox is refused again, and "Cancel" is not in the list, so Answer clicks Cancel. The
        ' test expects the Contacts folder and the JobTitle selection to survive both.
        Answers.Enqueue("Inbox")
        Click("Button1")
        Answers.Enqueue("Cancel")
        Click("Button1")
        Click("ClearFields")
        Assert.That(Field_Values("JobTitle"), Has.All.Empty)
    End Sub

    <Test>
    Public Sub A_Stored_Folder_That_Is_Gone()
        Start_With_Contacts()
        Main.Close()
        ' Editing the store between runs should make the folder remembered in the registry
        ' impossible to find on restart. The fields list should then stay empty.
        File.WriteAllText(Store_Path, File.ReadAllText(Store_Path).Replace("C20100""", "C20199"""))
        Start_Program()
        Assert.That(Messages.Last(), [Is].EqualTo("Failed to retrieve stored Outlook Folder. Re-select Outlook Folder."))
        Assert.That(Items_Of("ListStandardFields"), [Is].Empty)
    End Sub

    <Test>
    Public Sub Copy_Overwriting_In_All_Four_Combinations()
        Start_With_Contacts()
        ' With overwriting on, the four copies cover standard to standard, standard to user, user
        ' to standard and user to user.
        Find(Of CheckBox)("chkCopyOnlyToEmpty").Checked = False
        Pick("ListStandardFields", "CompanyName")
        Pick("ListViewDestinationField", "Department")
        Click("CopyField")
        Assert.That(Field_Values("Department"), [Is].EqualTo(Field_Values("CompanyName")))
        Pick("ListViewDestinationField", "Region")
        Click("CopyField")
        Assert.That(User_Values("Region"), [Is].EqualTo(Field_Values("CompanyName")))
        Pick("ListUserDefinedFields", "Score")
        Pick("ListViewDestinationField", "Department")
        Click("CopyField")
        ' Contacts without a Score keep what Department already held, even while overwriting. For
        ' example, the fifth contact keeps "Umbrella Ltd", copied there from CompanyName earlier
        ' in this test.
        Assert.That(Field_Values("Department"), [Is].EqualTo({"42", "7", "", "99", "Umbrella Ltd", "", "Acme Corporation"}))
        Pick("ListViewDestinationField", "Budget")
        Click("CopyField")
        ' The fourth contact had no Budget and gains one holding 99. The seventh has no Score, so
        ' its "0" stays.
        Assert.That(User_Values("Budget"), [Is].EqualTo({"42", "7", Nothing, "99", Nothing, Nothing, "0"}))
        Assert.That(Contacts()(3).Elements("UserProperty").Single(Function(Item) Item.@Name = "Budget").@Type, [Is].EqualTo("olNumber"))
    End Sub

    <Test>
    Public Sub Copy_And_Paste_Into_Empty_Dates_And_Gender()
        Change_Store(Sub(Folder)
                         ' The first contact gets a non-empty Gender, and the second gets an
                         ' Anniversary and a User1 to copy from.
                         Folder.Elements("Contact")(0).Add(<Gender>1</Gender>)
                         Folder.Elements("Contact")(1).Add(<Anniversary>2001-06-30 00:00:00</Anniversary>, <User1>2</User1>)
                     End Sub)
        Start_With_Contacts()
        ' Copying runs in copy-only-to-empty mode, and the order matters. The second contact's
        ' Gender takes 2 from User1 before Score's 7 could reach it, while the first contact's
        ' Gender of 1 blocks both copies.
        For Each Source_And_Destination In {({"Anniversary", "Birthday"}), ({"Birthday", "Anniversary"}), ({"User1", "Gender"})}
            Pick("ListStandardFields", Source_And_Destination(0))
            Pick("ListViewDestinationField", Source_And_Destination(1))
            Click("CopyField")
        Next
        Pick("ListUserDefinedFields", "Score")
        Pick("ListViewDestinationField", "Gender")
        Click("CopyField")
        Pick("ListStandardFields", "Birthday")
        Type_Into("txtPasteData", "2030-01-01")
        ' Button2 pastes the typed text. Only the third contact's empty Birthday should take it,
        ' and it is stored with a midnight time.
        Click("Button2")
        Assert.That(Field_Values("Birthday").Take(3), [Is].EqualTo({"1970-05-17 00:00:00", "2001-06-30 00:00:00", "2030-01-01 00:00:00"}))
        Assert.That(Field_Values("Anniversary").Take(2), [Is].EqualTo({"1970-05-17 00:00:00", "2001-06-30 00:00:00"}))
        Assert.That(Field_Values("Gender").Take(4), [Is].EqualTo({"1", "2", "0", "99"}))
    End Sub

    <Test>
    Public Sub Home_Address_Is_Read_And_Written_Whole()
        ' Only the third contact has a home address, held as one element.
        Change_Store(Sub(Folder) Folder.Elements("Contact")(2).Add(<HomeAddress>1 Elm Road, Capital City</HomeAddress>))
        Start_With_Contacts()
        Pick("ListStandardFields", "HomeAddress")
        Pick("ListViewDestinationField", "MailingAddress")
        Click("CopyField")
        Pick("ListStandardFields", "CompanyName")
        Pick("ListViewDestinationField", "HomeAddress")
        Click("CopyField")
        Assert.That(Field_Values("MailingAddress")(2), [Is].EqualTo("1 Elm Road, Capital City"))
        Assert.That(Field_Values("HomeAddress").Take(3), [Is].EqualTo({"Acme Corporation", "Globex", "1 Elm Road, Capital City"}))
        ' The address is read and written as a single value. No street part is ever filled.
        Assert.That(Field_Values("HomeAddressStreet"), Has.All.Empty)
    End Sub

    <Test>
    Public Sub Copy_Into_Empty_User_Fields_Only()
        Start_With_Contacts()
        Pick("ListUserDefinedFields", "Score")
        Pick("ListViewDestinationField", "Budget")
        Click("CopyField")
        ' Only the fourth contact has a Score and no Budget, so it alone changes, to 99.
        Assert.That(User_Values("Budget"), [Is].EqualTo({"2500.5", "100", Nothing, "99", Nothing, Nothing, "0"}))
    End Sub

    <Test>
    Public Sub Paste_Into_Empty_User_Fields_Adding_Missing_Ones()
        Start_With_Contacts()
        Pick("ListUserDefinedFields", "Region")
        ' With adding switched on, the paste also creates Region on the fourth and fifth contacts,
        ' which lack it. The empty third contact is filled as well.
        Find(Of CheckBox)("chkAddUserProperty").Checked = True
        Type_Into("txtPasteData", "Unassigned")
        Click("Button2")
        Assert.That(User_Values("Region"), [Is].EqualTo({"North East", "west", "Unassigned", "Unassigned", "Unassigned", "South", "North East"}))
        Find(Of CheckBox)("chkAddUserProperty").Checked = False
        Find(Of CheckBox)("chkPasteOnlyToEmpty").Checked = False
        ' With adding off and overwriting on, Newsletter is set only on contacts that already
        ' carry it. The others stay Nothing.
        Pick("ListUserDefinedFields", "Newsletter")
        Type_Into("txtPasteData", "False")
        Click("Button2")
        Assert.That(User_Values("Newsletter"), [Is].EqualTo({"False", "False", Nothing, Nothing, Nothing, "False", Nothing}))
    End Sub

    <Test>
    Public Sub File_As_Layouts_With_And_Without_Company()
        Start_With_Contacts()
        Dim Layout = Find(Of ComboBox)("ComboFileContactAs")
        Layout.Text = "(Company) Last, First"
        Click("ChangeFileAs")
        ' A contact with no name parts and no company gives an empty layout. The third contact's
        ' old "Ann" therefore survives, because ignoring empty results is on by default.
        Assert.That(Field_Values("FileAs"), [Is].EqualTo({"(Acme Corporation) Smith, John", "(Globex) Jones, Mary", "Ann", "(Initech) Brown", "(Umbrella Ltd) ", "berg, peter", "(Acme Corporation) Garcia, Carlos"}))
        Layout.Text = "Last, Remainder - Company"
        Click("ChangeFileAs")
        ' "Remainder" keeps the middle names too, as in "John Paul" and "van der".
        Assert.That(Field_Values("FileAs"), [Is].EqualTo({"Smith, John Paul - Acme Corporation", "Jones, Mary - Globex", "Ann", "Brown - Initech", "Umbrella Ltd", "berg, peter van der", "Garcia, Carlos - Acme Corporation"}))
        Layout.Text = "Company"
        Click("ChangeFileAs")
        Assert.That(Field_Values("FileAs")(2), [Is].EqualTo("Ann"))
        Find(Of CheckBox)("chkIgnoreEmptyFileAs").Checked = False
        Click("ChangeFileAs")
        ' Once empty results are no longer ignored, the third and sixth contacts get an empty
        ' FileAs.
        Assert.That(Field_Values("FileAs"), [Is].EqualTo({"Acme Corporation", "Globex", "", "Initech", "Umbrella Ltd", "", "Acme Corporation"}))
    End Sub

    <Test>
    Public Sub Case_Operations()
        Start_With_Contacts()
        Dim Operation = Find(Of ComboBox)("ComboCaseOperation")
        Pick("ListStandardFields", "JobTitle")
        Operation.SelectedIndex = 1
        Click("ProcessCase")
        ' The expected values record what index 1 of the case list does. Empty titles stay empty.
        Assert.That(Field_Values("JobTitle"), [Is].EqualTo({"sales manager", "engineer", "", "", "", "consultant", ""}))
        Pick("ListStandardFields", "FullName")
        Operation.SelectedIndex = 3
        Click("ProcessCase")
        Assert.That(Field_Values("FullName")(5), [Is].EqualTo("Peter Van Der Berg"))
        Pick("ListUserDefinedFields", "Region")
        Operation.SelectedIndex = 2
        Click("ProcessCase")
        ' Contacts without Region stay Nothing, so a case change never adds the property.
        Assert.That(User_Values("Region"), [Is].EqualTo({"North east", "West", "", Nothing, Nothing, "South", "North east"}))
    End Sub

    <Test>
    Public Sub Whole_String_Replace_And_Empty_Find()
        Start_With_Contacts()
        Pick("ListStandardFields", "BusinessAddressState")
        Find(Of CheckBox)("chkMatchWholeString").Checked = True
        Type_Into("txtFindString", "NY")
        Type_Into("txtReplaceString", "New York")
        Click("ProcessFindAndReplace")
        ' With whole-string matching, only cells exactly equal to "NY" change, and "NYC" is left
        ' alone.
        Assert.That(Field_Values("BusinessAddressState"), [Is].EqualTo({"New York", "NYC", "", "CA", "", "", "New York"}))
        Pick("ListUserDefinedFields", "Region")
        Type_Into("txtFindString", "")
        Type_Into("txtReplaceString", "Unknown")
        ' An empty find string matches only the empty Region of the third contact. Missing
        ' properties are not created.
        Click("ProcessFindAndReplace")
        Assert.That(User_Values("Region"), [Is].EqualTo({"North East", "west", "Unknown", Nothing, Nothing, "South", "North East"}))
    End Sub

    <Test>
    Public Sub Trim_A_User_Field()
        Start_With_Contacts()
        Pick("ListUserDefinedFields", "Region")
        Type_Into("txtTrimSize", "5")
        Click("TrimNow")
        ' Values longer than five characters are cut to five, so "North East" becomes "North".
        ' Shorter ones are unchanged.
        Assert.That(User_Values("Region"), [Is].EqualTo({"North", "west", "", Nothing, Nothing, "South", "North"}))
    End Sub

    <Test>
    Public Sub Clear_Blanks_User_Fields_By_Type()
        Start_With_Contacts()
        For Each Field In {"Score", "Discount", "Budget", "Next Meeting", "Region"}
            Pick("ListUserDefinedFields", Field)
            Click("ClearFields")
        Next
        ' Clearing writes a blank that depends on the property's type: "0" for numbers, a fixed
        ' far-future date for dates, and "" for text. Contacts lacking the property are not given
        ' one.
        Assert.That(User_Values("Score"), [Is].EqualTo({"0", "0", Nothing, "0", Nothing, Nothing, Nothing}))
        Assert.That(User_Values("Discount"), [Is].EqualTo({"0", "0", Nothing, Nothing, Nothing, Nothing, Nothing}))
        Assert.That(User_Values("Budget"), [Is].EqualTo({"0", "0", Nothing, Nothing, Nothing, Nothing, "0"}))
        Assert.That(User_Values("Next Meeting"), [Is].EqualTo({"4501-01-01 00:00:00", "4501-01-01 00:00:00", Nothing, Nothing, Nothing, Nothing, Nothing}))
        Assert.That(User_Values("Region"), [Is].EqualTo({"", "", "", Nothing, Nothing, "", ""}))
    End Sub

    <Test>
    Public Sub Trial_Runs_Out_After_100_Contacts()
        Start_With_Contacts()
        Dim Trial_Text = Find(Of TextBox)("TextEval2")
        Pick("ListStandardFields", "Hobby")
        Click("ClearFields")
        ' The folder has seven contacts, so one clear over all of them uses seven of the 100 trial
        ' modifications: 100 − 7 = 93.
        Assert.That(Trial_Text.Text, [Is].EqualTo("You have 93 Data Fields Modifications Left."))
        ' The loop clears until the counter shows zero. The 15-round cap keeps the test from
        ' spinning forever if the count never lands on zero.
        For Round = 1 To 15
            If Trial_Text.Text.StartsWith("You have 0 ") Then Exit For
            Click("ClearFields")
        Next
        ' With nothing left, one more clear should be refused with the expiry message.
        Click("ClearFields")
        Assert.That(Messages.Last(), [Is].EqualTo("Your evaluation license has expired."))
        ' The registry is cleared only in SetUp, so the used-up count survives the restart. The
        ' program should then report expiry at start.
        Restart_Program()
        Assert.That(Messages.Last(), [Is].EqualTo("Your license has expired!"))
        Assert.That(Find(Of TextBox)("TextEval2").Text, [Is].EqualTo("Your evaluation has expired!"))
    End Sub
End Class
