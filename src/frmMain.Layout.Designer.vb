Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFolderName = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtFolderEntryID = New System.Windows.Forms.TextBox
        Me.txtFolderStoreID = New System.Windows.Forms.TextBox
        Me.ListStandardFields = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.txtFieldSelectedMain = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ListUserDefinedFields = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.mnuRegistration = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Label16 = New System.Windows.Forms.Label
        Me.ComboUserType = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.AddUserProperty = New System.Windows.Forms.Button
        Me.txtUserProperty = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label17 = New System.Windows.Forms.Label
        Me.ProcessCase = New System.Windows.Forms.Button
        Me.ComboCaseOperation = New System.Windows.Forms.ComboBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.ClearFields = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkCopyOnlyToEmpty = New System.Windows.Forms.CheckBox
        Me.CopyField = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDestinationField = New System.Windows.Forms.TextBox
        Me.ListViewDestinationField = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.DeleteField = New System.Windows.Forms.Button
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.chkIgnoreEmptyFileAs = New System.Windows.Forms.CheckBox
        Me.ChangeFileAs = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboFileContactAs = New System.Windows.Forms.ComboBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.chkMatchWholeString = New System.Windows.Forms.CheckBox
        Me.ProcessFindAndReplace = New System.Windows.Forms.Button
        Me.txtReplaceString = New System.Windows.Forms.TextBox
        Me.txtFindString = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.chkAddUserProperty = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkPasteOnlyToEmpty = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtPasteData = New System.Windows.Forms.TextBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label11 = New System.Windows.Forms.Label
        Me.RenameField = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNewUserFieldName = New System.Windows.Forms.TextBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.Label15 = New System.Windows.Forms.Label
        Me.TrimNow = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtTrimSize = New System.Windows.Forms.TextBox
        Me.txtUserPropertyFlag = New System.Windows.Forms.TextBox
        Me.TextEval2 = New System.Windows.Forms.TextBox
        Me.chkStepAction = New System.Windows.Forms.CheckBox
        Me.ViewContacts = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select the Outlook Folder to Manage"
        '
        'txtFolderName
        '
        Me.txtFolderName.BackColor = System.Drawing.Color.Blue
        Me.txtFolderName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolderName.ForeColor = System.Drawing.Color.White
        Me.txtFolderName.Location = New System.Drawing.Point(224, 4)
        Me.txtFolderName.Name = "txtFolderName"
        Me.txtFolderName.ReadOnly = True
        Me.txtFolderName.Size = New System.Drawing.Size(268, 20)
        Me.txtFolderName.TabIndex = 1
        Me.txtFolderName.Text = ""
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(500, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 24)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Select Outlook Folder"
        '
        'txtFolderEntryID
        '
        Me.txtFolderEntryID.Location = New System.Drawing.Point(576, 32)
        Me.txtFolderEntryID.Name = "txtFolderEntryID"
        Me.txtFolderEntryID.Size = New System.Drawing.Size(16, 20)
        Me.txtFolderEntryID.TabIndex = 3
        Me.txtFolderEntryID.Text = ""
        Me.txtFolderEntryID.Visible = False
        '
        'txtFolderStoreID
        '
        Me.txtFolderStoreID.Location = New System.Drawing.Point(604, 32)
        Me.txtFolderStoreID.Name = "txtFolderStoreID"
        Me.txtFolderStoreID.Size = New System.Drawing.Size(16, 20)
        Me.txtFolderStoreID.TabIndex = 4
        Me.txtFolderStoreID.Text = ""
        Me.txtFolderStoreID.Visible = False
        '
        'ListStandardFields
        '
        Me.ListStandardFields.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListStandardFields.Location = New System.Drawing.Point(12, 32)
        Me.ListStandardFields.Name = "ListStandardFields"
        Me.ListStandardFields.Size = New System.Drawing.Size(244, 120)
        Me.ListStandardFields.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListStandardFields.TabIndex = 5
        Me.ListStandardFields.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Standard Outlook Fields"
        Me.ColumnHeader1.Width = 237
        '
        'txtFieldSelectedMain
        '
        Me.txtFieldSelectedMain.BackColor = System.Drawing.Color.Blue
        Me.txtFieldSelectedMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFieldSelectedMain.ForeColor = System.Drawing.Color.White
        Me.txtFieldSelectedMain.Location = New System.Drawing.Point(264, 68)
        Me.txtFieldSelectedMain.Name = "txtFieldSelectedMain"
        Me.txtFieldSelectedMain.ReadOnly = True
        Me.txtFieldSelectedMain.Size = New System.Drawing.Size(204, 20)
        Me.txtFieldSelectedMain.TabIndex = 6
        Me.txtFieldSelectedMain.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(268, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Selected Source Field"
        '
        'ListUserDefinedFields
        '
        Me.ListUserDefinedFields.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListUserDefinedFields.Location = New System.Drawing.Point(12, 160)
        Me.ListUserDefinedFields.Name = "ListUserDefinedFields"
        Me.ListUserDefinedFields.Size = New System.Drawing.Size(244, 108)
        Me.ListUserDefinedFields.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListUserDefinedFields.TabIndex = 13
        Me.ListUserDefinedFields.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "User Defined Outlook Fields"
        Me.ColumnHeader2.Width = 237
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem5, Me.MenuItem3, Me.mnuRegistration})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
        Me.MenuItem1.Text = "File"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Exit"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem10, Me.MenuItem11, Me.MenuItem9, Me.MenuItem6})
        Me.MenuItem5.Text = "Tools"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 0
        Me.MenuItem10.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem17, Me.MenuItem18})
        Me.MenuItem10.Text = "Email Address Validation"
        Me.MenuItem10.Visible = False
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 0
        Me.MenuItem17.Text = "Validate"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 1
        Me.MenuItem18.Text = "View Validation Results"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 1
        Me.MenuItem11.Text = "-"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 2
        Me.MenuItem9.Text = "Refresh Properties"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "Search More Contacts for User Defined Properties"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem22, Me.MenuItem23, Me.MenuItem24, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16, Me.MenuItem19, Me.MenuItem20, Me.MenuItem21})
        Me.MenuItem3.Text = "Help"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 0
        Me.MenuItem22.Text = "Help Topics"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 1
        Me.MenuItem23.Text = "Online Help"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 2
        Me.MenuItem24.Text = "Online Tutorials"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 3
        Me.MenuItem12.Text = "Printable .pdf Manual"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 4
        Me.MenuItem13.Text = "Product Updates"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 5
        Me.MenuItem14.Text = "Data Fields Manager on the Web"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 6
        Me.MenuItem15.Text = "-"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 7
        Me.MenuItem16.Text = "Online Support"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 8
        Me.MenuItem19.Text = "Suggest Improvements"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 9
        Me.MenuItem20.Text = "-"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 10
        Me.MenuItem21.Text = "About User Fields Manager"
        '
        'mnuRegistration
        '
        Me.mnuRegistration.Index = 3
        Me.mnuRegistration.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem7, Me.MenuItem8})
        Me.mnuRegistration.Text = "Registration"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "Purchase"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "Internet Activation"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 2
        Me.MenuItem8.Text = "Email Activation"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 303)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(710, 20)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 14
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Width = 500
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Width = 210
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Location = New System.Drawing.Point(260, 100)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(452, 172)
        Me.TabControl1.TabIndex = 15
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label16)
        Me.TabPage8.Controls.Add(Me.ComboUserType)
        Me.TabPage8.Controls.Add(Me.Label12)
        Me.TabPage8.Controls.Add(Me.AddUserProperty)
        Me.TabPage8.Controls.Add(Me.txtUserProperty)
        Me.TabPage8.Location = New System.Drawing.Point(4, 49)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(444, 119)
        Me.TabPage8.TabIndex = 8
        Me.TabPage8.Text = "Add"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(192, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(144, 16)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Field Type"
        '
        'ComboUserType
        '
        Me.ComboUserType.Items.AddRange(New Object() {"Text", "Number", "Percent", "Currency", "Yes/No", "Date/Time", "Duration", "Keywords", "Combination", "Formula", "Integer"})
        Me.ComboUserType.Location = New System.Drawing.Point(192, 24)
        Me.ComboUserType.Name = "ComboUserType"
        Me.ComboUserType.Size = New System.Drawing.Size(112, 21)
        Me.ComboUserType.TabIndex = 3
        Me.ComboUserType.Text = "Text"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(144, 16)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "User Property Name"
        '
        'AddUserProperty
        '
        Me.AddUserProperty.Location = New System.Drawing.Point(320, 24)
        Me.AddUserProperty.Name = "AddUserProperty"
        Me.AddUserProperty.Size = New System.Drawing.Size(40, 24)
        Me.AddUserProperty.TabIndex = 1
        Me.AddUserProperty.Text = "Add"
        '
        'txtUserProperty
        '
        Me.txtUserProperty.Location = New System.Drawing.Point(16, 24)
        Me.txtUserProperty.Name = "txtUserProperty"
        Me.txtUserProperty.Size = New System.Drawing.Size(152, 20)
        Me.txtUserProperty.TabIndex = 0
        Me.txtUserProperty.Text = ""
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.ProcessCase)
        Me.TabPage2.Controls.Add(Me.ComboCaseOperation)
        Me.TabPage2.Location = New System.Drawing.Point(4, 49)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(444, 119)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "Change Case"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(24, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(144, 16)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Change Case Operation"
        '
        'ProcessCase
        '
        Me.ProcessCase.Location = New System.Drawing.Point(272, 24)
        Me.ProcessCase.Name = "ProcessCase"
        Me.ProcessCase.Size = New System.Drawing.Size(152, 24)
        Me.ProcessCase.TabIndex = 1
        Me.ProcessCase.Text = "Process Change Case"
        '
        'ComboCaseOperation
        '
        Me.ComboCaseOperation.Items.AddRange(New Object() {"UPPERCASE", "lowercase", "Capitalize first", "Capitalize All"})
        Me.ComboCaseOperation.Location = New System.Drawing.Point(24, 24)
        Me.ComboCaseOperation.Name = "ComboCaseOperation"
        Me.ComboCaseOperation.Size = New System.Drawing.Size(216, 21)
        Me.ComboCaseOperation.TabIndex = 0
        Me.ComboCaseOperation.Text = "lowercase"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ClearFields)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 49)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(444, 119)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Clear"
        '
        'ClearFields
        '
        Me.ClearFields.Location = New System.Drawing.Point(56, 64)
        Me.ClearFields.Name = "ClearFields"
        Me.ClearFields.Size = New System.Drawing.Size(96, 24)
        Me.ClearFields.TabIndex = 10
        Me.ClearFields.Text = "Clear Field"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(384, 40)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Click on the Clear button to clear the contents of the field you have selected. WARNING: This field will be cleared for ALL items in the selected folder!"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkCopyOnlyToEmpty)
        Me.TabPage1.Controls.Add(Me.CopyField)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtDestinationField)
        Me.TabPage1.Controls.Add(Me.ListViewDestinationField)
        Me.TabPage1.Location = New System.Drawing.Point(4, 49)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(444, 119)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Copy"
        '
        'chkCopyOnlyToEmpty
        '
        Me.chkCopyOnlyToEmpty.Checked = True
        Me.chkCopyOnlyToEmpty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCopyOnlyToEmpty.Location = New System.Drawing.Point(224, 56)
        Me.chkCopyOnlyToEmpty.Name = "chkCopyOnlyToEmpty"
        Me.chkCopyOnlyToEmpty.Size = New System.Drawing.Size(176, 32)
        Me.chkCopyOnlyToEmpty.TabIndex = 13
        Me.chkCopyOnlyToEmpty.Text = "Do NOT Overwrite Populated Fields"
        '
        'CopyField
        '
        Me.CopyField.Location = New System.Drawing.Point(344, 88)
        Me.CopyField.Name = "CopyField"
        Me.CopyField.Size = New System.Drawing.Size(72, 24)
        Me.CopyField.TabIndex = 12
        Me.CopyField.Text = "Copy"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(208, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(176, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Selected Destination Field"
        '
        'txtDestinationField
        '
        Me.txtDestinationField.Location = New System.Drawing.Point(216, 32)
        Me.txtDestinationField.Name = "txtDestinationField"
        Me.txtDestinationField.Size = New System.Drawing.Size(168, 20)
        Me.txtDestinationField.TabIndex = 8
        Me.txtDestinationField.Text = ""
        '
        'ListViewDestinationField
        '
        Me.ListViewDestinationField.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.ListViewDestinationField.Location = New System.Drawing.Point(8, 8)
        Me.ListViewDestinationField.Name = "ListViewDestinationField"
        Me.ListViewDestinationField.Size = New System.Drawing.Size(184, 104)
        Me.ListViewDestinationField.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewDestinationField.TabIndex = 0
        Me.ListViewDestinationField.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Destination Field"
        Me.ColumnHeader3.Width = 159
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.DeleteField)
        Me.TabPage4.Location = New System.Drawing.Point(4, 49)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(444, 119)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Delete"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(384, 24)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Note: Only User Defined Fields may be Deleted."
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(384, 24)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Click on the Delete Field to delete the selected user property."
        '
        'DeleteField
        '
        Me.DeleteField.Location = New System.Drawing.Point(24, 48)
        Me.DeleteField.Name = "DeleteField"
        Me.DeleteField.Size = New System.Drawing.Size(88, 24)
        Me.DeleteField.TabIndex = 14
        Me.DeleteField.Text = "Delete Field"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.chkIgnoreEmptyFileAs)
        Me.TabPage7.Controls.Add(Me.ChangeFileAs)
        Me.TabPage7.Controls.Add(Me.Label10)
        Me.TabPage7.Controls.Add(Me.ComboFileContactAs)
        Me.TabPage7.Location = New System.Drawing.Point(4, 49)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(444, 119)
        Me.TabPage7.TabIndex = 7
        Me.TabPage7.Text = "FileAs"
        '
        'chkIgnoreEmptyFileAs
        '
        Me.chkIgnoreEmptyFileAs.Checked = True
        Me.chkIgnoreEmptyFileAs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIgnoreEmptyFileAs.Location = New System.Drawing.Point(208, 72)
        Me.chkIgnoreEmptyFileAs.Name = "chkIgnoreEmptyFileAs"
        Me.chkIgnoreEmptyFileAs.Size = New System.Drawing.Size(192, 16)
        Me.chkIgnoreEmptyFileAs.TabIndex = 133
        Me.chkIgnoreEmptyFileAs.Text = "Ignore Empty FileAs Strings"
        '
        'ChangeFileAs
        '
        Me.ChangeFileAs.Location = New System.Drawing.Point(272, 32)
        Me.ChangeFileAs.Name = "ChangeFileAs"
        Me.ChangeFileAs.Size = New System.Drawing.Size(112, 24)
        Me.ChangeFileAs.TabIndex = 132
        Me.ChangeFileAs.Text = "Change FileAs"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(256, 16)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "Contact FileAs Setting"
        '
        'ComboFileContactAs
        '
        Me.ComboFileContactAs.BackColor = System.Drawing.SystemColors.Window
        Me.ComboFileContactAs.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboFileContactAs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFileContactAs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboFileContactAs.ItemHeight = 14
        Me.ComboFileContactAs.Items.AddRange(New Object() {"Company", "(Company) Last, First", "Last, First", "Last, First (Company)", "Last, First - Company", "Last, First Company", "Last, Remainder (Company)", "Last, Remainder - Company", "Last, Remainder Company"})
        Me.ComboFileContactAs.Location = New System.Drawing.Point(16, 32)
        Me.ComboFileContactAs.Name = "ComboFileContactAs"
        Me.ComboFileContactAs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboFileContactAs.Size = New System.Drawing.Size(232, 22)
        Me.ComboFileContactAs.TabIndex = 130
        Me.ComboFileContactAs.Text = "Last, Remainder - Company"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.chkMatchWholeString)
        Me.TabPage6.Controls.Add(Me.ProcessFindAndReplace)
        Me.TabPage6.Controls.Add(Me.txtReplaceString)
        Me.TabPage6.Controls.Add(Me.txtFindString)
        Me.TabPage6.Controls.Add(Me.Label8)
        Me.TabPage6.Controls.Add(Me.Label7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 49)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(444, 119)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "Find And Replace"
        '
        'chkMatchWholeString
        '
        Me.chkMatchWholeString.Location = New System.Drawing.Point(200, 48)
        Me.chkMatchWholeString.Name = "chkMatchWholeString"
        Me.chkMatchWholeString.Size = New System.Drawing.Size(128, 16)
        Me.chkMatchWholeString.TabIndex = 6
        Me.chkMatchWholeString.Text = "Match Whole String"
        '
        'ProcessFindAndReplace
        '
        Me.ProcessFindAndReplace.Location = New System.Drawing.Point(216, 80)
        Me.ProcessFindAndReplace.Name = "ProcessFindAndReplace"
        Me.ProcessFindAndReplace.Size = New System.Drawing.Size(184, 24)
        Me.ProcessFindAndReplace.TabIndex = 4
        Me.ProcessFindAndReplace.Text = "Process Find and Replace"
        '
        'txtReplaceString
        '
        Me.txtReplaceString.Location = New System.Drawing.Point(200, 24)
        Me.txtReplaceString.Name = "txtReplaceString"
        Me.txtReplaceString.Size = New System.Drawing.Size(176, 20)
        Me.txtReplaceString.TabIndex = 3
        Me.txtReplaceString.Text = ""
        '
        'txtFindString
        '
        Me.txtFindString.Location = New System.Drawing.Point(24, 24)
        Me.txtFindString.Name = "txtFindString"
        Me.txtFindString.Size = New System.Drawing.Size(160, 20)
        Me.txtFindString.TabIndex = 2
        Me.txtFindString.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(200, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Replace String"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Find String"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.chkAddUserProperty)
        Me.TabPage9.Controls.Add(Me.Label13)
        Me.TabPage9.Controls.Add(Me.chkPasteOnlyToEmpty)
        Me.TabPage9.Controls.Add(Me.Button2)
        Me.TabPage9.Controls.Add(Me.txtPasteData)
        Me.TabPage9.Location = New System.Drawing.Point(4, 49)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(444, 119)
        Me.TabPage9.TabIndex = 9
        Me.TabPage9.Text = "Paste"
        '
        'chkAddUserProperty
        '
        Me.chkAddUserProperty.Location = New System.Drawing.Point(16, 64)
        Me.chkAddUserProperty.Name = "chkAddUserProperty"
        Me.chkAddUserProperty.Size = New System.Drawing.Size(256, 16)
        Me.chkAddUserProperty.TabIndex = 18
        Me.chkAddUserProperty.Text = "Add User Property if it does not exist"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(184, 16)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Data To Paste"
        '
        'chkPasteOnlyToEmpty
        '
        Me.chkPasteOnlyToEmpty.Checked = True
        Me.chkPasteOnlyToEmpty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPasteOnlyToEmpty.Location = New System.Drawing.Point(192, 32)
        Me.chkPasteOnlyToEmpty.Name = "chkPasteOnlyToEmpty"
        Me.chkPasteOnlyToEmpty.Size = New System.Drawing.Size(216, 32)
        Me.chkPasteOnlyToEmpty.TabIndex = 16
        Me.chkPasteOnlyToEmpty.Text = "Do NOT Overwrite Populated Fields"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(328, 88)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 24)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Paste Into Field"
        '
        'txtPasteData
        '
        Me.txtPasteData.Location = New System.Drawing.Point(16, 32)
        Me.txtPasteData.Name = "txtPasteData"
        Me.txtPasteData.Size = New System.Drawing.Size(168, 20)
        Me.txtPasteData.TabIndex = 14
        Me.txtPasteData.Text = ""
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label11)
        Me.TabPage5.Controls.Add(Me.RenameField)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.txtNewUserFieldName)
        Me.TabPage5.Location = New System.Drawing.Point(4, 49)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(444, 119)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Rename"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 61)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(384, 24)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Note: Only User Defined Fields may be Renamed."
        '
        'RenameField
        '
        Me.RenameField.Location = New System.Drawing.Point(224, 24)
        Me.RenameField.Name = "RenameField"
        Me.RenameField.Size = New System.Drawing.Size(120, 24)
        Me.RenameField.TabIndex = 16
        Me.RenameField.Text = "Rename User Field"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "New User Field Name"
        '
        'txtNewUserFieldName
        '
        Me.txtNewUserFieldName.Location = New System.Drawing.Point(24, 24)
        Me.txtNewUserFieldName.Name = "txtNewUserFieldName"
        Me.txtNewUserFieldName.Size = New System.Drawing.Size(168, 20)
        Me.txtNewUserFieldName.TabIndex = 14
        Me.txtNewUserFieldName.Text = ""
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Label15)
        Me.TabPage10.Controls.Add(Me.TrimNow)
        Me.TabPage10.Controls.Add(Me.Label14)
        Me.TabPage10.Controls.Add(Me.txtTrimSize)
        Me.TabPage10.Location = New System.Drawing.Point(4, 49)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(444, 119)
        Me.TabPage10.TabIndex = 10
        Me.TabPage10.Text = "Trim"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(272, 36)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Characters"
        '
        'TrimNow
        '
        Me.TrimNow.Location = New System.Drawing.Point(344, 32)
        Me.TrimNow.Name = "TrimNow"
        Me.TrimNow.Size = New System.Drawing.Size(88, 20)
        Me.TrimNow.TabIndex = 2
        Me.TrimNow.Text = "Trim Now"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(24, 36)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(184, 16)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Maximum Number of Characters"
        '
        'txtTrimSize
        '
        Me.txtTrimSize.Location = New System.Drawing.Point(208, 32)
        Me.txtTrimSize.Name = "txtTrimSize"
        Me.txtTrimSize.Size = New System.Drawing.Size(56, 20)
        Me.txtTrimSize.TabIndex = 0
        Me.txtTrimSize.Text = ""
        '
        'txtUserPropertyFlag
        '
        Me.txtUserPropertyFlag.Location = New System.Drawing.Point(544, 32)
        Me.txtUserPropertyFlag.Name = "txtUserPropertyFlag"
        Me.txtUserPropertyFlag.Size = New System.Drawing.Size(24, 20)
        Me.txtUserPropertyFlag.TabIndex = 16
        Me.txtUserPropertyFlag.Text = ""
        Me.txtUserPropertyFlag.Visible = False
        '
        'TextEval2
        '
        Me.TextEval2.Location = New System.Drawing.Point(108, 280)
        Me.TextEval2.Name = "TextEval2"
        Me.TextEval2.Size = New System.Drawing.Size(448, 20)
        Me.TextEval2.TabIndex = 17
        Me.TextEval2.Text = ""
        Me.TextEval2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkStepAction
        '
        Me.chkStepAction.Checked = True
        Me.chkStepAction.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStepAction.Location = New System.Drawing.Point(480, 72)
        Me.chkStepAction.Name = "chkStepAction"
        Me.chkStepAction.Size = New System.Drawing.Size(144, 16)
        Me.chkStepAction.TabIndex = 18
        Me.chkStepAction.Text = "Step Action"
        '
        'ViewContacts
        '
        Me.ViewContacts.Image = CType(resources.GetObject("ViewContacts.Image"), System.Drawing.Image)
        Me.ViewContacts.Location = New System.Drawing.Point(656, 36)
        Me.ViewContacts.Name = "ViewContacts"
        Me.ViewContacts.Size = New System.Drawing.Size(52, 44)
        Me.ViewContacts.TabIndex = 19
        Me.ViewContacts.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(710, 323)
        Me.Controls.Add(Me.ViewContacts)
        Me.Controls.Add(Me.chkStepAction)
        Me.Controls.Add(Me.TextEval2)
        Me.Controls.Add(Me.txtUserPropertyFlag)
        Me.Controls.Add(Me.txtFieldSelectedMain)
        Me.Controls.Add(Me.txtFolderStoreID)
        Me.Controls.Add(Me.txtFolderEntryID)
        Me.Controls.Add(Me.txtFolderName)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.ListUserDefinedFields)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListStandardFields)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Fields Manager for Outlook"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
