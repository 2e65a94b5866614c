Public Class Contents
    Inherits System.Web.UI.Page
    Protected WithEvents ucWinApp As RolloverImage
    Protected WithEvents ucWebApp As RolloverImage
    Protected WithEvents ucMobApp As RolloverImage
    Protected WithEvents ucPPCApp As RolloverImage
    Protected WithEvents ucWebSvc As RolloverImage
    Protected WithEvents ucDatAcc As RolloverImage
    Protected WithEvents ucAddRes As RolloverImage
    Protected WithEvents ucVBUpgr As RolloverImage
    Protected WithEvents ucThirdParty As RolloverImage
    Protected WithEvents ucRapidEval As RolloverImage
    Protected WithEvents ucFeedback As RolloverImage
    Protected WithEvents panContent As System.Web.UI.WebControls.Panel
    Protected WithEvents lblHead As System.Web.UI.WebControls.Label
    Protected WithEvents litContent As System.Web.UI.WebControls.Literal

    Protected WithEvents lnkConcept As System.Web.UI.WebControls.LinkButton
    Protected WithEvents lnkWalkthrough As System.Web.UI.WebControls.LinkButton
    Protected WithEvents lnkQuickStart As System.Web.UI.WebControls.LinkButton
    Protected WithEvents lnkSamples As System.Web.UI.WebControls.LinkButton
    Protected WithEvents lnkReading As System.Web.UI.WebControls.LinkButton
    Protected WithEvents DataGrid1 As System.Web.UI.WebControls.DataGrid
    Protected WithEvents ddlDevType2 As System.Web.UI.WebControls.DropDownList

    Protected WithEvents lblBreadCrumb As System.Web.UI.WebControls.Label
    Protected WithEvents lblDeveloperCrumb As System.Web.UI.WebControls.Label
    Protected WithEvents panWelcome As System.Web.UI.WebControls.Panel
    Protected WithEvents dgContent As System.Web.UI.WebControls.DataGrid
    Protected WithEvents lblErr As System.Web.UI.WebControls.Label
    Protected WithEvents txtSearch As System.Web.UI.WebControls.TextBox
    Protected WithEvents cmdSearch As System.Web.UI.WebControls.Button
    Protected WithEvents panSearch As System.Web.UI.WebControls.Panel
    Protected WithEvents lblSearchresult As System.Web.UI.WebControls.Label
    Protected WithEvents lblResults As System.Web.UI.WebControls.Label
    Protected WithEvents pnlResults As System.Web.UI.WebControls.Panel
    Protected WithEvents panResults As System.Web.UI.WebControls.Panel

#Region " Typed DataSet and Private Member Variables "

    Private m_devType As Content.codeLanguage = Content.codeLanguage.VB
    Private m_taskType As Content.taskType
    Private m_contentType As Integer
    Private dt As DataTable
    Private ContentDS As ContentDS

#End Region


#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

#Region "Load Page"

    Private ContentView As DataView
    Private cdDrive As String = ""
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Not Me.Page.IsPostBack Then

            ' Start with hiding the search and reults section
            panResults.Visible = False
            panSearch.Visible = False

            ' Initialize a new content page to be loaded
            Session("ContentLoaded") = "1"

            'designate bread crumbs 
            lblDeveloperCrumb.Text = "Visual Basic .NET 2003 Resource Kit"
            Dim Crumb As System.Text.StringBuilder
            Crumb = New System.Text.StringBuilder
            ' When Session has no task, m_taskType keeps the enum's zero value, and that value is
            ' used for both the icon and the filter.
            If Not Session("taskType") Is Nothing Then
                m_taskType = Session("taskType")
                Crumb.Append(Content.taskEnumToEnglish(m_taskType))
            End If
            ' The " ... " separator is appended for any stored content type, even one with no case
            ' below, such as 12.
            If Not Session("contentType") Is Nothing Then
                m_contentType = Convert.ToInt32(Session("contentType"))
                Crumb.Append(" ... ")
                Select Case m_contentType
                    Case 1
                        Crumb.Append("Code Samples")
                        panSearch.Visible = True
                    Case 2
                        Crumb.Append("Step-by-Step Walkthroughs")
                        panSearch.Visible = True
                    Case 3
                        Crumb.Append("QuickStart Guides")
                        panSearch.Visible = True
                    Case 4
                        Crumb.Append("Best Practices Sample Application")
                        panSearch.Visible = True
                    Case 5
                        Crumb.Append("Recommended Reading")
                        panSearch.Visible = True
                    Case 6
                        Crumb.Append("Multimedia Education")
                        panSearch.Visible = True
                    Case 7
                        Crumb.Append("Conceptual Overviews")
                        panSearch.Visible = True
                    Case 8
                        Crumb.Append("How-To")
                    Case 9
                        Crumb.Append("Self-Paced Training")
                    Case 10
                        Crumb.Append("Case Studies")
                        panSearch.Visible = True
                    Case 11
                        Crumb.Append("Sample Book Chapters")
                        panSearch.Visible = True
                    Case 13
                        Crumb.Append("Useful Utilities")
                        panSearch.Visible = True
                    Case 14
                        Crumb.Append("Training & Certification")
                        panSearch.Visible = True
                    Case 15
                        Crumb.Append("MSDN Events")
                        panSearch.Visible = True
                    Case 16
                        Crumb.Append("Building Microsoft Office Solutions")
                        panSearch.Visible = True
                    Case 17
                        Crumb.Append("FREE .NET Controls")
                        panSearch.Visible = True
                    Case 18
                        Crumb.Append("Trial Controls")
                        panSearch.Visible = True
                End Select
            End If
            lblBreadCrumb.Text = Crumb.ToString

            ' Select the icon
            SetImage(m_taskType)

            ' Load up the Content Pages
            GetContentByCategory(m_devType, m_taskType, m_contentType, "")

        Else    ' Postback on the page.  Change option button to show search results

            ' Fields are not kept between requests, so the content type is read from Session
            ' again. This runs before cmdSearch_Click, so the results panel is already shown when
            ' the search fills it.
            Dim thisType As Integer
            If Not Session("contentType") Is Nothing Then
                thisType = Convert.ToInt32(Session("contentType"))
            Else
                thisType = 0
            End If
            Select Case thisType
                Case 1, 2, 3, 4, 5, 6, 7, 10, 11, 12, 13, 14, 15, 16, 17, 18
                    panResults.Visible = True
                ' Types 8 and 9 also get no search panel on the first load, because their cases
                ' above do not set it.
                Case 8, 9
                    ' Not allowing search for How-To and User defined topics (Self-Paced/Training & Certification)
                    panSearch.Visible = False
                    panResults.Visible = False
                Case Else
                    panSearch.Visible = False
                    panResults.Visible = False
            End Select
        End If
    End Sub

    Private Function GetContentByCategory(ByVal devType As Content.codeLanguage, ByVal thisTask As Content.taskType, ByVal thisCat As Integer, ByVal thisSearch As String) As DataSet

        ' Builds a DataView RowFilter. For example, a language value of 1, a task value of 3 and
        ' category 2 give LanguageID=1 and TaskID=3 and CategoryID=2.
        Dim curFilter As New System.Text.StringBuilder
        curFilter.Append("LanguageID=")
        curFilter.Append(Convert.ToInt32(m_devType))
        curFilter.Append(" and TaskID=")
        curFilter.Append(Convert.ToInt32(thisTask))

        ' A category of zero or less adds no category clause, so every category of the task is
        ' listed.
        If thisCat > 0 Then
            curFilter.Append(" and CategoryID=")
            curFilter.Append(thisCat.ToString)
        End If

        ' The escaped text is matched anywhere in Name or Description. For example, abc adds AND
        ' ((Name LIKE '*abc*') OR (Description LIKE '*abc*')).
        If thisSearch <> "" Then  'filter content
            Dim searchValue As String = EscapeLikeValue(thisSearch)
            curFilter.Append(" AND ((Name LIKE '*")
            curFilter.Append(searchValue)
            curFilter.Append("*') OR (Description LIKE '*")
            curFilter.Append(searchValue)
            curFilter.Append("*'))")
        End If
        'Grab the dataset from the session variable
        If Not Session.Item("ContentDS") Is Nothing Then
            ContentDS = CType(Session.Item("ContentDS"), ContentDS)
        Else
            LoadContentDS()
        End If
        LoadGrid(curFilter.ToString)

    End Function

    ' Escapes a value for use inside a quoted LIKE pattern of a row filter
    Private Function EscapeLikeValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In value
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[")
                    sb.Append(ch)
                    sb.Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString
    End Function

    Private Sub LoadGrid(ByVal curFilter As String)
        ContentView = New DataView
        Dim dt As DataTable = ContentDS.Tables("Content")
        ContentView.Table = dt
        ContentView.RowFilter = curFilter
        ' Rows are ordered by the Sort column first and by Name only within equal Sort values.
        ContentView.Sort = "Sort, Name"
        ' A search filter always contains * from its '*...*' pattern, so this tests for "showing
        ' all topics". During a search the search panel's visibility is left as Page_Load set it.
        If curFilter.IndexOf("*") = -1 Then
            ' Hide the search panel if there are 10 rows or fewer when showing all topics (i.e. not searching).
            If ContentView.Count > 10 Then
                panSearch.Visible = True
            Else
                panSearch.Visible = False
            End If
        End If

        'set dg
        dgContent.DataSource = ContentView
        dgContent.DataBind()
    End Sub

#End Region

#Region " Click Rollovers "

    Private Sub rolloverClick(ByVal action As String) Handles ucWinApp.evtSendID, ucWebApp.evtSendID, ucMobApp.evtSendID, ucPPCApp.evtSendID, ucWebSvc.evtSendID, ucDatAcc.evtSendID, ucAddRes.evtSendID, ucVBUpgr.evtSendID, ucThirdParty.evtSendID, ucRapidEval.evtSendID
        Dim selTasks As Content.taskType
        ' Enum.Parse expects the event text to be a member name of taskType and throws if it is
        ' not. The task is stored in Session as an Int32.
        selTasks = CType([Enum].Parse(selTasks.GetType, action), Int32)
        Session("taskType") = Convert.ToInt32(selTasks)
        If selTasks = Content.taskType.Eval Then
            'do nothing as we are on the page
        ElseIf selTasks = Content.taskType.MobApp Then
            ' The content type is cleared so the next page starts without a category.
            ' Response.Redirect ends this response, so nothing after it runs.
            Session("contentType") = Nothing
            Response.Redirect("ComponentOne.aspx")
        Else
            'first time here forwards to get started
            Response.Redirect("GetStarted.aspx")
        End If
    End Sub

#End Region

#Region " Grid Functions "
    Protected Function GetContentPath(ByVal thisFile As String, ByVal thisContentType As String, ByVal ContentLocation As Boolean) As String
        ' ContentLocation Represents if We Are On CD or on the web...

        Dim Folder As String
        Dim BasePath As String = Server.MapPath("Contents.aspx")

        ' The folder comes from Session, while the branch below uses the thisContentType argument.
        ' Types with no case here, such as 12, leave Folder as Nothing, and that path segment is
        ' skipped.
        Select Case Convert.ToInt32(Session("contentType"))
            Case 1
                Folder = "Code Samples"
            Case 2
                Folder = "Step-by-Step Walkthroughs"
            Case 3
                Folder = "QuickStart Guide"
            Case 4
                Folder = "Best Practices Sample Application"
            Case 5
                Folder = "Recommended Reading"
            Case 6
                Folder = "Multimedia Education"
            Case 7
                Folder = "Conceptual Overviews"
            Case 8
                Folder = "How-To"
            Case 9
                Folder = "Self-Paced Training"
            Case 10
                Folder = "Case Studies"
            Case 11
                Folder = "Sample Book Chapters"
            Case 13
                Folder = "Useful Utilities"
            Case 14
                Folder = "Training & Certification"
            Case 15
                Folder = "MSDN Events"
            Case 16
                Folder = "Visual Studio Tools for Microsoft Office"
            Case 17
                Folder = "FREE .NET Controls"
            Case 18
                Folder = "Trial Controls"
        End Select

        Dim sb As New System.Text.StringBuilder("")

        ' A False ContentLocation means CD content. An empty string is returned when none of the
        ' configured CDs is found, and lblErr then holds the prompt.
        If Not ContentLocation Then
            ' We are on the CD and will open what we need off the CD
            CheckForCD()
            If cdDrive = "" Then
                Return ""
            End If
            sb.Append("file://")
            sb.Append(cdDrive)
            sb.Append("\CD Content\")
            sb.Append(thisFile)
            Return sb.ToString
        Else
            ' Here we are checking whether we show the full file path (local or web) or whether we show the file path off the CD
            ' We are trying to see whether we are on the CD, or if we are on the local web/file server
            ' serving web/hard drive files  
            If thisContentType = "2" Or thisContentType = "6" Then
                ' Pattern match the file names that DO NOT need to be in the content path 
                '   e.g. Step-by-Step Walkthroughs MMS-10-2, QuickStart MMS-4-2 
                sb.Append(thisFile)
            Else
                Select Case thisContentType
                    Case "3", "7"
                        sb.Append("file://")
                        sb.Append(BasePath.Replace("Contents.aspx", ""))
                End Select
                sb.Append("Content/")
                sb.Append(Content.taskEnumToEnglish(m_taskType))
                sb.Append("/")
                If Not IsNothing(Folder) Then
                    sb.Append(Folder)
                    sb.Append("/")
                End If
                sb.Append(thisFile)

                ' if the type is a .sln file then use backslashes in the path
                If thisFile.EndsWith(".sln") Then
                    sb.Replace("/", "\")
                End If
            End If
            ' build the source string for the content
            Return sb.ToString
        End If
    End Function

    ''' <summary>
    ''' The returned text closes the anchor's opening tag with "&gt;", so it must be the last
    ''' attribute in the markup. The argument is not used; Session decides.
    ''' </summary>
    Protected Function GetTarget(ByVal thisContentType As String) As String
        Dim contentIndex As Integer = Convert.ToInt32(Session("contentType"))
        Select Case contentIndex
            Case 6 'if type is multimedia open in same window
                ' Multimedia (type 6) opens in the same window; every other type opens in a new
                ' one.
                Return "target=_self>"
            Case Else
                Return "target=_blank>"
        End Select
    End Function
#End Region

#Region " Dataset Functions "

    Private Sub LoadContentDS()
        Dim filePath As String = Server.MapPath("Data/Content.xml")
        Dim contentFile As New Content(filePath)
        ContentDS = contentFile.LoadFromFile()
        ' Stored in Session so GetContentByCategory can reuse it on later requests instead of
        ' reading the file again.
        Session("ContentDS") = ContentDS
        contentFile = Nothing
    End Sub

#End Region

#Region " Rollover Images "
    ' Can't put Rollovers Inside a Repeater... Unless You want to write tons of JavaScripts.
    Private Sub SetImage(ByVal thisTask As Content.taskType)
        'Choose correct popup behind rolloverbuttons
        'shows on hover and when selected
        ucWinApp.Selected = False
        ucWebApp.Selected = False
        ucMobApp.Selected = False
        ucPPCApp.Selected = False
        ucWebSvc.Selected = False
        ucDatAcc.Selected = False
        ucAddRes.Selected = False
        ucVBUpgr.Selected = False
        ucThirdParty.Selected = False

        Select Case thisTask
            Case Content.taskType.WinApp
                ucWinApp.Selected = True
            Case Content.taskType.WebApp
                ucWebApp.Selected = True
            Case Content.taskType.MobApp
                ucMobApp.Selected = True
            Case Content.taskType.PPCApp
                ucPPCApp.Selected = True
            Case Content.taskType.WebSvc
                ucWebSvc.Selected = True
            Case Content.taskType.DatAcc
                ucDatAcc.Selected = True
            Case Content.taskType.AddRes
                ucAddRes.Selected = True
            Case Content.taskType.VBUpgr
                ucVBUpgr.Selected = True
            Case Content.taskType.ThirdParty
                ucThirdParty.Selected = True
        End Select
    End Sub

#End Region

#Region " Search Button "

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' The task is stored in Session as an Int32 and converted back to the enum here. A missing
        ' value becomes the enum's zero value.
        m_taskType = Session("taskType")
        m_contentType = Convert.ToInt32(Session("contentType"))
        If txtSearch.Text <> "" Then
            ' Send the search text to the GetContentByCategory (and then LoadGrid) and filter it by what the user has typed in
            GetContentByCategory(m_devType, m_taskType, m_contentType, txtSearch.Text)
            If ContentView.Count <> 1 Then
                ' The search text is HTML-encoded because the label writes its Text into the page
                ' without encoding. Exactly one match uses the singular "Record".
                lblResults.Text = Server.HtmlEncode(txtSearch.Text) & ": " & ContentView.Count & " Records Found"
            Else
                lblResults.Text = Server.HtmlEncode(txtSearch.Text) & ": " & ContentView.Count & " Record Found"
            End If
        Else
            ' Send "" to the GetContentByCategory (and then LoadGrid) to show everything
            GetContentByCategory(m_devType, m_taskType, m_contentType, "")
            lblResults.Text = ""
        End If
    End Sub
#End Region

#Region " Check for CDs "

    Private Sub CheckForCD()

        ' Checks for the presence of the CD(s) specified
        ' in the AllCD constant (in Web.config, semicolon delimited)
        ' The values of AllCD are Volume labels of the CDs

        ' Shows a message if the CD is not present so the user
        ' is prompted for the CD
        If Session("AllCD") Is Nothing Then
            ' Grab the AllCD value out of the web.config
            Session("AllCD") = System.Configuration.ConfigurationSettings.AppSettings("AllCD")
        End If

        Dim DrivesNeeded As String = Convert.ToString(Session("AllCD"))
        Dim sCDList() As String
        ' Split always returns at least one element, so an empty setting still yields one empty
        ' entry to test.
        sCDList = DrivesNeeded.Split(Convert.ToChar(";"))

        Try
            Dim x As Integer
            If sCDList.GetUpperBound(0) >= 0 Then
                ' The first listed entry found in a drive wins, and it is kept in cdDrive for the
                ' link. cdDrive lasts only for this request.
                For x = 0 To sCDList.GetUpperBound(0)
                    If Helper.CDInDrive(sCDList(x)) Then
                        lblErr.Text = ""
                        cdDrive = sCDList(x)
                        Return
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
        lblErr.Text = "Content on this page requires the Visual Basic .NET Resource Kit CD.  Please place the CD in your CD drive and click the refresh button."
    End Sub

#End Region

End Class
