Imports System.Text

Public Class MSDE
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents ucEnter As RolloverImage
    Protected WithEvents hlConfigureNetSDK As System.Web.UI.WebControls.HyperLink
    Protected WithEvents hlConfigureASPUser As System.Web.UI.WebControls.HyperLink
    Protected WithEvents hlConfigureNSUser As System.Web.UI.WebControls.HyperLink
    ''' <summary>
    ''' The field initializer runs when the page object is built and holds the physical path of this
    ''' page.
    ''' </summary>
    Dim curFileLoc As String = Server.MapPath("MSDE.aspx")

    'NOTE: The following placeholder declaration is required by the Web Form Designer.
    'Do not delete or move it.
    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sBuilder1 As New StringBuilder("")
        Dim sBuilder2 As New StringBuilder("")
        Dim sBuilder3 As New StringBuilder("")

        sBuilder1.Append("file://")
        ' Stripping the page name leaves the folder with its trailing separator, so the link names
        ' are appended directly. For example, C:\site\MSDE.aspx becomes C:\site\.
        curFileLoc = curFileLoc.Replace("MSDE.aspx", "")
        sBuilder1.Append(curFileLoc)
        sBuilder1.Append("ConfigureNetSDK")
        hlConfigureNetSDK.NavigateUrl = sBuilder1.ToString
        ' Distinct target names make each link open its own window instead of reusing one.
        hlConfigureNetSDK.Target = "_new1"

        sBuilder2.Append("file://")
        sBuilder2.Append(curFileLoc)
        sBuilder2.Append("ConfigureASPUser")
        hlConfigureASPUser.NavigateUrl = sBuilder2.ToString
        hlConfigureASPUser.Target = "_new2"

        sBuilder3.Append("file://")
        curFileLoc = curFileLoc.Replace("MSDE.aspx", "")
        sBuilder3.Append(curFileLoc)
        sBuilder3.Append("ConfigureNSUser")
        hlConfigureNSUser.NavigateUrl = sBuilder3.ToString
        hlConfigureNSUser.Target = "_new3"

    End Sub
    Private Sub rolloverClick(ByVal action As String) Handles ucEnter.evtSendID
        Session("devType") = Content.codeLanguage.VB
        Session("taskType") = 1
        ' This sets the same session values as the Welcome rollover, but it returns to Welcome.
        Response.Redirect("Welcome.aspx")
    End Sub


    Private Sub hlConfigureNetSDK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
