''' <summary>
''' Rows the tests insert: for a two-digit prefix p, clinics CpA and CpB, outlets OpA and OpB of
''' clinic A and OpC of clinic B, user UpA (outlets A and C, ALLOW_MULTICLINIC in clinic A) and
''' UpB (outlet B), items IpA and IpB, and requisitions 0p001 to 0p005 dated 1, 3, 7, 2 and 8 days
''' back; 0p004 belongs to clinic B.
''' </summary>
Public Module TestData

    Private Sub Exec(ByVal strSql As String, ByVal ParamArray values() As Object)
        Using con As New MySqlConnection(Configuration.ConfigurationManager.ConnectionStrings("InventoryDB").ConnectionString)
            Using cmd As New MySqlCommand(strSql, con)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                con.Open()
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Sub Insert(ByVal strTable As String, ByVal strColumns As String, ByVal ParamArray values() As Object)
        ' Table and column names go into the text and the values go in as parameters:
        ' Insert("item", "it_code, it_desc", "I71A", "Gauze 71") runs INSERT INTO item (it_code,
        ' it_desc) VALUES (@p0,@p1).
        Exec("INSERT INTO " & strTable & " (" & strColumns & ") VALUES (" & String.Join(",", Enumerable.Range(0, values.Length).Select(Function(i) "@p" & i)) & ")", values)
    End Sub

    Private Sub Requisition(ByVal p As String, ByVal n As Integer, ByVal iDaysBack As Integer, ByVal strClinic As String, ByVal strOutlet As String, ByVal strType As String, ByVal strItem As String, ByVal reqQty As Decimal, ByVal supQty As Decimal, ByVal strDept As Object, ByVal strGen As Object)
        ' p 71 and n 3 give 071003; n from 1 to 5 keeps the doc no to six characters.
        Dim strDocNo As String = "0" & p & "00" & n
        ' Each requisition goes to the other clinic of the pair, so A sends to B and B sends to A.
        Insert("requisition", "rq_docno, rq_date, mh_code, ou_code, rq_to_mhcode, rq_type", strDocNo, Date.Today.AddDays(-iDaysBack),
               "C" & p & strClinic, "O" & p & strOutlet, "C" & p & If(strClinic = "A", "B", "A"), strType)
        ' The line finds its rq_id by doc no, so the header must be inserted first. An approval
        ' date of today is written only where that approval is given; otherwise both values stay
        ' null.
        Exec("INSERT INTO requisition_line (rq_id, it_code, reqqty, supqty, dept_approval, dept_apprdate, gen_approval, gen_apprdate, remarks)" &
             " SELECT rq_id, @p1, @p2, @p3, @p4, @p5, @p6, @p7, 'urgent' FROM requisition WHERE rq_docno = @p0",
             strDocNo, "I" & p & strItem, reqQty, supQty, strDept, If(strDept Is DBNull.Value, DBNull.Value, Date.Today), strGen, If(strGen Is DBNull.Value, DBNull.Value, Date.Today))
    End Sub

    Public Sub Seed(ByVal p As String)
        ' Deleting by prefix makes seeding repeatable. Lines go first because they are found
        ' through the requisition rows that the next statement removes.
        Exec("DELETE FROM requisition_line WHERE rq_id IN (SELECT rq_id FROM requisition WHERE rq_docno LIKE @p0)", "0" & p & "%")
        Exec("DELETE FROM requisition WHERE rq_docno LIKE @p0", "0" & p & "%")
        Exec("DELETE FROM user_menu WHERE mh_code LIKE @p0", "C" & p & "%")
        Exec("DELETE FROM outlet_user WHERE ou_code LIKE @p0", "O" & p & "%")
        Exec("DELETE FROM outlet WHERE ou_code LIKE @p0", "O" & p & "%")
        Exec("DELETE FROM item WHERE it_code LIKE @p0", "I" & p & "%")
        Exec("DELETE FROM clinic WHERE mh_code LIKE @p0", "C" & p & "%")
        ' Only clinic A gets an address and phone, which the export headers show.
        Insert("clinic", "mh_code, mhc_desc, hoc_name, hoc_address, hoc_phone", "C" & p & "A", "Clinic " & p & "A", "Hospital " & p, "1 Main Road", "0400 111 222")
        Insert("clinic", "mh_code, mhc_desc, hoc_name", "C" & p & "B", "Clinic " & p & "B", "Hospital " & p & "B")
        Insert("outlet", "ou_code, ouc_desc, mh_code", "O" & p & "A", "Ward Store " & p, "C" & p & "A")
        Insert("outlet", "ou_code, ouc_desc, mh_code", "O" & p & "B", "Theatre " & p, "C" & p & "A")
        Insert("outlet", "ou_code, ouc_desc, mh_code", "O" & p & "C", "Annex " & p, "C" & p & "B")
        Insert("outlet_user", "ou_code, user_code", "O" & p & "A", "U" & p & "A")
        Insert("outlet_user", "ou_code, user_code", "O" & p & "C", "U" & p & "A")
        Insert("outlet_user", "ou_code, user_code", "O" & p & "B", "U" & p & "B")
        Insert("user_menu", "mh_code, user_code, module, menu_type, cmenu_uniqueid", "C" & p & "A", "U" & p & "A", "IT", "S", "ALLOW_MULTICLINIC")
        Insert("item", "it_code, it_desc", "I" & p & "A", "Gauze " & p)
        Insert("item", "it_code, it_desc", "I" & p & "B", "Syringe " & p)
        ' Doc 1 is fully issued and approved, 2 is partly issued with general approval pending, 3
        ' is rejected and not issued, 4 is in clinic B, and 5 sits just outside the seven-day
        ' window.
        Requisition(p, 1, 1, "A", "A", "S", "A", 10, 10, "Y", "Y")
        Requisition(p, 2, 3, "A", "B", "P", "B", 5, 2, "Y", DBNull.Value)
        Requisition(p, 3, 7, "A", "A", "S", "B", 4, 0, "R", DBNull.Value)
        Requisition(p, 4, 2, "B", "C", "S", "A", 3, 0, DBNull.Value, DBNull.Value)
        Requisition(p, 5, 8, "A", "A", "S", "A", 1, 0, DBNull.Value, DBNull.Value)
    End Sub

End Module
