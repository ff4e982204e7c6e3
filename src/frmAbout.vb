Option Strict Off
Option Explicit On
Public Class frmAbout
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		Me.Close()
	End Sub

    ''' <summary>
    ''' Shows the program's heading and the FileVersion of the running assembly's file on disk, as
    ''' the welcome screen does.
    ''' </summary>
    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.txtHeading.Text = Software_Heading
        Me.txtVersion.Text = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileVersion
    End Sub
End Class
