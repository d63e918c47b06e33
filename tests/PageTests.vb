''' <summary>
''' The served page (start.sh must be running) as a browser posts it, with the rows of prefix 72.
''' </summary>
Public Class PageTests

    ''' <summary>
    ''' Prefix 72 keeps these rows apart from the other test classes; the seed runs once, before the
    ''' class is first used.
    ''' </summary>
    Shared Sub New()
        TestData.Seed("72")
    End Sub

    ''' <summary>
    ''' Signs in as U72A of clinic C72A with outlet O72A, the user who holds the multi-clinic right,
    ''' then opens the page.
    ''' </summary>
    Private Shared Function SignedIn() As PageClient
        Return New PageClient("U72A", "C72A", "O72A")
    End Function

    ''' <summary>
    ''' Collects every doc no from 072000 to 072009 after the first &lt;tbody&gt;, sorts them and
    ''' compares them with docNos, so expected values must be given in ascending order; passing none
    ''' asserts an empty list.
    ''' </summary>
    Private Shared Sub AssertRows(ByVal page As PageClient, ByVal ParamArray docNos() As String)
        Dim strRows As String = page.Html.Substring(page.Html.IndexOf("<tbody>"))
        Dim shown = Text.RegularExpressions.Regex.Matches(strRows, "\b07200\d\b").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Value)
        Assert.Equal(docNos, shown.OrderBy(Function(d) d))
    End Sub

    <Fact>
    Public Sub NotSignedInGoesToTheSignInPage()
        Dim page As New PageClient()
        page.Open()
        ' The client doesn't follow redirects, so the 302 from the session check is seen directly.
        Assert.Equal(Net.HttpStatusCode.Found, page.Response.StatusCode)
        Assert.Equal("/Login.aspx", page.Response.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Public Sub OpeningShowsDefaultsOutletsClinicsAndTheLastSevenDays()
        Dim page As PageClient = SignedIn()
        Assert.Equal(Format(Date.Today.AddDays(-7), "dd/MM/yyyy"), page.Field("txtFDate"))
        Assert.Equal(Format(Date.Today, "dd/MM/yyyy"), page.Field("txtTDate"))
        Assert.Equal({"--All--", "O72A"}, page.Options("ddlOutlet"))
        Assert.Equal("O72A", page.Field("ddlOutlet"))
        Assert.Equal("C72A", page.Field("ddlClinic"))
        Assert.Contains("C72B", page.Options("ddlClinic"))
        ' From seven days back to today at outlet O72A this leaves 072001 and 072003; 072005 is
        ' eight days old and 072002 belongs to O72B.
        AssertRows(page, "072001", "072003")

        ' U72B has no ALLOW_MULTICLINIC row, so no clinic options come back and only its own
        ' outlet's 072002 shows.
        Dim withoutRight As New PageClient("U72B", "C72A", "O72B")
        Assert.Empty(withoutRight.Options("ddlClinic"))
        Assert.DoesNotContain("id=""Span9""", withoutRight.Html)
        AssertRows(withoutRight, "072002")
    End Sub

    <Fact>
    Public Sub SearchNarrowsTheRowsAndWarnsWhenNothingIsFound()
        Dim page As PageClient = SignedIn()
        ' Post sends every field of the last response, so each later step keeps the earlier
        ' filters unless it overwrites them; the five-digit doc no comes back zero-padded.
        page.Post("imgsearch", "Search", "txtdocno", "72002", "ddlOutlet", "--All--")
        Assert.Equal("072002", page.Field("txtdocno"))
        AssertRows(page, "072002")
        ' Store type, outlet O72A and item I72B, sent through the hidden field rather than
        ' txt_ItemCode, leave only 072003.
        page.Post("imgsearch", "Search", "txtdocno", "", "ddlType", "S", "ddlOutlet", "O72A", "hdn_itcode", "I72B")
        AssertRows(page, "072003")
        ' From two days back with type 0 and all outlets, only 072001 is left; txtdocno is still
        ' empty from the step before.
        page.Post("btnFill", "", "txtFDate", Format(Date.Today.AddDays(-2), "dd/MM/yyyy"), "ddlType", "0", "ddlOutlet", "--All--", "hdn_itcode", "")
        AssertRows(page, "072001")
        page.Post("imgsearch", "Search", "txtdocno", "999999")
        AssertRows(page)
        Assert.Contains("ShowError('Warning','No Data Found ');", page.Html)
        page.Post("btnFill", "", "txtFDate", "")
        Assert.Contains("ShowError('Warning','From Date Cannot be null');", page.Html)
    End Sub

    <Fact>
    Public Sub ClinicChoiceReloadsOutletsAndSelectWarns()
        Dim page As PageClient = SignedIn()
        ' Setting __EVENTTARGET plays the list's own postback; in C72B this user's only outlet is
        ' O72C.
        page.Post("__EVENTTARGET", "ddlClinic", "ddlClinic", "C72B")
        Assert.Equal({"--All--", "O72C"}, page.Options("ddlOutlet"))
        page.Post("imgsearch", "Search")
        AssertRows(page, "072004")
        page.Post("__EVENTTARGET", "ddlClinic", "ddlClinic", "--Select--")
        Assert.Equal({"--Select--"}, page.Options("ddlOutlet"))
        page.Post("imgsearch", "Search")
        AssertRows(page)
        Assert.Contains("ShowError('Warning','Select A Clinic');", page.Html)
    End Sub

    <Fact>
    Public Sub ClearRestoresTheDefaults()
        Dim page As PageClient = SignedIn()
        page.Post("imgsearch", "Search", "txtdocno", "72002", "ddlType", "P", "ddlOutlet", "O72B", "txtFDate", "01/01/2020")
        page.Post("btnCancel", "Clear")
        Assert.Equal({"", "0", "--All--", Format(Date.Today.AddDays(-7), "dd/MM/yyyy")}, {page.Field("txtdocno"), page.Field("ddlType"), page.Field("ddlOutlet"), page.Field("txtFDate")})
        ' Clear sets the outlet to --All-- rather than the signed-in outlet, so 072002 of O72B now
        ' shows.
        AssertRows(page, "072001", "072002", "072003")
    End Sub

    <Theory>
    <InlineData("imgbtn_excel", "RequisitionStatus.xls")>
    <InlineData("btnWord", "RequisitioStatus.doc")>
    <InlineData("hidden_button", "PendingPrerequestList.doc")>
    Public Sub ExportsCarryTheHeaderRowsAndPrintedUser(ByVal strButton As String, ByVal strFile As String)
        Dim page As PageClient = SignedIn()
        ' Any value marks the named button as the one clicked; hdn_value carries the table that a
        ' print sends.
        page.Post(strButton, "x", "hdn_value", "<table><tr><td>posted 072003</td></tr></table>")
        Dim disposition As Net.Http.Headers.ContentDispositionHeaderValue = page.Response.Content.Headers.ContentDisposition
        Assert.Equal({"attachment", strFile}, {disposition.DispositionType, disposition.FileName})
        Assert.Contains("<b>Hospital 72</b><br/>1 Main Road<br />0400 111 222", page.Html)
        Assert.Contains(If(strButton = "hidden_button", "posted 072003", "072003"), page.Html)
        Assert.Matches("Printed User :(</td>\s*<td[^>]*>)? ?Tester", page.Html)
        If strButton <> "hidden_button" Then Assert.Contains("( Outlet : Ward Store 72 )", page.Html)
        ' The file ends with the report: the page's own markup doesn't follow it.
        Assert.DoesNotContain("__VIEWSTATE", page.Html)
    End Sub

    <Fact>
    Public Sub AnErrorInAHandlerLandsInTheLogFile()
        Dim strLog As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/App_Data/Error.log")
        Dim page As PageClient = SignedIn()
        Dim lengthBefore As Long = If(File.Exists(strLog), New FileInfo(strLog).Length, 0)
        ' February has no 31st, so reading the from date fails and the page logs the exception;
        ' only the text added after lengthBefore is checked.
        page.Post("imgsearch", "Search", "txtFDate", "31/02/2026")
        Dim strAdded As String = File.ReadAllText(strLog).Substring(CInt(lengthBefore))
        Assert.Contains("Method : FillRpt , Exception: ", strAdded)
        Assert.Contains("FormatException", strAdded)
    End Sub

End Class
