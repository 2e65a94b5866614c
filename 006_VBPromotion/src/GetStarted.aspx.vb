' Shows the resource categories for a chosen development task, with one set of rollover images
' acting as task buttons. On first load the page reads the XML content into a typed dataset and
' caches it in session. If a task is already remembered in session, it rebuilds the panel for that
' task. A rollover click parses its ID into a task, saves it in session and either redirects or
' calls LoadPanel. LoadPanel sets the breadcrumb, highlights the image and calls
' GetSamplesBySubject, which filters by language and task. GetValidCategories then builds the
' category table bound to dlContent, and Content_Click stores the chosen category before
' redirecting.
Imports System.Text
Imports System.Web.UI

#Region "Class GetStarted"
Public Class GetStarted
    Inherits System.Web.UI.Page
    Protected WithEvents ucWinApp As RolloverImage
    Protected WithEvents lblBreadCrumb As System.Web.UI.WebControls.Label
    Protected WithEvents lblDeveloperCrumb As System.Web.UI.WebControls.Label
    Protected WithEvents ucWebApp As RolloverImage
    Protected WithEvents lblErr As System.Web.UI.WebControls.Label
    Protected WithEvents ucMobApp As RolloverImage
    Protected WithEvents ucFeedback As RolloverImage
    Protected WithEvents ucDatAcc As RolloverImage
    Protected WithEvents ucWebSvc As RolloverImage
    Protected WithEvents dlContent As System.Web.UI.WebControls.DataList
    Protected WithEvents ucPPCApp As RolloverImage
    Protected WithEvents ucContentRollover As RolloverImage
    Protected WithEvents ucThirdParty As RolloverImage
    Protected WithEvents ucAddRes As RolloverImage
    Protected WithEvents ucVBUpgr As RolloverImage
    Protected WithEvents ucRapidEval As RolloverImage

    ''' <summary>
    ''' Starts as VB, and the category filters read this field rather than the devType parameters
    ''' passed down to them.
    ''' </summary>
    Dim m_devType As Content.codeLanguage = Content.codeLanguage.VB
    ''' <summary>
    ''' Also read by GetValidCategories for the description filter, so it must hold the current task
    ''' before LoadPanel runs.
    ''' </summary>
    Dim m_taskType As Content.taskType
    Private ContentDS As ContentDS
    Private ContentView As DataView

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    'NOTE: The following procedure is required by the Web Form Designer
    'Do not modify it using the code editor.
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

#Region "Page_Load"
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On postbacks nothing is rebuilt here; the panel changes only through rolloverClick.
        If Not Page.IsPostBack Then
            ' Reloads the XML on every first request, replacing any dataset already cached in
            ' session.
            LoadContentDS()
            dlContent.Visible = False
            If Not Session("taskType") Is Nothing Then
                ' Session holds the task as an Int32 (see rolloverClick), which is converted back
                ' to the enum by late-bound assignment.
                m_taskType = Session("taskType")
                LoadPanel(m_devType, m_taskType)
            End If
        End If
   
    End Sub
#End Region

#Region "rolloverClick"
    ''' <summary>
    ''' One handler serves all ten rollover controls, and each control raises its ID as the enum
    ''' member name.
    ''' </summary>
    Private Sub rolloverClick(ByVal action As String) Handles ucWinApp.evtSendID, _
        ucMobApp.evtSendID, ucDatAcc.evtSendID, ucPPCApp.evtSendID, _
        ucWebSvc.evtSendID, ucAddRes.evtSendID, ucVBUpgr.evtSendID, ucThirdParty.evtSendID, ucWebApp.evtSendID, ucRapidEval.evtSendID

        ' The enum type comes from the field's own value, so this works even before a task is set.
        ' An ID that names no member throws ArgumentException.
        m_taskType = System.Enum.Parse(m_taskType.GetType, action)
        Session("taskType") = Convert.ToInt32(m_taskType)

        ' Eval returns only after the task is saved, so the next first load of the page calls
        ' LoadPanel with Eval.
        If m_taskType = Content.taskType.Eval Then Exit Sub

        If Session("devtype") Is Nothing Then
            Session("devtype") = Content.codeLanguage.VB
        End If

        ' Mobile applications leave this page and clear any earlier category so ComponentOne.aspx
        ' starts without one.
        If m_taskType = Content.taskType.MobApp Then
            Session("contentType") = Nothing
            Response.Redirect("ComponentOne.aspx")
        Else
            m_devType = Session("devType")
            LoadPanel(m_devType, m_taskType)
        End If

    End Sub
#End Region

#Region "SetImage"
    ''' <summary>
    ''' Clears nine of the rollovers and then selects the one for the task. ucRapidEval is never
    ''' changed here, and a task without a case, such as Eval, leaves none selected.
    ''' </summary>
    Private Sub SetImage(ByVal thisTask As Content.taskType)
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

#Region "LoadPanel"
    Private Sub LoadPanel(ByVal devType As Content.codeLanguage, ByVal thisTask As Content.taskType)

        lblDeveloperCrumb.Text = "Visual Basic .NET 2003 Resource Kit"

        Dim breadCrumb As StringBuilder
        breadCrumb = New StringBuilder()

        ' For example, a task whose English name is "Web Services" gives the breadcrumb "Web
        ' Services ...".
        breadCrumb.Append(Content.taskEnumToEnglish(thisTask))
        breadCrumb.Append(" ...")

        lblBreadCrumb.Text = breadCrumb.ToString

        SetImage(thisTask)
        GetSamplesBySubject(devType, thisTask)
    End Sub
#End Region

#Region "Content_Click"
    Public Sub Content_Click(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DataListCommandEventArgs)

        ' The category ID bound in the DataList is handed to Contents.aspx through session.
        Session("contentType") = e.CommandArgument
        Response.Redirect("Contents.aspx")

    End Sub
#End Region

#Region "GetSamplesBySubject"
    Private Function GetSamplesBySubject( _
    ByVal devType As Content.codeLanguage, _
    ByVal thisTask As Content.taskType) As DataSet

        ' Only sets a warning. The samples are still loaded for a Standard edition with PPCApp.
        If Convert.ToString(Session("Version")) = "Standard" And (thisTask = Content.taskType.PPCApp) Then
            lblErr.Text = "You must have Visual Studio .NET 2003 Professional version or greater to develop applications with the .NET Compact Framework."
        End If

        ' If the language converts to 1 and the task to 4, the filter is "LanguageID=1 and
        ' TaskID=4". GetValidCategories extends it per category.
        Dim currentFilter As String = "LanguageID=" & Convert.ToInt32(m_devType).ToString & " and TaskID=" & Convert.ToInt32(thisTask).ToString
        ' Uses the session copy when present, so a postback does not need Page_Load to have
        ' refilled the ContentDS field.
        If Not Session("ContentDS") Is Nothing Then
            ContentDS = Session("ContentDS")
        Else
            LoadContentDS()
        End If

        ContentView = New DataView
        Dim dt As DataTable = ContentDS.Tables("Content")
        ContentView.Table = dt

        ContentView.RowFilter = currentFilter

        GetValidCategories(ContentDS, currentFilter)

    End Function
#End Region

#Region " GetValidCategories"
    ''' <summary>
    ''' Finds which category IDs have content for the filter, then builds a display table of those
    ''' categories with their task-specific descriptions. It binds that table to dlContent, or hides
    ''' the list when there are none.
    ''' </summary>
    Private Sub GetValidCategories(ByVal curDS As ContentDS, ByVal currentFilter As String)

        Dim catID As Integer
        Dim desc As String
        Dim catView As New DataView
        Dim descView As New DataView
        Dim thisCatRow As DataRow
        Dim catFilter As New StringBuilder("(")
        Dim catDT As New DataTable
        Dim i As Integer
        Dim StringFilter As StringBuilder

        Dim hasContent As Boolean

        catView.Table = curDS.Content

        ' Category IDs are probed from 1 through 18 only, so content under any other ID never
        ' appears.
        For i = 1 To 18
            catView.RowFilter = currentFilter & " and CategoryID=" & i.ToString
            If catView.Count > 0 Then
                hasContent = True
                ' Separators go only between terms. For example, hits on categories 2 and 5 give
                ' "(CategoryID=2 OR CategoryID=5) " after the closing bracket is added.
                If catFilter.ToString <> "(" Then
                    catFilter.Append(" OR ")
                End If
                catFilter.Append("CategoryID=")
                catFilter.Append(i.ToString)
            End If

        Next

        ' When no ID matched, the list is hidden and the table is never built, so no empty select
        ' runs.
        If Not hasContent Then
            dlContent.Visible = False
        Else
            ConstructCategoryTable(catDT)
            catFilter.Append(") ")

            ' The Category table supplies the names, images and sort keys for exactly the IDs
            ' found above.
            Dim contentCategoryCatRows() As DataRow = ContentDS.Category.Select(catFilter.ToString)

            For Each thisCatRow In contentCategoryCatRows
                catID = Convert.ToInt32(thisCatRow("CategoryID"))

                StringFilter = New StringBuilder
                StringFilter.Append("CategoryID=")
                StringFilter.Append(catID.ToString)
                StringFilter.Append(" AND LanguageID=")
                StringFilter.Append(Convert.ToInt32(m_devType).ToString)
                StringFilter.Append(" AND TaskID=")
                StringFilter.Append(Convert.ToInt32(m_taskType).ToString)

                descView.Table = curDS.CategoryDesc
                descView.RowFilter = StringFilter.ToString
                    ' Takes only the first description that matches. If there is none, desc keeps
                    ' the empty value set at the end of the previous pass.
                    If descView.Count > 0 Then
                        desc = descView.Item(0).Row("Description").ToString
                    End If

                AddRow(catDT, catID, thisCatRow("ImageURL").ToString, thisCatRow("Name").ToString, desc, thisCatRow("RolloverImageURL").ToString, Convert.ToInt32(thisCatRow("Sort")))
                catID = Nothing
                ' Resetting desc here stops one category's description from carrying into the next
                ' row.
                desc = String.Empty

            Next
            ' RowID is numbered through the sorted view, so it follows Sort order, with 1 as the
            ' first shown.
            catDT.DefaultView.Sort = "Sort Asc"

            Dim x As Integer
            For x = 0 To catDT.DefaultView.Count - 1
                catDT.DefaultView(x)("RowID") = x + 1
            Next

            dlContent.DataSource = catDT
            dlContent.DataBind()
            dlContent.Visible = True
        End If

    End Sub
#End Region

#Region "LoadContentDS"
    Private Sub LoadContentDS()
        ' The XML path is resolved under the application folder.
        Dim curFilePath As String = Server.MapPath("Data/Content.xml")
        Dim curContent As Content = New Content(curFilePath)

        ContentDS = curContent.LoadFromFile()
        ' Cached so GetSamplesBySubject and later requests can skip reading the file.
        Session("ContentDS") = ContentDS

        curContent = Nothing

    End Sub
#End Region

#Region "ConstructCategoryTable"
    ''' <summary>
    ''' Defines the columns that AddRow fills. CategoryID, Sort and RowID are Int16, so integer
    ''' values are narrowed when stored, and RowID is filled only after sorting.
    ''' </summary>
    Public Sub ConstructCategoryTable(ByRef curDT As DataTable)

        Dim CategoryID As DataColumn
        CategoryID = New DataColumn("CategoryID", Type.GetType("System.Int16"))
        curDT.Columns.Add(CategoryID)

        Dim ImageURL As DataColumn
        ImageURL = New DataColumn("ImageURL", Type.GetType("System.String"))
        curDT.Columns.Add(ImageURL)

        Dim Name As DataColumn
        Name = New DataColumn("Name", Type.GetType("System.String"))
        curDT.Columns.Add(Name)

        Dim Description As DataColumn
        Description = New DataColumn("Description", Type.GetType("System.String"))
        Description.MaxLength = 2000
        curDT.Columns.Add(Description)

        Dim Sort As DataColumn
        Sort = New DataColumn("Sort", Type.GetType("System.Int16"))
        curDT.Columns.Add(Sort)

        Dim RolloverImageURL As DataColumn
        RolloverImageURL = New DataColumn("RolloverImageURL", Type.GetType("System.String"))
        curDT.Columns.Add(RolloverImageURL)

        Dim RowID As DataColumn
        RowID = New DataColumn("RowID", Type.GetType("System.Int16"))
        curDT.Columns.Add(RowID)

    End Sub
#End Region

#Region "AddRow"
    ''' <summary>
    ''' Appends one category row. RowID is left empty for GetValidCategories to number after
    ''' sorting.
    ''' </summary>
    Public Sub AddRow(ByRef curDT As DataTable, ByVal CategoryID As Integer, ByVal ImageURL As String, ByVal Name As String, ByVal Description As String, ByVal RolloverImageURL As String, ByVal Sort As Integer)

        Dim dataRow As DataRow

        dataRow = curDT.NewRow()
        dataRow("CategoryID") = CategoryID
        dataRow("ImageURL") = ImageURL
        dataRow("RolloverImageURL") = RolloverImageURL
        dataRow("Name") = Name
        dataRow("Description") = Description
        dataRow("Sort") = Sort
        curDT.Rows.Add(dataRow)
    End Sub
#End Region


End Class
#End Region
