' Start page that, on the first request, clears the session, stores the CD drive list and the
' installed edition in session, and shows pnlMSDE only when a connection to the local NetSDK
' database fails. Clicking the rollover control stores devType and taskType and redirects to
' GetStarted.aspx. The two link handlers either redirect to the evaluation page or flip the stored
' edition.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Configuration
Imports Microsoft.Win32

Public Class Welcome
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents ucEnter As RolloverImage
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents ImageButtonEnter As System.Web.UI.WebControls.ImageButton
    Protected WithEvents pnlMSDE As System.Web.UI.WebControls.Panel

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Postbacks skip this block, so session values changed by the toggle handler survive them.
        If Not Page.IsPostBack Then
            Session.RemoveAll()

            Me.SetEnvironmentSessionVariables()
            Me.CheckMSDEConnection()
        End If

    End Sub

    Protected Sub lnkEval_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Response.Redirect("rapideval/Default.aspx")
    End Sub
    Private Sub SetEnvironmentSessionVariables()
        Dim allCDDrives As String

        'Check to see if registry holds correct values
        Dim softwareRegKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software")
        Dim supportRegKey As RegistryKey = softwareRegKey.OpenSubKey("JalroNo")
        softwareRegKey.Close()
        ' Without the JalroNo key, the CD drive list falls back to the AllCD application setting.
        If Not (supportRegKey Is Nothing) Then
            allCDDrives = CStr(supportRegKey.GetValue("CDDrives"))
            supportRegKey.Close()
            Session("AllCD") = allCDDrives
        Else
            Session("AllCD") = ConfigurationSettings.AppSettings("AllCD")
        End If

        'Check to see if standard or prof editions have been installed.

        Dim registrySubKey As String = "SOFTWARE\Microsoft\VisualStudio\7.1\Setup\VB\Std"
        ' Opened read-only, since the key is only tested for existence.
        Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey(registrySubKey, False)

        ' A missing VB Std setup key is read as a Professional-or-higher install; if the key
        ' exists the edition is Standard.
        If regKey Is Nothing Then
            Session("Version") = "Prof+"
        Else
            Session("Version") = "Standard"
            regKey.Close()
        End If

    End Sub

    Private Sub lnkTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any stored value other than Standard, including none at all, becomes Standard.
        Dim version As String = Convert.ToString(Session("Version"))
        If version = "Standard" Then
            Session("Version") = "Prof+"
        Else
            Session("Version") = "Standard"
        End If
    End Sub

    ''' <summary>
    ''' The action argument is ignored, so every click leads to GetStarted.aspx with taskType 1.
    ''' </summary>
    Private Sub rolloverClick(ByVal action As String) Handles ucEnter.evtSendID
        Session("devType") = Content.codeLanguage.VB
        Session("taskType") = 1
        Response.Redirect("GetStarted.aspx")
    End Sub

    Private Sub CheckMSDEConnection()
        Dim bolDisplayPanel As Boolean = True
        Try
            ' Connect Timeout=2 caps the wait at two seconds, so an unreachable instance delays
            ' the page only briefly.
            Dim connectString As String = "Server=(local)\NetSDK;DataBase=northwind;Integrated Security=SSPI;Connect Timeout=2;"
            Dim dbConnection As New SqlConnection(connectString)

            dbConnection.Open()
            bolDisplayPanel = False
            dbConnection.Close()

        Catch ex As Exception
            ' Any exception, not only a SQL error, leaves the panel visible.
            bolDisplayPanel = True
        End Try
        pnlMSDE.Visible = bolDisplayPanel
    End Sub
End Class
