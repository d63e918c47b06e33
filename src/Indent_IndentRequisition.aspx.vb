Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Text
Imports Cylaza.Sysatro.CAS.Domain

Partial Class Indent_IndentRequisition
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared helper used throughout the page for the session check, for injecting client script
    ''' (DateShow, ShowError), for parsing dd/MM/yyyy text into dates and for logging every caught
    ''' exception.
    ''' </summary>
    Dim objGenFun As New GenFunction
    ''' <summary>
    ''' Holds the result of the last GetRequisitionStatus call made by FillRpt. Because ASP.NET
    ''' builds a new page instance for every request, it never carries rows from one postback to the
    ''' next.
    ''' </summary>
    Private _dt As New DataTable
    ''' <summary>
    ''' strFdate and strTdate are copies of the date text boxes taken in FillRpt. They are converted
    ''' into Fdate and Tdate before the query runs.
    ''' </summary>
    Dim strFdate As String
    Dim strTdate As String
    ''' <summary>
    ''' Clinic code sent to GetRequisitionStatus. FillRpt takes it from Session("HoCode") when the
    ''' clinic list has no items, and from the chosen clinic otherwise.
    ''' </summary>
    Dim ot_mhcode As String
    ''' <summary>
    ''' Declared as String but assigned an Integer row count. The later comparison with 0 relies on
    ''' VB's implicit conversion, so "0" compares equal to 0.
    ''' </summary>
    Dim ccount As String
    Dim Fdate As Date
    Dim Tdate As Date


#Region "PageLoad"
    ''' <summary>
    ''' Registers the three export buttons as full postback controls because their handlers replace
    ''' the response with a file download, which a partial update cannot deliver. On first load it
    ''' sets a date range from seven days ago to today and loads outlets for the session clinic. The
    ''' clinic picker is shown only for users whose menu data has ALLOW_MULTICLINIC. It then
    ''' preselects the session outlet and runs the report. DateShow is run again on every request so
    ''' the client date script is set up after postbacks too.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim scriptMgr As ScriptManager = ScriptManager.GetCurrent(Page)
            scriptMgr.RegisterPostBackControl(Me.btnWord)
            scriptMgr.RegisterPostBackControl(Me.hidden_button)
            scriptMgr.RegisterPostBackControl(Me.imgbtn_excel)
            objGenFun.CheckSession()
            If Not IsPostBack Then
                objGenFun.RunScript(Me, "DateShow();", False)
                txtFDate.Value = Format(Date.Today.Date.AddDays(-7), "dd/MM/yyyy")
                txtTDate.Value = Format(Date.Today.Date, "dd/MM/yyyy")
                fillComboOutlet(Session("HoCode"))

                Dim objMenuTb As DataTable = New MenuBLL().GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "IT", "S", "")
                ' DataTable.Select returns the rows matching the filter expression, so a non-empty
                ' array means the user's menu includes the multi-clinic entry.
                If objMenuTb.Select("CMENU_UNIQUEID='ALLOW_MULTICLINIC'").Length > 0 Then
                    fillcombo()
                    ddlClinic.SelectedValue = Session("HoCode")
                Else
                    ' When the clinic list is hidden it is never bound and keeps no items, so its
                    ' SelectedIndex stays -1. FillRpt reads that as "use the session clinic".
                    Me.Span9.Visible = False
                    Me.ddlClinic.Visible = False
                End If

                ddlOutlet.SelectedValue = Session("IndentOutletCode")
                RptrStoreRequestTable.DataSource = New DataTable
                RptrStoreRequestTable.DataBind()
                FillRpt()
            End If
            objGenFun.RunScript(Me, "DateShow();", False)
        Catch ex As Exception
            ' Any exception is logged and the rest of the first-load steps are skipped, including
            ' the preselection and FillRpt.
            objGenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region


#Region "FILL COMBO Outlet"
    ''' <summary>
    ''' Fills the outlet dropdown for a clinic code. With no outlets, the dropdown and its label
    ''' Span3 are hidden. Otherwise descriptions are proper-cased, OU_CODE becomes the item value,
    ''' and "--All--" is put at index 0, which FillRpt sends as "ALL".
    ''' </summary>
    Public Sub fillComboOutlet(Optional ByVal MhCode As String = "")
        Try
            Dim dt As New DataTable
            Dim Ct As String
            ' When MhCode is empty, Ct is never assigned and reaches GetOutletList as Nothing.
            If (MhCode.Length > 0) Then Ct = MhCode

            dt = New IndentBLL().GetOutletList(Ct, Session("UserCode"), "")
            ccount = dt.Rows.Count
            If (ccount = 0) Then
                ddlOutlet.Visible = False
                Span3.Visible = False
            Else
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' StrConv with ProperCase turns "CENTRAL PHARMACY" into "Central Pharmacy".
                    ' The change is made in the DataTable before binding, so only the displayed
                    ' text changes.
                    dt.Rows(i).Item("OUC_DESC") = StrConv(dt.Rows(i).Item("OUC_DESC").ToString(), VbStrConv.ProperCase)
                Next
                ddlOutlet.Visible = True
                Span3.Visible = True
                ddlOutlet.DataSource = dt
                ddlOutlet.DataTextField = "OUC_DESC"
                ddlOutlet.DataValueField = "OU_CODE"
                ddlOutlet.DataBind()
                ddlOutlet.Items.Insert(0, "--All--")
                ddlOutlet.SelectedIndex = 0
            End If

        Catch ex As System.Exception
            objGenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region

#Region "FILL"
    ''' <summary>
    ''' Loads every clinic by passing empty filters and proper-cases Mhc_Desc for display. It puts
    ''' "--Select--" at index 0, which FillRpt treats as no clinic chosen, then selects the
    ''' session's clinic code.
    ''' </summary>
    Public Sub fillcombo()
        Try
            Dim dt As New DataTable
            Dim Ct As String = ""
            Dim sb As String = ""

            dt = New IndentBLL().GetMultiHospitalList(Ct, sb, "")
            For i As Integer = 0 To dt.Rows.Count - 1
                dt.Rows(i).Item("Mhc_Desc") = StrConv(dt.Rows(i).Item("Mhc_Desc").ToString(), VbStrConv.ProperCase)
            Next

            ddlClinic.DataSource = dt
            ddlClinic.DataTextField = "Mhc_Desc"
            ddlClinic.DataValueField = "Mh_Code"
            ddlClinic.DataBind()
            ddlClinic.Items.Insert(0, "--Select--")
            ddlClinic.SelectedIndex = 0
            ddlClinic.SelectedValue = Session("HoCode")
        Catch ex As System.Exception
            objGenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Rejects an empty From or To date with a client-side warning and focuses that box. This is
    ''' the only place empty dates are refused, because FillRpt quietly fills in the defaults.
    ''' </summary>
    Protected Sub btnFill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFill.Click
        Try
            If txtFDate.Value = "" Then
                objGenFun.RunScript(Me, "ShowError('Warning','From Date Cannot be null');", True)
                txtFDate.Focus()
                Exit Sub
            ElseIf (txtTDate.Value = "") Then
                objGenFun.RunScript(Me, "ShowError('Warning','To Date Cannot be null');", True)
                txtTDate.Focus()
                Exit Sub
            End If
            FillRpt()
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

#Region "Fill Report"
    ''' <summary>
    ''' Resolves the clinic in three cases. Index -1 (clinic list not loaded) uses
    ''' Session("HoCode"). Index 0 ("--Select--") clears the repeater, warns, and stops before any
    ''' query. Any other index uses the trimmed selected value.
    ''' </summary>
    Sub FillRpt()

        If ddlClinic.SelectedIndex = -1 Then
            ot_mhcode = Session("HoCode")
        Else
            If (ddlClinic.SelectedIndex = 0) Then
                RptrStoreRequestTable.DataSource = New DataTable
                RptrStoreRequestTable.DataBind()
                objGenFun.RunScript(Me, "ShowError('Warning','Select A Clinic');", True)
                Exit Sub
            Else
                ot_mhcode = ddlClinic.SelectedItem.Value.Trim()
            End If
        End If

        Dim sOutletCode As String
        ' Both index 0 ("--All--") and -1 (no outlet items) send "ALL", so an empty or hidden
        ' outlet list does not limit the query.
        If ddlOutlet.SelectedIndex = 0 Then
            sOutletCode = "ALL"
        ElseIf ddlOutlet.SelectedIndex = -1 Then
            sOutletCode = "ALL"
        Else
            sOutletCode = ddlOutlet.SelectedValue
        End If

        Try
            Dim IndentType As String
            ' IIf evaluates both branches before choosing. Index 0 of ddlType sends an empty type
            ' string, and any other index sends its value.
            IndentType = IIf(ddlType.SelectedIndex = 0, "", ddlType.SelectedValue)
            ' Empty date boxes get the same defaults as first load: seven days back through today.
            If txtFDate.Value = "" Then
                txtFDate.Value = Format(Date.Today.Date.AddDays(-7), "dd/MM/yyyy")
            End If
            If txtTDate.Value = "" Then
                txtTDate.Value = Format(Date.Today.Date, "dd/MM/yyyy")
            End If
            strFdate = txtFDate.Value
            strTdate = txtTDate.Value
            ' Both strings use the same dd/MM/yyyy pattern the defaults were written with. Fdate
            ' and Tdate, as they stand after these calls, are the dates passed to the query.
            If strFdate <> "" Then objGenFun.ConvertToDate(strFdate, Fdate, "dd/MM/yyyy")
            If strTdate <> "" Then objGenFun.ConvertToDate(strTdate, Tdate, "dd/MM/yyyy")
            ' The document number is left-padded with zeros to six characters, so "123" becomes
            ' "000123"; values of six or more characters stay as they are. The padded text is
            ' written back into the box.
            If (txtdocno.Value.Trim <> "") Then txtdocno.Value = txtdocno.Value.PadLeft(6, "0"c)
            _dt = New IndentBLL().GetRequisitionStatus(Fdate, Tdate, hdn_itcode.Value, IndentType, txtdocno.Value.Trim, sOutletCode, ot_mhcode)
            ' A non-empty result is bound directly. An empty result binds an empty table, so stale
            ' rows from view state disappear, and the user gets a "No Data Found" warning.
            If _dt.Rows.Count > 0 Then
                RptrStoreRequestTable.DataSource = _dt
                RptrStoreRequestTable.DataBind()
            End If
            If (_dt.Rows.Count = 0) Then
                RptrStoreRequestTable.DataSource = New DataTable
                objGenFun.RunScript(Me, "ShowError('Warning','No Data Found ');", True)
                RptrStoreRequestTable.DataBind()
            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Reruns the report, then wraps the HTML posted in hdn_value in a Literal and renders it into
    ''' a string. It sends that HTML as a Word attachment, framed by the hospital name, address and
    ''' phone, a title, and a footer with the print time and user. The print time format gives the
    ''' month abbreviation, unpadded day, four-digit year, weekday name and 24-hour time.
    ''' </summary>
    Protected Sub hidden_button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles hidden_button.Click
        FillRpt()
        Dim dt As New DataTable
        Dim obj As New InsuranceBLL()
        Dim stringWriteBuilder As New StringBuilder()
        Dim stringWriter As New StringWriter(stringWriteBuilder)
        Dim htmlWrite As New HtmlTextWriter(stringWriter)
        Try
            Dim ltr As New Literal
            ltr.Text = Me.hdn_value.Value
            ltr.RenderControl(htmlWrite)

            Response.AppendHeader("content-disposition", "attachment;filename=PendingPrerequestList.doc")
            dt = obj.GetHospitalDetails()
            If dt.Rows.Count > 0 Then
                Response.Write("<center><span style='color:Purple'><b>" & dt.Rows(0)("hoc_name").ToString() & "</b><br/>" & dt.Rows(0)("Address").ToString() & "<br />" & dt.Rows(0)("hoc_phone").ToString() & "</span></center><br>")
            End If

            Response.Write("<span style='color:Maroon'><b>Requisition Status</b><br /></span><br>")
            Response.Charset = ""
            Response.Cache.SetCacheability(HttpCacheability.NoCache)
            Response.ContentType = "application/msword"
            Me.EnableViewState = False
            Response.Write(stringWriteBuilder.ToString())
            Response.Write("<br><span style='color:Purple;'>Date and Time : " & Format(Date.Now, "MMM d yyyy dddd HH:mm:ss") & "</span>")
            Response.Write("<br><span style='color:Purple;'>Printed User : " & Session("UserName") & "</span>")
            Response.Write("<br><span style='color:Purple;'></span>")
            System.Web.HttpContext.Current.ApplicationInstance.CompleteRequest()
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        ' Response.End is called outside the Try, so the ThreadAbortException it raises is not
        ' logged. It also stops the page's normal markup from being appended to the document.
        Response.End()
    End Sub

    ''' <summary>
    ''' Prepares the response for a Word download. It clears anything already buffered, turns
    ''' buffering on, and sets the attachment header, encoding and content type.
    ''' </summary>
    Sub Checkword()
        Try
            Response.Clear()
            Response.Buffer = True
            Response.AppendHeader("content-disposition", "attachment;filename=PendingPrerequestList.doc")
            Response.ContentEncoding = Encoding.UTF7
            Response.ContentType = "application/vnd-word"
            Me.EnableViewState = True
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Renders the repeater as it stands on this postback, without running the query again, so the
    ''' export shows the last bound rows. A specific outlet (index above 0) is named in the title,
    ''' such as "( Outlet : Main Store )". A footer row with user and time is appended after the
    ''' table markup.
    ''' </summary>
    Protected Sub btnWord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWord.Click

        Dim dt As New DataTable
        Dim obj As New InsuranceBLL()
        Dim stringWriteBuilder As New StringBuilder()
        Dim stringWriter As New StringWriter(stringWriteBuilder)
        Dim htmlWrite As New HtmlTextWriter(stringWriter)
        Try
            Me.RptrStoreRequestTable.RenderControl(htmlWrite)
            Response.AppendHeader("content-disposition", "attachment;filename=RequisitioStatus.doc")
            dt = obj.GetHospitalDetails()
            If dt.Rows.Count > 0 Then
                Response.Write("<center><span style='color:Purple'><b>" & dt.Rows(0)("hoc_name").ToString() & "</b><br/>" & dt.Rows(0)("Address").ToString() & "<br />" & dt.Rows(0)("hoc_phone").ToString() & "</span></center><br>")
            End If


            Response.Write("<span style='color:Maroon'><b>Requisition Status </b> " & If(Me.ddlOutlet.SelectedIndex > 0, " ( Outlet : " & Me.ddlOutlet.SelectedItem.Text & " ) ", "") & " <br /></span><br>")
            Response.Charset = ""
            Response.Cache.SetCacheability(HttpCacheability.NoCache)
            Response.ContentType = "application/msword"
            Me.EnableViewState = False
            Response.Output.Write(stringWriteBuilder.ToString())
            Response.Write("<tr>")
            Response.Write("<td colspan='2'style='text-align: right;' >Printed User :</td>")
            Response.Write("<td colspan='3' style='text-align: Left;'>" & Session("UserName") & " </td>")
            Response.Write("<td colspan='2' style='text-align: right;'>Date Time :</td>")
            Response.Write("<td colspan='3' style='text-align: Left;'>" & Format(Date.Now, "MMM d yyyy dddd HH:mm:ss") & "</td>")
            Response.Write("</tr>")
            System.Web.HttpContext.Current.ApplicationInstance.CompleteRequest()

        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        Response.End()
    End Sub
    ''' <summary>
    ''' Left empty so the export handlers can call RenderControl on the repeater directly. Without
    ''' this override, ASP.NET's check for a server form tag would throw during that render.
    ''' </summary>
    Public Overrides Sub VerifyRenderingInServerForm(ByVal control As Control)
    End Sub

    ''' <summary>
    ''' Same flow as the Word export, but sent as an .xls attachment with the Excel content type.
    ''' Excel opens the HTML table as a sheet, and the empty row before the footer leaves a blank
    ''' line under the data.
    ''' </summary>
    Protected Sub imgbtn_excel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgbtn_excel.Click
        Dim dt As New DataTable
        Dim obj As New InsuranceBLL()
        Dim stringWriteBuilder As New StringBuilder()
        Dim stringWriter As New StringWriter(stringWriteBuilder)
        Dim htmlWrite As New HtmlTextWriter(stringWriter)
        Try
            Me.RptrStoreRequestTable.RenderControl(htmlWrite)

            Response.AppendHeader("content-disposition", "attachment;filename=RequisitionStatus.xls")
            dt = obj.GetHospitalDetails()
            If dt.Rows.Count > 0 Then
                Response.Write("<center><span style='color:Purple'><b>" & dt.Rows(0)("hoc_name").ToString() & "</b><br/>" & dt.Rows(0)("Address").ToString() & "<br />" & dt.Rows(0)("hoc_phone").ToString() & "</span></center><br>")
            End If

            Response.Write("<span style='color:Maroon'><b>RequisitionStatus</b>" & If(Me.ddlOutlet.SelectedIndex > 0, " ( Outlet : " & Me.ddlOutlet.SelectedItem.Text & " ) ", "") & "<br /></span><br>")
            Response.Charset = ""
            Response.Cache.SetCacheability(HttpCacheability.NoCache)
            Response.ContentType = "application/vnd.ms-excel"
            Me.EnableViewState = False
            Response.Write(stringWriteBuilder.ToString())
            Response.Write("<tr></tr>")
            Response.Write("<tr>")
            Response.Write("<td colspan='2'style='text-align: right;' >Printed User :</td>")
            Response.Write("<td colspan='3' style='text-align: Left;'>" & Session("UserName") & " </td>")
            Response.Write("<td colspan='2' style='text-align: right;'>Date Time :</td>")
            Response.Write("<td colspan='3' style='text-align: Left;'>" & Format(Date.Now, "MMM d yyyy dddd HH:mm:ss") & "</td>")
            Response.Write("</tr>")
            System.Web.HttpContext.Current.ApplicationInstance.CompleteRequest()
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        Response.End()
    End Sub

    ''' <summary>
    ''' Reruns the report without the date checks in btnFill_Click. Empty dates therefore fall back
    ''' to the defaults inside FillRpt.
    ''' </summary>
    Protected Sub imgsearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgsearch.Click
        FillRpt()
    End Sub

    ''' <summary>
    ''' Resets the document number, outlet, item filters, type and dates to their first-load
    ''' defaults, then reloads the report. The clinic choice is left untouched, so results stay
    ''' limited to the current clinic.
    ''' </summary>
    Protected Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            txtdocno.Value = ""
            ddlOutlet.SelectedIndex = 0
            txt_ItemCode.Value = ""
            txt_ItemDesc.Value = ""
            txtFDate.Value = ""
            txtTDate.Value = ""
            hdn_itcode.Value = ""
            ddlType.SelectedIndex = 0
            txtFDate.Value = Format(Date.Today.Date.AddDays(-7), "dd/MM/yyyy")
            txtTDate.Value = Format(Date.Today.Date, "dd/MM/yyyy")
            FillRpt()
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the outlets for the chosen clinic but does not rerun the report. Picking
    ''' "--Select--" replaces the outlets with a single "--Select--" item, and FillRpt will then
    ''' stop at the clinic check anyway.
    ''' </summary>
    Protected Sub ddlClinic_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddlClinic.SelectedIndexChanged
        If ddlClinic.SelectedIndex > 0 Then
            fillComboOutlet(ddlClinic.SelectedValue)
        Else
            ddlOutlet.Items.Clear()
            ddlOutlet.Items.Insert(0, "--Select--")
        End If
    End Sub

End Class
