Namespace Cylaza.Sysatro.CAS.Domain

    Public Class IndentBLL

        ''' <summary>
        ''' The outlets (OU_CODE, OUC_DESC) of the clinic that the user is allowed on.
        ''' </summary>
        Public Function GetOutletList(ByVal strMhCode As String, ByVal strUserCode As String, ByVal strExtra As String) As DataTable
            Return DataAccess.GetDataTable("SELECT o.ou_code AS OU_CODE, o.ouc_desc AS OUC_DESC FROM outlet o" &
                " JOIN outlet_user u ON u.ou_code = o.ou_code" &
                " WHERE o.mh_code = @mhcode AND u.user_code = @usercode ORDER BY o.ouc_desc",
                New MySqlParameter("@mhcode", strMhCode), New MySqlParameter("@usercode", strUserCode))
        End Function

        ''' <summary>
        ''' The clinics (Mh_Code, Mhc_Desc), narrowed by code and by the start of the name where
        ''' either is given; empty strings return all of them.
        ''' </summary>
        Public Function GetMultiHospitalList(ByVal strMhCode As String, ByVal strText As String, ByVal strExtra As String) As DataTable
            Return DataAccess.GetDataTable("SELECT mh_code AS Mh_Code, mhc_desc AS Mhc_Desc FROM clinic" &
                " WHERE (@mhcode = '' OR mh_code = @mhcode) AND (@text = '' OR mhc_desc LIKE CONCAT(@text, '%'))" &
                " ORDER BY mhc_desc",
                New MySqlParameter("@mhcode", strMhCode), New MySqlParameter("@text", strText))
        End Function

        ''' <summary>
        ''' One row per requisition line of the clinic dated from dtFrom to dtTo inclusive. Empty
        ''' item code, type and doc no, and outlet "ALL", leave that filter off. Type is "S" store
        ''' or "P" pharmacy.
        ''' </summary>
        Public Function GetRequisitionStatus(ByVal dtFrom As Date, ByVal dtTo As Date, ByVal strItemCode As String, ByVal strType As String, ByVal strDocNo As String, ByVal strOutletCode As String, ByVal strMhCode As String) As DataTable
            Return DataAccess.GetDataTable("SELECT r.rq_docno AS docno, DATE_FORMAT(r.rq_date, '%d/%m/%Y') AS docdate," &
                " fc.mhc_desc AS FromClinic, o.ouc_desc AS outlet, tc.mhc_desc AS ToClinic," &
                " CASE r.rq_type WHEN 'S' THEN 'Store' WHEN 'P' THEN 'Pharmacy' END AS STPH," &
                " i.it_desc AS item, l.reqqty, l.supqty," &
                " CASE l.dept_approval WHEN 'Y' THEN 'Approved' WHEN 'R' THEN 'Rejected' ELSE 'Pending' END AS deptapproval," &
                " DATE_FORMAT(l.dept_apprdate, '%d/%m/%Y') AS srd_depapprdate," &
                " CASE l.gen_approval WHEN 'Y' THEN 'Approved' WHEN 'R' THEN 'Rejected' ELSE 'Pending' END AS genapproval," &
                " DATE_FORMAT(l.gen_apprdate, '%d/%m/%Y') AS srd_genapprdate, l.remarks AS Remarks," &
                " CASE WHEN l.supqty <= 0 THEN 'Not Issued' WHEN l.supqty < l.reqqty THEN 'Partly Issued' ELSE 'Issued' END AS issuestatus" &
                " FROM requisition r JOIN requisition_line l ON l.rq_id = r.rq_id" &
                " JOIN clinic fc ON fc.mh_code = r.mh_code JOIN clinic tc ON tc.mh_code = r.rq_to_mhcode" &
                " JOIN outlet o ON o.ou_code = r.ou_code JOIN item i ON i.it_code = l.it_code" &
                " WHERE r.mh_code = @mhcode AND r.rq_date BETWEEN @fromdate AND @todate" &
                " AND (@itcode = '' OR l.it_code = @itcode) AND (@type = '' OR r.rq_type = @type)" &
                " AND (@docno = '' OR r.rq_docno = @docno) AND (@oucode = 'ALL' OR r.ou_code = @oucode)" &
                " ORDER BY r.rq_date, r.rq_docno, l.rql_id",
                New MySqlParameter("@mhcode", strMhCode), New MySqlParameter("@fromdate", dtFrom.Date),
                New MySqlParameter("@todate", dtTo.Date), New MySqlParameter("@itcode", strItemCode),
                New MySqlParameter("@type", strType), New MySqlParameter("@docno", strDocNo),
                New MySqlParameter("@oucode", strOutletCode))
        End Function

    End Class

End Namespace
