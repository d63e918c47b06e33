''' <summary>
''' Runs the Domain query classes straight against the database, with no web request, on the rows
''' that TestData.Seed writes for prefix 71. Each test builds its own IndentBLL, MenuBLL or
''' GenFunction and checks the returned DataTable's columns or row order against values worked out
''' from those rows. A change to the seed's dates, outlets or approvals therefore changes the
''' expected strings here.
''' </summary>
Public Class DomainTests

    Shared Sub New()
        TestData.Seed("71")
    End Sub

    ''' <summary>
    ''' Joins the doc nos in the order the query returns them, so the theory checks the ORDER BY by
    ''' date as well as which rows pass.
    ''' </summary>
    Private Shared Function DocNos(ByVal dt As DataTable) As String
        Return String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) r("docno").ToString()))
    End Function

    ''' <summary>
    ''' Days back count from today. Within seven days, clinic A has 071003 (7 days), 071002 (3) and
    ''' 071001 (1), oldest first; 071005 at eight days and clinic B's 071004 drop out. The 8-to-7
    ''' case shows that both ends of the range are kept.
    ''' </summary>
    <Theory>
    <InlineData(7, 0, "", "", "", "ALL", "C71A", "071003,071002,071001")>
    <InlineData(8, 7, "", "", "", "ALL", "C71A", "071005,071003")>
    <InlineData(7, 0, "", "", "071002", "ALL", "C71A", "071002")>
    <InlineData(7, 0, "I71A", "", "", "ALL", "C71A", "071001")>
    <InlineData(7, 0, "", "S", "", "ALL", "C71A", "071003,071001")>
    <InlineData(7, 0, "", "P", "", "ALL", "C71A", "071002")>
    <InlineData(7, 0, "", "", "", "O71B", "C71A", "071002")>
    <InlineData(7, 0, "", "", "", "ALL", "C71B", "071004")>
    Public Sub EachFilterOfTheRequisitionStatusNarrowsTheRows(ByVal iFromBack As Integer, ByVal iToBack As Integer, ByVal strItem As String, ByVal strType As String, ByVal strDocNo As String, ByVal strOutlet As String, ByVal strClinic As String, ByVal strExpected As String)
        Dim dt As DataTable = New IndentBLL().GetRequisitionStatus(Date.Today.AddDays(-iFromBack), Date.Today.AddDays(-iToBack), strItem, strType, strDocNo, strOutlet, strClinic)
        Assert.Equal(strExpected, DocNos(dt))
    End Sub

    <Fact>
    Public Sub RequisitionRowsSpellOutDatesApprovalsAndIssueStatus()
        Dim dt As DataTable = New IndentBLL().GetRequisitionStatus(Date.Today.AddDays(-7), Date.Today, "", "", "", "ALL", "C71A")
        Dim rows = dt.Rows.Cast(Of DataRow).ToDictionary(Function(r) r("docno").ToString())
        Dim r1 As DataRow = rows("071001")
        Assert.Equal(Format(Date.Today.AddDays(-1), "dd/MM/yyyy"), r1("docdate"))
        Assert.Equal({"Clinic 71A", "Ward Store 71", "Clinic 71B", "Store", "Gauze 71", "Approved", "Approved", "Issued"},
                     {r1("FromClinic"), r1("outlet"), r1("ToClinic"), r1("STPH"), r1("item"), r1("deptapproval"), r1("genapproval"), r1("issuestatus")})
        Assert.Equal(Format(Date.Today, "dd/MM/yyyy"), r1("srd_genapprdate"))
        Assert.Equal({"Pharmacy", "Approved", "Pending", "Partly Issued"}, {rows("071002")("STPH"), rows("071002")("deptapproval"), rows("071002")("genapproval"), rows("071002")("issuestatus")})
        ' 071003 has no general approval, so its date column is DBNull, whose ToString gives an
        ' empty string.
        Assert.Equal({"Rejected", "Not Issued", ""}, {rows("071003")("deptapproval"), rows("071003")("issuestatus"), rows("071003")("srd_genapprdate").ToString()})
    End Sub

    <Fact>
    Public Sub OutletsFollowClinicAndUser()
        Dim objBll As New IndentBLL()
        ' U71A is linked to O71A and O71C, but only O71A belongs to C71A, so the list must match
        ' both the clinic and the user.
        Assert.Equal({"O71A"}, objBll.GetOutletList("C71A", "U71A", "").Rows.Cast(Of DataRow).Select(Function(r) r("OU_CODE")))
        Assert.Equal({"O71C"}, objBll.GetOutletList("C71B", "U71A", "").Rows.Cast(Of DataRow).Select(Function(r) r("OU_CODE")))
        Assert.Equal({"Theatre 71"}, objBll.GetOutletList("C71A", "U71B", "").Rows.Cast(Of DataRow).Select(Function(r) r("OUC_DESC")))
    End Sub

    <Fact>
    Public Sub ClinicListHoldsEveryClinic()
        ' Uses Contains rather than equality because the table also holds the clinics of the other
        ' test prefixes.
        Dim codes = New IndentBLL().GetMultiHospitalList("", "", "").Rows.Cast(Of DataRow).Select(Function(r) r("Mh_Code").ToString())
        Assert.Contains("C71A", codes)
        Assert.Contains("C71B", codes)
    End Sub

    <Fact>
    Public Sub MultiClinicRightIsFoundOnlyWhereTheUserHoldsIt()
        Dim objMenu As New MenuBLL()
        ' DataTable.Select filters the returned rows; only the C71A and U71A pair was given
        ' ALLOW_MULTICLINIC.
        Assert.Single(objMenu.GetUserMenuData("C71A", "U71A", "", "IT", "S", "").Select("CMENU_UNIQUEID='ALLOW_MULTICLINIC'"))
        Assert.Empty(objMenu.GetUserMenuData("C71A", "U71B", "", "IT", "S", "").Select("CMENU_UNIQUEID='ALLOW_MULTICLINIC'"))
        Assert.Empty(objMenu.GetUserMenuData("C71B", "U71A", "", "IT", "S", "").Select("CMENU_UNIQUEID='ALLOW_MULTICLINIC'"))
    End Sub

    <Fact>
    Public Sub ConvertToDateReadsTextInTheGivenFormat()
        Dim dtResult As Date
        ' Day first: 09/03/2026 must read as 9 March, not 9 September.
        Call New GenFunction().ConvertToDate("09/03/2026", dtResult, "dd/MM/yyyy")
        Assert.Equal(New Date(2026, 3, 9), dtResult)
    End Sub

End Class
