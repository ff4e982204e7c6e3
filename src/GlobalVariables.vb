Option Strict Off
Option Explicit On

imports Microsoft.Office.Interop.Outlook

#Region "Global Variables"
''' <summary>
''' Module members are shared across the whole program; nothing here assigns the session objects, so
''' they stay Nothing until set elsewhere.
''' </summary>
Friend Module GlobalVariables

    Public gOutlookApplication As Microsoft.Office.Interop.Outlook.Application

    Public gOutlookNamespace As Microsoft.Office.Interop.Outlook.NameSpace

    ''' <summary>
    ''' Outlook hands out a namespace from the application and a folder from the namespace, so these
    ''' three are normally filled in that order.
    ''' </summary>
    Public gOutlookFolder As Microsoft.Office.Interop.Outlook.MAPIFolder

    'Added to support Microsoft Outlook Redemption as a substitute for Outlook
    Public Redemption_Contact As Object
    ''' <summary>
    ''' Typed as Object so the Redemption library is late-bound; with Option Strict Off, member
    ''' calls on these resolve only at run time.
    ''' </summary>
    Public Redemption_MapiUtils As Object

    Public Redemption_Usage_Counter As Integer

    Public gOutlookItemsInFolder As Object

    ''' <summary>
    ''' Created with the module itself, so this is not Nothing unless it is reassigned.
    ''' </summary>
    Public Our_License_Manager As New alsome54123a.Alsome54123

    Public Software_Heading As String

    ' **********************************************************************
    ' ***** Globalizes the purchase product page.
    ' **********************************************************************

    Public Structure Purchase_Link_Record
        Dim strReseller_Name As String
        Dim strReseller_Home_Page As String
        Dim strReseller_Product_Page As String
        Dim strReseller_Purchase_Page_1_Users As String
        Dim strReseller_Purchase_Page_5_Users As String
        Dim strReseller_Purchase_Page_10_Users As String
        Dim strReseller_Purchase_Page_25_Users As String
        Dim iNumberOfUsersLicensed As Integer
    End Structure

    ''' <summary>
    ''' A Structure is a value type, so assigning Reseller_Pages to a local copies it, and edits to
    ''' that copy do not reach this global.
    ''' </summary>
    Public Reseller_Pages As Purchase_Link_Record

    Public Reseller_Page_Name As String           ' **** Stores the Redirect Page name in the index file.  This enables us to have less index.html files to update.

    ' ***** This section of constants replaces the hard coded site references in the configuration files ***
    Public Const Our_Purchase_Page As String = "http://www.regsoft.net/purchase.php3?productid=PRODUCT_ID"
    Public Const Our_Product_Page As String = "http://www.product-site.example"
    Public Const Home_Page As String = "http://www.product-site.example"
    Public Const Our_Registration_Page As String = "http://www.product-site.example/manual-registration-form.htm"

    Public Home_Directory As String
    Public FileOps As System.IO.File
    Public PathOps As System.IO.Path
    Public strMy_Reseller_Info As String
    ''' <summary>
    ''' These start as Nothing and can hold form instances so other code can reach the same open
    ''' windows.
    ''' </summary>
    Public frmMainInterface As frmMain
    Public frmContactViewScreen As frmViewContacts

    ' ****** Holds the Product Identification Number. ******
    Public Product_Identification_Number As Integer

    ' ************************************************************************
    ' **** Used in the Contact View Screen
    ' ************************************************************************

    Public bolTemporary_License As Boolean ' Set to True when we want to generate a new XML License file
    ''' <summary>
    ''' Both flags start False until code sets them.
    ''' </summary>
    Public bolValidLicense As Boolean      ' Set to True when a valid license already exists on the user's computer.

End Module
#End Region
