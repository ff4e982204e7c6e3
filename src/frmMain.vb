Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.text
Imports outlook = Microsoft.Office.Interop.Outlook
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Windows Forms and Outlook COM interop both need the UI thread to be a single-threaded
    ''' apartment, and the clipboard and common dialogs also fail on a multi-threaded apartment
    ''' thread, so this attribute must stay on the entry point.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Application.Run shows the form and runs the message loop on this thread, returning only
        ' after the main form closes, so any code placed after it runs at shutdown.
        Application.Run(New frmMain())
    End Sub

    ''' <summary>
    ''' The control fields declared below have no initial values, so they stay Nothing until
    ''' InitializeComponent assigns them; anything that reads a control, such as filling the field
    ''' lists, has to run after that call.
    ''' </summary>
    Public Sub New()
        ' The base Form constructor must run before any control setup, because the controls are
        ' later added to the form's own control collection.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called from code (for example when the form
        ' closes), not when the finalizer runs; other managed objects may already be finalized in
        ' that case, so they are released only here.
        If disposing Then
            ' components stays Nothing when the form holds no designer components that need it, so
            ' it must be checked before calling Dispose.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call always runs, whatever disposing is, so the window handle and child
        ' controls are released in both paths.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handlers bind with Handles clauses. Assigning a new control to one of
    ''' these fields moves those handlers from the old instance to the new one, so the fields should
    ''' be replaced only through the designer setup.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Both field lists are ListView controls whose single visible column comes from a ColumnHeader
    ''' declared here; items are ListViewItem objects, the same type kept in Current_Selected_Field.
    ''' </summary>
    Friend WithEvents ListStandardFields As System.Windows.Forms.ListView
    Friend WithEvents ListUserDefinedFields As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' MainMenu and MenuItem are the older Windows Forms menu classes; their Click events are wired
    ''' through WithEvents like the buttons.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A StatusBar shows its StatusBarPanel items only when ShowPanels is True; otherwise it
    ''' displays its single Text value.
    ''' </summary>
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents txtFieldSelectedMain As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each TabPage below belongs to this TabControl, so the controls on a page are children of
    ''' that page and not of the form directly.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ClearFields As System.Windows.Forms.Button
    Friend WithEvents ListViewDestinationField As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDestinationField As System.Windows.Forms.TextBox
    Friend WithEvents CopyField As System.Windows.Forms.Button
    Friend WithEvents chkCopyOnlyToEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFolderName As System.Windows.Forms.TextBox
    Friend WithEvents txtFolderEntryID As System.Windows.Forms.TextBox
    Friend WithEvents txtFolderStoreID As System.Windows.Forms.TextBox
    Friend WithEvents DeleteField As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes this field private to the form. It starts as Nothing and stays so
    ''' until a field is chosen, so code that reads it must allow for no selection.
    ''' </summary>
    Dim Current_Selected_Field As ListViewItem 'Variable to hold the currently selected field in the contact fields dialog
    ''' <summary>
    ''' Same rules as the selected field: private, Nothing until a destination is picked, and kept
    ''' apart from the selection so that a copy can read its source and target at the same time.
    ''' </summary>
    Dim Current_Destination_Field As ListViewItem 'Variable to hold the destination field info
    'Time related variables
    Dim dNoneDate As DateTime = #1/1/4501#
#End Region

End Class
