Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' The visitor's jobs, each through the real pages on the real host (see SiteFixture).
''' </summary>
Public Class SiteTests
    Implements IClassFixture(Of SiteFixture)

    ''' <summary>
    ''' xUnit builds one SiteFixture for the class and hands it to each test instance, so all tests
    ''' share one running site.
    ''' </summary>
    Private ReadOnly _site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        _site = site
    End Sub

    Private Function NewBrowser() As Browser
        ' Each Browser has its own cookie container, so every new browser starts a session of its
        ' own.
        Return New Browser(_site.BaseUrl)
    End Function

    ''' <summary>Welcome, then the Enter rollover: lands on GetStarted with task 1.</summary>
    Private Function EnterSite() As Browser
        Dim b As Browser = NewBrowser()
        ' Loading Welcome first supplies the hidden form fields and the form action that the
        ' postback sends back.
        b.Get("Welcome.aspx")
        ' The event target joins the control id and the LinkButton id with "$"; the redirect is
        ' followed, so the browser ends on GetStarted.
        b.PostBack("ucEnter$lnkButton1")
        Return b
    End Function

    ''' <summary>
    ''' Matches category anchors whose id begins with dlContent_ and contains lnkCategory, returning
    ''' their decoded texts in page order; a page with none gives an empty array.
    ''' </summary>
    Private Shared Function Categories(ByVal b As Browser) As String()
        Return (From m As Match In Regex.Matches(b.Html, "id=""dlContent_[^""]*lnkCategory[^""]*"" href=""[^""]*"">([^<]*)</a>") _
                Select WebUtility.HtmlDecode(m.Groups(1).Value)).ToArray()
    End Function

    ''' <summary>The grid rows of Contents as (href, target, name).</summary>
    Private Shared Function Items(ByVal b As Browser) As List(Of String())
        ' The href is single-quoted and the target an unquoted word; an empty href still matches
        ' because ([^']*) accepts nothing, which the CD case relies on.
        Return (From m As Match In Regex.Matches(b.Html, "<a class=""item"" href='([^']*)' target=(\w+)>([^<]*)</a>") _
                Select New String() {m.Groups(1).Value, m.Groups(2).Value, WebUtility.HtmlDecode(m.Groups(3).Value)}).ToList()
    End Function

    Private Shared Function ItemNames(ByVal b As Browser) As String()
        ' Keeps only the third element of each row, the decoded item name.
        Return Items(b).Select(Function(i) i(2)).ToArray()
    End Function

    ''' <summary>
    ''' The twelve task 1 Code Samples names in their expected order; both the unfiltered list and
    ''' the list after an empty search must equal it.
    ''' </summary>
    Private Shared ReadOnly CodeSamplesTask1 As String() = {"Drawing with GDI+", "Data Binding a Grid", "Data Form Wizard Output",
        "Printing a Document", "Drag and Drop", "Using the Registry", "Threading in a Form", "Owner-Drawn Menus",
        "Windows Services", "Reading XML Data", "Tree View Explorer", "Calculator Solution"}

    <Fact>
    Public Sub Welcome_ShowsMsdePanel_WhenNoSqlServerAnswers()
        ' With Url still Nothing, Get resolves "" against the base address, so the site root is
        ' requested.
        Using b As Browser = NewBrowser()
            ' The root serves the default page.
            b.Get("")
            Assert.Contains("Welcome to the Visual Basic .NET 2003 Resource Kit", b.Html)
            Assert.Contains("<div id=""pnlMSDE"">", b.Html)
            Assert.Contains("<a href=""MSDE.aspx"">", b.Html)
        End Using
    End Sub

    <Fact>
    Public Sub Entering_GoesToGetStarted_ListingTheCategoriesOfTask1()
        Using b As Browser = EnterSite()
            ' Url is the final request URI after redirects, so AbsolutePath names the page that
            ' answered.
            Assert.EndsWith("/GetStarted.aspx", b.Url.AbsolutePath)
            Assert.Equal("Visual Basic .NET 2003 Resource Kit", b.TextOf("lblDeveloperCrumb"))
            Assert.Equal("Windows Applications ...", b.TextOf("lblBreadCrumb"))
            ' Categories with VB content for task 1, in the Category Sort order.
            Assert.Equal(New String() {"Code Samples", "Step-by-Step Walkthroughs", "Conceptual Overviews", "Sample Book Chapters"}, Categories(b))
            Assert.Contains("Chapters from books on Windows Forms programming.", b.Html)
            ' The current task's rollover shows the _on variant of its image.
            Assert.Contains("<img id=""ucWinApp_Image1"" name=""ucWinApp_Image1"" src=""images/winapp_on.gif""", b.Html)
        End Using
    End Sub

    <Fact>
    Public Sub TaskRolloverClick_SwitchesTheTask()
        Using b As Browser = EnterSite()
            ' Posts the current GetStarted form with the Web Applications rollover as event
            ' target, which changes the task kept in the session.
            b.PostBack("ucWebApp$lnkButton1")
            Assert.EndsWith("/GetStarted.aspx", b.Url.AbsolutePath)
            Assert.Equal("Web Applications ...", b.TextOf("lblBreadCrumb"))
            Assert.Equal(New String() {"Code Samples", "QuickStart Guides"}, Categories(b))
            Assert.Contains("Small Web Forms programs that show one technique each.", b.Html)
            Assert.Contains("src=""images/webapp_on.gif""", b.Html)
            ' The Windows rollover drops back to its plain image once another task is current.
            Assert.Contains("src=""images/winapp.gif""", b.Html)

            ' With the edition key absent the edition is Prof+, so PPC gives no Compact Framework warning.
            b.PostBack("ucPPCApp$lnkButton1")
            Assert.Equal("Mobile Applications ...", b.TextOf("lblBreadCrumb"))
            ' TextOf gives the empty string for an empty label, which is what this check expects.
            Assert.Equal("", b.TextOf("lblErr"))
            Assert.Empty(Categories(b))

            ' The MobApp task lives on its own page.
            b.PostBack("ucMobApp$lnkButton1")
            ' This postback's redirect leaves GetStarted for a separate page.
            Assert.EndsWith("/ComponentOne.aspx", b.Url.AbsolutePath)
        End Using
    End Sub

    <Fact>
    Public Sub CategoryClick_LeadsToContents_ListingThatCategorysItems()
        Using b As Browser = EnterSite()
            ' ClickLink finds the __doPostBack anchor by its visible text and posts its event
            ' target, failing the test if no such link is on the page.
            b.ClickLink("Conceptual Overviews")
            Assert.EndsWith("/Contents.aspx", b.Url.AbsolutePath)
            Assert.Equal("Windows Applications ... Conceptual Overviews", b.TextOf("lblBreadCrumb"))
            Assert.Equal(New String() {"Windows Forms Architecture"}, ItemNames(b))
            ' Ten items or fewer: no search box.
            Assert.DoesNotContain("id=""txtSearch""", b.Html)

            ' Another task's category: Contents follows the task in Session.
            b.PostBack("ucWebApp$lnkButton1")
            Assert.EndsWith("/GetStarted.aspx", b.Url.AbsolutePath)
            b.ClickLink("Code Samples")
            Assert.Equal("Web Applications ... Code Samples", b.TextOf("lblBreadCrumb"))
            ' Posting from Contents lands on GetStarted, and the category click then lists the Web
            ' Applications items.
            Assert.Equal(New String() {"Web Forms Validation", "Session State"}, ItemNames(b))
        End Using
    End Sub

    <Fact>
    Public Sub Search_FiltersTheItems_AndAnEmptySearchShowsAllAgain()
        Using b As Browser = EnterSite()
            b.ClickLink("Code Samples")
            ' Only the VB items of task 1, in Sort order; more than ten, so the search box shows.
            Assert.Equal(CodeSamplesTask1, ItemNames(b))
            ' With twelve items, more than ten, the search box is rendered.
            Assert.Contains("id=""txtSearch""", b.Html)

            ' Sending cmdSearch with its caption marks the Search button as the pressed submit
            ' control; Submit merges these values over the page's hidden fields.
            b.Submit(New Dictionary(Of String, String) From {{"txtSearch", "data"}, {"cmdSearch", "Search"}})
            Assert.Equal(New String() {"Data Binding a Grid", "Data Form Wizard Output", "Reading XML Data"}, ItemNames(b))
            ' Three matches give the plural "Records" after the search text.
            Assert.Equal("data: 3 Records Found", b.TextOf("lblResults"))

            ' A match in the description counts too, and one match is a "Record".
            b.Submit(New Dictionary(Of String, String) From {{"txtSearch", "installer"}, {"cmdSearch", "Search"}})
            Assert.Equal(New String() {"Windows Services"}, ItemNames(b))
            Assert.Equal("installer: 1 Record Found", b.TextOf("lblResults"))

            ' An empty search text restores the full list and leaves lblResults empty.
            b.Submit(New Dictionary(Of String, String) From {{"txtSearch", ""}, {"cmdSearch", "Search"}})
            Assert.Equal(CodeSamplesTask1, ItemNames(b))
            Assert.Equal("", b.TextOf("lblResults"))
        End Using
    End Sub

    <Fact>
    Public Sub Items_LinkToTheirLocalFile_OrToTheCdFolder_AndWithoutTheCdThePageSaysSo()
        ' The Application folder under the site's CD folder is what the page checks to decide
        ' whether the CD is present.
        Dim cdApplication As String = Path.Combine(_site.SiteDir, "CD", "Application")
        Using b As Browser = EnterSite()
            b.ClickLink("Sample Book Chapters")
            Dim rows As List(Of String()) = Items(b)
            ' Three rows: the first local, the other two on the CD.
            Assert.Equal(3, rows.Count)
            Assert.Equal("", b.TextOf("lblErr"))

            ' A local item links to its file under Content/, which the site serves.
            Assert.Equal("Content/Windows Applications/Sample Book Chapters/chapter1.htm", rows(0)(0))
            Assert.Equal("_blank", rows(0)(1))
            ' A separate browser has no Url yet, so the relative href resolves against the base
            ' address.
            Using file As Browser = NewBrowser()
                file.Get(rows(0)(0))
                Assert.Contains("<h1>Chapter 1: Forms</h1>", file.Html)
            End Using

            ' An item on the CD links into the CD folder that AllCD (web.config) names.
            Assert.Equal("file://" & Path.Combine(_site.SiteDir, "CD") & "\CD Content\chapter5.pdf", rows(1)(0))
            ' The expected href joins "CD Content" with a backslash, while this check builds the
            ' same file path with Path.Combine.
            Assert.True(File.Exists(Path.Combine(_site.SiteDir, "CD", "CD Content", "chapter5.pdf")))

            ' Without the CD (no Application folder) the CD items get no link and the page asks for the CD.
            Directory.Move(cdApplication, cdApplication & ".away")
            ' The folder is moved back in Finally even when the request fails, so later tests
            ' still see the CD.
            Try
                ' Get resolves "Contents.aspx" against the current Contents URL and reloads it in
                ' the same session, keeping the chosen category.
                b.Get("Contents.aspx")
            Finally
                Directory.Move(cdApplication & ".away", cdApplication)
            End Try
            rows = Items(b)
            Assert.Equal("Content/Windows Applications/Sample Book Chapters/chapter1.htm", rows(0)(0))
            ' The two CD rows keep their names but get an empty href.
            Assert.Equal("", rows(1)(0))
            Assert.Equal("", rows(2)(0))
            Assert.Contains("requires the Visual Basic .NET Resource Kit CD", b.TextOf("lblErr"))
        End Using
    End Sub

    <Fact>
    Public Sub MsdePage_ShowsItsThreeLinks()
        Using b As Browser = NewBrowser()
            b.Get("MSDE.aspx")
            ' The two arrays are parallel: index i pairs a link id suffix with its window target.
            Dim targets As String() = {"_new1", "_new2", "_new3"}
            Dim names As String() = {"ConfigureNetSDK", "ConfigureASPUser", "ConfigureNSUser"}
            For i As Integer = 0 To 2
                Dim link As Match = Regex.Match(b.Html, "<a id=""hl" & names(i) & """ href=""([^""]*)"" target=""([^""]*)""")
                Assert.True(link.Success, names(i))
                ' Each link points at a file of the same name directly in the site folder.
                Assert.Equal("file://" & Path.Combine(_site.SiteDir, names(i)), link.Groups(1).Value)
                Assert.Equal(targets(i), link.Groups(2).Value)
                Assert.True(File.Exists(Path.Combine(_site.SiteDir, names(i))))
            Next
            ' Its Enter rollover goes back to Welcome.
            b.PostBack("ucEnter$lnkButton1")
            ' On the MSDE page the Enter rollover goes back to Welcome rather than on to
            ' GetStarted.
            Assert.EndsWith("/Welcome.aspx", b.Url.AbsolutePath)
        End Using
    End Sub

    <Fact>
    Public Sub ReadMe_IsServed()
        Using b As Browser = NewBrowser()
            b.Get("ReadMe.aspx")
            Assert.Contains("<h1>Read Me</h1>", b.Html)
        End Using
    End Sub

    <Fact>
    Public Sub EvalLink_GoesToTheRapidEvaluationPage()
        Using b As Browser = NewBrowser()
            b.Get("Welcome.aspx")
            ' lnkEval sits on the page itself, so its event target carries no control prefix.
            b.PostBack("lnkEval")
            Assert.EndsWith("/rapideval/Default.aspx", b.Url.AbsolutePath)
            Assert.Contains("<h1>Rapid Evaluation</h1>", b.Html)
        End Using
    End Sub
End Class
