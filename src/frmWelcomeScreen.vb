Option Strict Off
Option Explicit On
Public Class frmWelcomeScreen
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	''' <summary>
	''' Continuing only closes the form; nothing is saved or returned.
	''' </summary>
	Private Sub Continue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles [Continue].Click
		Me.Close()
	End Sub

    ''' <summary>
    ''' Overwrites the designer's placeholder version text with the FileVersion of the running
    ''' assembly's file on disk, so the shown number follows the built binary.
    ''' </summary>
    Private Sub frmWelcomeScreen_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.txtVersion.Text = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileVersion
    End Sub
End Class
