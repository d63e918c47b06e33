' Builds and renders the server controls for a requisition status search page: a head with title
' and stylesheets, and a form holding a script manager and an update panel. The panel holds hidden
' state fields, filter inputs (date range, document number, item code and description, type,
' outlet, clinic), action buttons and a repeater that lists requisition lines. The constructor
' fills the shared string resource and file dependencies once; FrameworkInitialize then points the
' instance at that resource and builds the tree through __BuildControlTree. Output goes through
' __RenderPage, which writes the head, then resource chunks with two button client IDs spliced in,
' then the form. Each repeater row is filled by __DataBindRequestRow from named columns of its
' data item.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Text
Imports System.Web.Script.Serialization



Namespace ASP
''' <summary>
''' Derives from Indent_IndentRequisition; the control fields assigned below (Head1, ddlClinic,
''' RptrStoreRequestTable and the rest) and the handler ddlClinic_SelectedIndexChanged are members
''' of that base class, since none are declared here.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class indent_indentrequisition_aspx
    Inherits Global.Indent_IndentRequisition

    ''' <summary>
    ''' Shared by every instance of this page type; it stays False until the first constructor has
    ''' read the resource and built the dependency list, so later instances skip that work.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' The page's single string resource; every CreateResourceBasedLiteralControl and
    ''' WriteUTF8ResourceString call below reads a slice of it by start offset and length.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped dependency list for the .aspx file and its .vb file, built once and attached to each
    ''' instance in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' The virtual path is set on every instance, while the resource read and the dependency setup
    ''' run only when the shared flag is still False.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Indent/IndentRequisition.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' VB array bounds give the upper index, so dependencies(1) has two slots, 0 and 1, one
            ' per file listed below.
            Dim dependencies(1) As String
            dependencies(0) = "~/Indent/IndentRequisition.aspx"
            dependencies(1) = "~/Indent/IndentRequisition.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' The flag is set only after both shared values are stored, so an exception in either
            ' step leaves it False and the next instance tries again.
            __initialized = True
        End If
        ' ScriptTimeout is in seconds, so 30,000,000 allows about 347 days (30,000,000 / 86,400 ≈
        ' 347.2) before the request is cut off.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off name-based wiring of handlers such as Page_Load; any handler must
    ''' be attached explicitly, which is why ddlClinic gets its SelectedIndexChanged handler through
    ''' AddHandler.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The browser tab title comes from this literal child, "Stock Consumption", not from the
    ''' "Requisition status" text shown in the body.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPageTitle() As HtmlTitle
        Dim title As New HtmlTitle()
        Dim parser As IParserAccessor = title
        parser.AddParsedSubObject(New LiteralControl("Stock Consumption"))
        Return title
    End Function

    ''' <summary>
    ''' Each stylesheet builder returns a detached link; __BuildControlHead1 adds them in a fixed
    ''' order, and that order decides which rule wins when stylesheets define the same selector.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPatientRecordCss() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../css/EMRPatientRecord.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlNSStyleCss() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../css/NSStyle.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlEMRStyleCss() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../css/EMRStyle.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlJQueryUiCss() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    ''' <summary>
    ''' Paths are relative to the page's folder ~/Indent, so "../" climbs to the application root
    ''' before entering the CSS and jQuery UI folders.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPaginationCss() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../CSS/jquery-DT-pagination.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    ''' <summary>
    ''' The head is stored in Head1 before its children are added; title, five stylesheets and one
    ''' resource literal render in exactly the order they are added here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As HtmlHead
        Dim head As New HtmlHead("head")
        Me.Head1 = head
        head.ID = "Head1"
        Dim title As HtmlTitle = Me.__BuildControlPageTitle()
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(title)
        Dim patientRecordCss As HtmlLink = Me.__BuildControlPatientRecordCss()
        parser.AddParsedSubObject(patientRecordCss)
        Dim nsStyleCss As HtmlLink = Me.__BuildControlNSStyleCss()
        parser.AddParsedSubObject(nsStyleCss)
        Dim emrStyleCss As HtmlLink = Me.__BuildControlEMRStyleCss()
        parser.AddParsedSubObject(emrStyleCss)
        Dim jqueryUiCss As HtmlLink = Me.__BuildControlJQueryUiCss()
        parser.AddParsedSubObject(jqueryUiCss)
        Dim paginationCss As HtmlLink = Me.__BuildControlPaginationCss()
        parser.AddParsedSubObject(paginationCss)
        ' Resource slice 0 to 523. The slices used across this class chain without gaps:
        ' 0+524=524, 524+3762=4286, 4286+356=4642, and so on up to 21080+7516=28596, so changing
        ' one length shifts every later offset.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 524, True))
        Return head
    End Function

    ''' <summary>
    ''' The script manager must sit in the form ahead of UpdatePanel1;
    ''' __BuildControlStoreRequisition adds it first for that reason.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim manager As New ScriptManager()
        Me.ScriptManager1 = manager
        manager.ID = "ScriptManager1"
        Return manager
    End Function

    ''' <summary>
    ''' Static markup the UpdateProgress control instantiates into its template container whenever
    ''' it shows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlProgressTemplate(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""top: 4px"">" & vbCrLf & "                    Working...Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
    End Sub

    ''' <summary>
    ''' No AssociatedUpdatePanelID is set, so this indicator appears for an asynchronous postback
    ''' from any update panel on the page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim progress As New UpdateProgress()
        Me.divLoadMessage = progress
        progress.TemplateControl = Me
        progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlProgressTemplate))
        progress.ID = "divLoadMessage"
        Return progress
    End Function

    ''' <summary>
    ''' The hidden fields built from here on carry values between client script and the server
    ''' across postbacks; the server reads each one through its Value. hdnPageState starts at "I" on
    ''' a first render.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnPageState() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnPageState = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnPageState"
        hidden.Value = "I"
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnEdtDbSerialNo() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnEdtDbSerialNo = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnEdtDbSerialNo"
        hidden.Value = ""
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnRequsetFrom() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnRequsetFrom = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnRequsetFrom"
        hidden.Value = ""
        Return hidden
    End Function

    ''' <summary>
    ''' Starts empty; like the other blank hidden fields, it posts an empty string until something
    ''' sets its value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnOutletCode() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnOutletCode = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnOutletCode"
        hidden.Value = ""
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnReqDocId() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnReqDocId = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnReqDocId"
        hidden.Value = ""
        Return hidden
    End Function

    ''' <summary>
    ''' Starts at "P", the same code the Pharmacy item of ddlType carries.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnReqType() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnReqType = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnReqType"
        hidden.Value = "P"
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnReqtBy() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnReqtBy = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnReqtBy"
        hidden.Value = ""
        Return hidden
    End Function

    ''' <summary>
    ''' Starts at "H"; it is one of only four hidden fields in the state block with a non-empty
    ''' default (the others are hdnPageState, hdnReqType and hdnReqTo).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnPriority() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnPriority = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnPriority"
        hidden.Value = "H"
        Return hidden
    End Function

    ''' <summary>
    ''' Starts at "S", the same code the Store item of ddlType carries.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnReqTo() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnReqTo = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnReqTo"
        hidden.Value = "S"
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnReqFrom() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnReqFrom = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnReqFrom"
        hidden.Value = ""
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnPharCode() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnPharCode = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnPharCode"
        hidden.Value = ""
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnStoreCode() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnStoreCode = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnStoreCode"
        hidden.Value = ""
        Return hidden
    End Function

    ''' <summary>
    ''' No Value is assigned, unlike most of the other state fields, so the field renders without a
    ''' preset value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnActionState() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnActionState = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnActionState"
        Return hidden
    End Function

    ''' <summary>
    ''' Static heading div; its only child is the "Requisition status" text literal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltitledisplay() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        Me.titledisplay = div
        div.TemplateControl = Me
        CType(div, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
        div.ID = "titledisplay"
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Requisition status" & vbCrLf & "            "))
        Return div
    End Function

    ''' <summary>
    ''' readonly stops typing in the box, but the value still posts back, so only script can fill
    ''' the from-date.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtFDate() As HtmlInputText
        Dim input As New HtmlInputText()
        Me.txtFDate = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtFDate"
        CType(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
        input.Name = "txtFDate"
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 90%; ")
        Return input
    End Function

    ''' <summary>
    ''' Same setup as txtFDate for the end of the date range: read-only, with its value set only by
    ''' script.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtTDate() As HtmlInputText
        Dim input As New HtmlInputText()
        Me.txtTDate = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtTDate"
        CType(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
        input.Name = "txtTDate"
        CType(input, IAttributeAccessor).SetAttribute("style", "width:90%;")
        Return input
    End Function

    ''' <summary>
    ''' MaxLength 6 caps typed input at six characters; the onkeypress handler returns
    ''' NumOnly(event), and a false return cancels the key press, so which keys are accepted is
    ''' decided by that client function.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtdocno() As HtmlInputText
        Dim input As New HtmlInputText()
        Me.txtdocno = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtdocno"
        input.Name = "txtFDate"
        CType(input, IAttributeAccessor).SetAttribute("style", "width:90;")
        input.MaxLength = 6
        CType(input, IAttributeAccessor).SetAttribute("class", "clsDictList")
        CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumOnly(event)")
        Return input
    End Function

    ''' <summary>
    ''' Item code text box; the hidden hdn_itcode built next sits in the same table cell and has no
    ''' initial value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxt_ItemCode() As HtmlInputText
        Dim input As New HtmlInputText()
        Me.txt_ItemCode = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txt_ItemCode"
        input.Name = "txtFDate"
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(input, IAttributeAccessor).SetAttribute("class", "clsDictList")
        Return input
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdn_itcode() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdn_itcode = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdn_itcode"
        Return hidden
    End Function

    ''' <summary>
    ''' A server Button, so a click posts back, asynchronously here because it sits inside
    ''' UpdatePanel1. AccessKey "R" matches the "[Alt+R]" in its caption, and its ClientID is
    ''' written into page output by __RenderPage.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgsearch() As Button
        Dim button As New Button()
        Me.imgsearch = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "imgsearch"
        button.AccessKey = "R"
        CType(button, IAttributeAccessor).SetAttribute("Style", " height: 30px !important; width:100px; ")
        button.CssClass = "NewButton"
        button.Text = "Search [Alt+R]"
        Return button
    End Function

    ''' <summary>
    ''' Lower-case "clsdictlist" differs from "clsDictList" on txtdocno and txt_ItemCode; HTML class
    ''' names are case-sensitive in CSS selectors.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxt_ItemDesc() As HtmlInputText
        Dim input As New HtmlInputText()
        Me.txt_ItemDesc = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txt_ItemDesc"
        input.Name = "txt_ItemDesc"
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(input, IAttributeAccessor).SetAttribute("class", "clsdictlist")
        Return input
    End Function

    ''' <summary>
    ''' The "All" option is preselected with value "0", so an untouched type filter posts "0" while
    ''' the other options post letter codes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTypeAll() As ListItem
        Dim item As New ListItem()
        item.Selected = True
        item.Value = "0"
        item.Text = " All "
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTypeStore() As ListItem
        Dim item As New ListItem()
        item.Value = "S"
        item.Text = " Store "
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTypePharmacy() As ListItem
        Dim item As New ListItem()
        item.Value = "P"
        item.Text = " Pharmacy "
        Return item
    End Function

    ''' <summary>
    ''' Add order fixes option order: index 0 is All, 1 is Store ("S"), 2 is Pharmacy ("P").
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTypeItems(ByVal items As ListItemCollection)
        Dim allItem As ListItem = Me.__BuildControlTypeAll()
        items.Add(allItem)
        Dim storeItem As ListItem = Me.__BuildControlTypeStore()
        items.Add(storeItem)
        Dim pharmacyItem As ListItem = Me.__BuildControlTypePharmacy()
        items.Add(pharmacyItem)
    End Sub

    ''' <summary>
    ''' Items are added while the tree is built, before view state loads, so the posted selection
    ''' can match one of them on postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlddlType() As DropDownList
        Dim dropDown As New DropDownList()
        Me.ddlType = dropDown
        dropDown.TemplateControl = Me
        dropDown.ApplyStyleSheetSkin(Me)
        dropDown.ID = "ddlType"
        CType(dropDown, IAttributeAccessor).SetAttribute("Style", "width: 90%;")
        Me.__BuildControlTypeItems(dropDown.Items)
        Return dropDown
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSpan3() As HtmlGenericControl
        Dim span As New HtmlGenericControl("span")
        Me.Span3 = span
        span.TemplateControl = Me
        span.ID = "Span3"
        CType(span, IAttributeAccessor).SetAttribute("style", "cursor: default;")
        Dim parser As IParserAccessor = span
        parser.AddParsedSubObject(New LiteralControl(" To Outlet"))
        Return span
    End Function

    ''' <summary>
    ''' Starts with no items; the outlet list holds only options added to it later in the request.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlddlOutlet() As DropDownList
        Dim dropDown As New DropDownList()
        Me.ddlOutlet = dropDown
        dropDown.TemplateControl = Me
        dropDown.ApplyStyleSheetSkin(Me)
        dropDown.ID = "ddlOutlet"
        CType(dropDown, IAttributeAccessor).SetAttribute("STYLE", "Width:90%; font-size:11px;")
        Return dropDown
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSpan9() As HtmlGenericControl
        Dim span As New HtmlGenericControl("span")
        Me.Span9 = span
        span.TemplateControl = Me
        span.ID = "Span9"
        CType(span, IAttributeAccessor).SetAttribute("style", "cursor: default; margin-left:5PX;")
        Dim parser As IParserAccessor = span
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Clinic"))
        Return span
    End Function

    ''' <summary>
    ''' AutoPostBack makes a selection change post back at once (asynchronously inside the update
    ''' panel), and the framework then raises SelectedIndexChanged, handled by
    ''' ddlClinic_SelectedIndexChanged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlddlClinic() As DropDownList
        Dim dropDown As New DropDownList()
        Me.ddlClinic = dropDown
        dropDown.TemplateControl = Me
        dropDown.ApplyStyleSheetSkin(Me)
        dropDown.ID = "ddlClinic"
        CType(dropDown, IAttributeAccessor).SetAttribute("STYLE", "width:90%;")
        dropDown.AutoPostBack = True
        AddHandler dropDown.SelectedIndexChanged, AddressOf Me.ddlClinic_SelectedIndexChanged
        Return dropDown
    End Function

    ''' <summary>
    ''' The class is set as a raw attribute rather than through CssClass, and access key "c" matches
    ''' "[Alt+C]" in the caption.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnCancel() As Button
        Dim button As New Button()
        Me.btnCancel = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "btnCancel"
        button.Text = "Clear [Alt+C]"
        button.AccessKey = "c"
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("Style", vbCrLf & "                height: 30px !important; width: 100px;margin-top:1px;")
        Return button
    End Function

    ''' <summary>
    ''' The whole header template is one resource slice, 3762 characters from offset 524, and it
    ''' renders once before the first item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlRequestHeader(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(524, 3762, True))
    End Sub

    ''' <summary>
    ''' DataBoundLiteralControl(20, 19) holds 20 static strings and 19 bound slots and renders them
    ''' interleaved: static 0, bound 0, static 1, bound 1 and so on, ending with static 19. A row is
    ''' therefore 18 cells, the first holding the serial number.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequestRow() As DataBoundLiteralControl
        Dim row As New DataBoundLiteralControl(20, 19)
        row.TemplateControl = Me
        row.SetStaticString(0, vbCrLf & "                        <tr>" & vbCrLf & "                            <td class='' style=""text-align: left; width:3%;"">" & vbCrLf & "                                ")
        row.SetStaticString(1, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: Left; width:5%; "">" & vbCrLf & "                                ")
        row.SetStaticString(2, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: Left;width:5%;white-space:initial; "">" & vbCrLf & "                                ")
        ' Static string 3 ends inside an opening title=' attribute, so bound value 3 becomes the
        ' cell tooltip and bound value 4 the visible span text; strings 6 and 9 follow the same
        ' pattern.
        row.SetStaticString(3, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: Left;width:5%; padding-left:0.3%;    " & vbCrLf & "                                overflow: hidden; text-overflow: ellipsis;"" title='")
        row.SetStaticString(4, "'>" & vbCrLf & "                               " & vbCrLf & "                                <span class=""spnPatientName"" style=""max-width:50px !important"">  ")
        row.SetStaticString(5, "</span>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: Left;width:12%;  white-space:initial;"">" & vbCrLf & "                                ")
        row.SetStaticString(6, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: Left;width:5%;white-space:nowrap; " & vbCrLf & "                                overflow: hidden; text-overflow: ellipsis;"" title='")
        row.SetStaticString(7, "'>" & vbCrLf & "                                  " & vbCrLf & "                             <span class=""spnPatientName"" style=""max-width:65px !important"">   ")
        row.SetStaticString(8, "</span>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: Left;width:5%; padding-right:1%; white-space:initial; "">" & vbCrLf & "                                ")
        row.SetStaticString(9, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: Left;width:13%; padding-left:2%;  white-space:initial; " & vbCrLf & "                                overflow: hidden; text-overflow: ellipsis;"" title='")
        row.SetStaticString(10, "'>" & vbCrLf & "                                ")
        row.SetStaticString(11, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: right;width:5%; padding-right:1%;"">" & vbCrLf & "                                ")
        row.SetStaticString(12, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: right;width:5%; padding-right:1%; "">" & vbCrLf & "                                ")
        row.SetStaticString(13, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: left;width:5%; "">" & vbCrLf & "                                ")
        row.SetStaticString(14, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: left;white-space:initial;width:11%; "">" & vbCrLf & "                                ")
        row.SetStaticString(15, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: left;width:5%; "">" & vbCrLf & "                                ")
        row.SetStaticString(16, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: left;white-space:initial;width:5%; padding-left:1%;"" >" & vbCrLf & "                                ")
        row.SetStaticString(17, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: left;white-space:initial;width:6%; padding-left:1%;"" >" & vbCrLf & "                                ")
        row.SetStaticString(18, vbCrLf & "                            </td>" & vbCrLf & "                            <td class='' style=""text-align: left;width:5%;"">" & vbCrLf & "                                ")
        row.SetStaticString(19, vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                  ")
        ' The handler is attached per row, so each RepeaterItem fills its own row when the
        ' repeater data-binds.
        AddHandler row.DataBinding, AddressOf Me.__DataBindRequestRow
        Return row
    End Function

    ''' <summary>
    ''' Runs on DataBinding for one row; BindingContainer is the RepeaterItem, whose DataItem is
    ''' indexed by column name through late binding, so a missing column fails at run time when the
    ''' row binds.
    ''' </summary>
    Public Sub __DataBindRequestRow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim row As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(row.BindingContainer, RepeaterItem)
        ' ItemIndex is zero-based, so the third row (ItemIndex 2) shows "3"; this is the only
        ' bound value not HTML-encoded, since it is always a number.
        row.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        ' Each column is converted to text with the current culture and HTML-encoded, so
        ' characters such as <, & and quotes in the data do not break the row markup; a DBNull
        ' value converts to an empty string.
        row.SetDataBoundString(1, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("docno"), System.Globalization.CultureInfo.CurrentCulture)))
        row.SetDataBoundString(2, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("docdate"), System.Globalization.CultureInfo.CurrentCulture)))
        row.SetDataBoundString(3, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("FromClinic"), System.Globalization.CultureInfo.CurrentCulture)))
        ' FromClinic is bound twice, once into the tooltip attribute and once as the span text, as
        ' set up by static strings 3 and 4.
        row.SetDataBoundString(4, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("FromClinic"), System.Globalization.CultureInfo.CurrentCulture)))
        row.SetDataBoundString(5, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("outlet"), System.Globalization.CultureInfo.CurrentCulture)))
        row.SetDataBoundString(6, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("ToClinic"), System.Globalization.CultureInfo.CurrentCulture)))
        ' ToClinic fills both the tooltip and the span text of its cell, in the same way as
        ' FromClinic.
        row.SetDataBoundString(7, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("ToClinic"), System.Globalization.CultureInfo.CurrentCulture)))
        row.SetDataBoundString(8, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("STPH"), System.Globalization.CultureInfo.CurrentCulture)))
        row.SetDataBoundString(9, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("item"), System.Globalization.CultureInfo.CurrentCulture)))
        ' The item value is bound twice, first into the title attribute left open by static string
        ' 9, then as the cell text.
        row.SetDataBoundString(10, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("item"), System.Globalization.CultureInfo.CurrentCulture)))
        ' Quantities are formatted with the current culture, so a value of 2.5 renders as "2,5"
        ' under a culture that uses a decimal comma.
        row.SetDataBoundString(11, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("reqqty"), System.Globalization.CultureInfo.CurrentCulture)))
        row.SetDataBoundString(12, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("supqty"), System.Globalization.CultureInfo.CurrentCulture)))
        row.SetDataBoundString(13, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("deptapproval"), System.Globalization.CultureInfo.CurrentCulture)))
        ' Date columns also use the current culture's default formatting, so the date order and
        ' separators shown follow the culture set in InitializeCulture.
        row.SetDataBoundString(14, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("srd_depapprdate"), System.Globalization.CultureInfo.CurrentCulture)))
        row.SetDataBoundString(15, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("genapproval"), System.Globalization.CultureInfo.CurrentCulture)))
        row.SetDataBoundString(16, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("srd_genapprdate"), System.Globalization.CultureInfo.CurrentCulture)))
        row.SetDataBoundString(17, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("Remarks"), System.Globalization.CultureInfo.CurrentCulture)))
        row.SetDataBoundString(18, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("issuestatus"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Each data item gets its own newly built row control, so the bound strings of one row never
    ''' reach another.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlRequestItem(ByVal container As Control)
        Dim row As DataBoundLiteralControl = Me.__BuildControlRequestRow()
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(row)
    End Sub

    ''' <summary>
    ''' Emits only the closing tbody and table tags; the matching opening tags have to come from the
    ''' header output, so the header and footer templates must change together.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlRequestFooter(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </tbody>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' The header renders once, the item template once per data row, and the footer once. Until
    ''' DataBind runs or view state restores the items, the repeater renders nothing at all, header
    ''' and footer included.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRptrStoreRequestTable() As Repeater
        Dim repeater As New Repeater()
        Me.RptrStoreRequestTable = repeater
        repeater.TemplateControl = Me
        repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlRequestHeader))
        repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlRequestItem))
        repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlRequestFooter))
        repeater.ID = "RptrStoreRequestTable"
        Return repeater
    End Function

    ''' <summary>
    ''' Starts hidden with display:none, and its only content is whitespace.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivDisplay() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        Me.divDisplay = div
        div.TemplateControl = Me
        div.ID = "divDisplay"
        CType(div, IAttributeAccessor).SetAttribute("style", "display: none;")
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Return div
    End Function

    ''' <summary>
    ''' An HtmlInputButton of type button never posts back by itself, and display:none keeps it
    ''' hidden until a style change shows it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnPrint() As HtmlInputButton
        Dim button As New HtmlInputButton()
        Me.btnPrint = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btnPrint"
        button.Value = "Print"
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px; display: none;")
        Return button
    End Function

    ''' <summary>
    ''' Client-only: the click runs ChagePageView() in the browser and posts nothing; it also starts
    ''' hidden.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlviewList() As HtmlInputButton
        Dim button As New HtmlInputButton()
        Me.viewList = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        button.ID = "viewList"
        button.Value = "View Previous"
        CType(button, IAttributeAccessor).SetAttribute("style", " height: 30px; width: 100px; display: none;")
        CType(button, IAttributeAccessor).SetAttribute("onclick", "ChagePageView()")
        Return button
    End Function

    ''' <summary>
    ''' Excel and Word are server Buttons, so each click posts back and runs whatever Click handler
    ''' is attached to them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgbtn_excel() As Button
        Dim button As New Button()
        Me.imgbtn_excel = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "imgbtn_excel"
        button.Text = "Excel"
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("Style", vbCrLf & "                height: 30px; width: 100px;")
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnWord() As Button
        Dim button As New Button()
        Me.btnWord = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "btnWord"
        button.Text = "Word"
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("Style", vbCrLf & "                height: 30px; width: 100px;")
        Return button
    End Function

    ''' <summary>
    ''' Hidden with no caption; its ClientID is written into page output by __RenderPage, which lets
    ''' script in the resource text reach it by its rendered id.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlMsgButton() As Button
        Dim button As New Button()
        Me.MsgButton = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "MsgButton"
        button.Text = ""
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("Style", vbCrLf & "                height: 30px; width: 100px; top: 0px; left: 0px; display: none")
        Return button
    End Function

    ''' <summary>
    ''' Hidden with no caption, like MsgButton, but its client id is not written anywhere in this
    ''' class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnFill() As Button
        Dim button As New Button()
        Me.btnFill = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "btnFill"
        button.Text = ""
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("Style", vbCrLf & "                height: 30px; width: 100px; top: 0px; left: 0px; display: none")
        Return button
    End Function

    ''' <summary>
    ''' hdnSerial, hdntype and hdn_value below all start empty and sit in the fixed button bar
    ''' rather than in the state block at the top.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnSerial() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdnSerial = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnSerial"
        hidden.Value = ""
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdntype() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdntype = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdntype"
        hidden.Value = ""
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdn_value() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        Me.hdn_value = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdn_value"
        hidden.Value = ""
        Return hidden
    End Function

    ''' <summary>
    ''' Wrapped in a span styled display:none, so the button exists and can post back but is not
    ''' visible.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnChange() As Button
        Dim button As New Button()
        Me.btnChange = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "btnChange"
        button.Text = ""
        Return button
    End Function

    ''' <summary>
    ''' ClientIDMode Static makes the rendered id exactly "hidden_button" whatever its naming
    ''' containers, whereas imgsearch and MsgButton need their ClientID written out at render time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidden_button() As Button
        Dim button As New Button()
        Me.hidden_button = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "hidden_button"
        button.Text = ""
        button.ClientIDMode = ClientIDMode.[Static]
        CType(button, IAttributeAccessor).SetAttribute("Style", "display: none")
        Return button
    End Function

    ''' <summary>
    ''' Fills the update panel's content template; literals and controls are added in document
    ''' order, so this sequence is the visible layout from the loading message down to the fixed
    ''' button bar.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlPanelContent(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             "))
        Dim loadMessage As UpdateProgress = Me.__BuildControldivLoadMessage()
        parser.AddParsedSubObject(loadMessage)
        ' Opens SummaryDiv and the div_PageStateValues block that groups the hidden state fields.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "      <div id=""SummaryDiv"" style=""width: 100%; box-sizing:border-box; margin-top:40px;"">" & vbCrLf & vbCrLf & "        <div id=""div_PageStateValues"">" & vbCrLf & "            "))
        Dim pageState As HtmlInputHidden = Me.__BuildControlhdnPageState()
        parser.AddParsedSubObject(pageState)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim edtDbSerialNo As HtmlInputHidden = Me.__BuildControlhdnEdtDbSerialNo()
        parser.AddParsedSubObject(edtDbSerialNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim requsetFrom As HtmlInputHidden = Me.__BuildControlhdnRequsetFrom()
        parser.AddParsedSubObject(requsetFrom)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim outletCode As HtmlInputHidden = Me.__BuildControlhdnOutletCode()
        parser.AddParsedSubObject(outletCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim reqDocId As HtmlInputHidden = Me.__BuildControlhdnReqDocId()
        parser.AddParsedSubObject(reqDocId)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim reqType As HtmlInputHidden = Me.__BuildControlhdnReqType()
        parser.AddParsedSubObject(reqType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim reqtBy As HtmlInputHidden = Me.__BuildControlhdnReqtBy()
        parser.AddParsedSubObject(reqtBy)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim priority As HtmlInputHidden = Me.__BuildControlhdnPriority()
        parser.AddParsedSubObject(priority)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim reqTo As HtmlInputHidden = Me.__BuildControlhdnReqTo()
        parser.AddParsedSubObject(reqTo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim reqFrom As HtmlInputHidden = Me.__BuildControlhdnReqFrom()
        parser.AddParsedSubObject(reqFrom)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim pharCode As HtmlInputHidden = Me.__BuildControlhdnPharCode()
        parser.AddParsedSubObject(pharCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim storeCode As HtmlInputHidden = Me.__BuildControlhdnStoreCode()
        parser.AddParsedSubObject(storeCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim actionState As HtmlInputHidden = Me.__BuildControlhdnActionState()
        parser.AddParsedSubObject(actionState)
        ' Closes the state block and opens PageBody, where the title and the filter table follow.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & vbCrLf & "        <div id=""PageBody"">" & vbCrLf & "            "))
        Dim titleDiv As HtmlGenericControl = Me.__BuildControltitledisplay()
        parser.AddParsedSubObject(titleDiv)
        ' Resource slice 4286 to 4641 sits between the title and the from-date input.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4286, 356, True))
        Dim fromDate As HtmlInputText = Me.__BuildControltxtFDate()
        parser.AddParsedSubObject(fromDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td>" & vbCrLf & "                            To" & vbCrLf & "                            <//td>" & vbCrLf & "                            <td>" & vbCrLf & "                        "))
        Dim toDate As HtmlInputText = Me.__BuildControltxtTDate()
        parser.AddParsedSubObject(toDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                      Doc #" & vbCrLf & "                        </td>" & vbCrLf & "                        <td>" & vbCrLf & "                        "))
        Dim docNo As HtmlInputText = Me.__BuildControltxtdocno()
        parser.AddParsedSubObject(docNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & vbCrLf & "                       Item Code" & vbCrLf & "                       </td>" & vbCrLf & "                       <td>" & vbCrLf & "                        "))
        Dim itemCode As HtmlInputText = Me.__BuildControltxt_ItemCode()
        parser.AddParsedSubObject(itemCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                               "))
        Dim itemCodeHidden As HtmlInputHidden = Me.__BuildControlhdn_itcode()
        parser.AddParsedSubObject(itemCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                              "))
        Dim searchButton As Button = Me.__BuildControlimgsearch()
        parser.AddParsedSubObject(searchButton)
        ' Resource slice of 330 characters from offset 4642, between the search button and the
        ' item description box.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4642, 330, True))
        Dim itemDesc As HtmlInputText = Me.__BuildControltxt_ItemDesc()
        parser.AddParsedSubObject(itemDesc)
        ' Resource slice of 384 characters from offset 4972, before the type dropdown.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4972, 384, True))
        Dim typeList As DropDownList = Me.__BuildControlddlType()
        parser.AddParsedSubObject(typeList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                         " & vbCrLf & "                        <td>" & vbCrLf & "                      "))
        Dim outletLabel As HtmlGenericControl = Me.__BuildControlSpan3()
        parser.AddParsedSubObject(outletLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     </td>" & vbCrLf & "                     <td>" & vbCrLf & "                         "))
        Dim outletList As DropDownList = Me.__BuildControlddlOutlet()
        parser.AddParsedSubObject(outletList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                         <td>" & vbCrLf & "                          "))
        Dim clinicLabel As HtmlGenericControl = Me.__BuildControlSpan9()
        parser.AddParsedSubObject(clinicLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                       "))
        Dim clinicList As DropDownList = Me.__BuildControlddlClinic()
        parser.AddParsedSubObject(clinicList)
        parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "                        </td>" & vbCrLf & "                      " & vbCrLf & "                          <td>   " & vbCrLf & "                        "))
        Dim cancelButton As Button = Me.__BuildControlbtnCancel()
        parser.AddParsedSubObject(cancelButton)
        ' Resource slice of 397 characters from offset 5356, between the Clear button and the
        ' results repeater.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5356, 397, True))
        Dim requestTable As Repeater = Me.__BuildControlRptrStoreRequestTable()
        parser.AddParsedSubObject(requestTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        " & vbCrLf & "      " & vbCrLf & "              </div>" & vbCrLf & "              <div id=""divDisplayHead"" style=""display: none;"">" & vbCrLf & "        "))
        Dim displayDiv As HtmlGenericControl = Me.__BuildControldivDisplay()
        parser.AddParsedSubObject(displayDiv)
        ' The bottom button bar is positioned fixed at the bottom of the viewport, so it stays in
        ' view while the results scroll.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       </div>" & vbCrLf & " " & vbCrLf & "      </div>" & vbCrLf & "          " & vbCrLf & vbCrLf & " <div class=""LGBorder"" style=""position: fixed; bottom: 0px; width: 100%;box-sizing:border-box;" & vbCrLf & "            padding: 10px;text-align:right;background-color: rgb(240,240,240)"">" & vbCrLf & "           " & vbCrLf & "            "))
        Dim printButton As HtmlInputButton = Me.__BuildControlbtnPrint()
        parser.AddParsedSubObject(printButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim viewListButton As HtmlInputButton = Me.__BuildControlviewList()
        parser.AddParsedSubObject(viewListButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim excelButton As Button = Me.__BuildControlimgbtn_excel()
        parser.AddParsedSubObject(excelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim wordButton As Button = Me.__BuildControlbtnWord()
        parser.AddParsedSubObject(wordButton)
        ' CloseButton is plain HTML, not a server control, so there is no field for it and it
        ' never posts back by itself.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         " & vbCrLf & "            <input name=""CloseButton""  type=""button"" class=""NewButton"" id=""CloseButton"" accesskey=""o"" value="" Close[Alt+O]""" & vbCrLf & "                style="" height: 30px; width: 100px;"" />" & vbCrLf & "            "))
        Dim messageButton As Button = Me.__BuildControlMsgButton()
        parser.AddParsedSubObject(messageButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           " & vbCrLf & "            "))
        Dim fillButton As Button = Me.__BuildControlbtnFill()
        parser.AddParsedSubObject(fillButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim serialHidden As HtmlInputHidden = Me.__BuildControlhdnSerial()
        parser.AddParsedSubObject(serialHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim typeHidden As HtmlInputHidden = Me.__BuildControlhdntype()
        parser.AddParsedSubObject(typeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim valueHidden As HtmlInputHidden = Me.__BuildControlhdn_value()
        parser.AddParsedSubObject(valueHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           <span style=""display:none;"" > "))
        Dim changeButton As Button = Me.__BuildControlbtnChange()
        parser.AddParsedSubObject(changeButton)
        parser.AddParsedSubObject(New LiteralControl("</span> " & vbCrLf & "              "))
        Dim hiddenButton As Button = Me.__BuildControlhidden_button()
        parser.AddParsedSubObject(hiddenButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    " & vbCrLf & vbCrLf & "    " & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "    "))
    End Sub

    ''' <summary>
    ''' The content template is instantiated by the panel itself; with the default UpdateMode and
    ''' ChildrenAsTriggers, any postback from a control inside refreshes the whole panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim panel As New UpdatePanel()
        Me.UpdatePanel1 = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlPanelContent))
        panel.ID = "UpdatePanel1"
        Return panel
    End Function

    ''' <summary>
    ''' The form begins with resource slice 5753 to 6427, then the script manager, then the update
    ''' panel; the script manager has to come before the panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlStoreRequisition() As HtmlForm
        Dim form As New HtmlForm()
        Me.StoreRequisition = form
        form.ID = "StoreRequisition"
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5753, 675, True))
        Dim manager As ScriptManager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(manager)
        parser.AddParsedSubObject(New LiteralControl("   " & vbCrLf & "  " & vbCrLf & "       "))
        Dim panel As UpdatePanel = Me.__BuildControlUpdatePanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "   " & vbCrLf & "    "))
        Return form
    End Function

    ''' <summary>
    ''' EnableEventValidation False turns off the check that posted values match what was rendered,
    ''' so ddlType, ddlOutlet and ddlClinic accept posted values that were not among their rendered
    ''' options. InitializeCulture runs before the tree is built, and the head and form become child
    ''' 0 and child 1, the indexes __RenderPage relies on.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal targetPage As indent_indentrequisition_aspx)
        targetPage.EnableEventValidation = False
        Me.InitializeCulture()
        Dim head As HtmlHead = Me.__BuildControlHead1()
        Dim parser As IParserAccessor = targetPage
        parser.AddParsedSubObject(head)
        Dim form As HtmlForm = Me.__BuildControlStoreRequisition()
        parser.AddParsedSubObject(form)
        ' Output is then produced by __RenderPage instead of the default child rendering, so
        ' markup outside the head and form comes only from that method.
        targetPage.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderPage))
    End Sub

    ''' <summary>
    ''' Writes the doctype and html opening tag, the head, three consecutive resource slices
    ''' (6428+8123=14551, 14551+6529=21080, 21080+7516=28596) with two client IDs spliced between
    ''' them, then the form and the closing tags.
    ''' </summary>
    Private Sub __RenderPage(ByVal writer As HtmlTextWriter, ByVal parameterContainer As Control)
        writer.Write(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
        ' Controls(0) is the head, because __BuildControlTree adds it first.
        parameterContainer.Controls(0).RenderControl(writer)
        Me.WriteUTF8ResourceString(writer, 6428, 8123, True)
        ' Writes the search button's rendered client id between two resource slices, so script
        ' there can address the button under its container-prefixed id.
        writer.Write(Me.imgsearch.ClientID)
        Me.WriteUTF8ResourceString(writer, 14551, 6529, True)
        ' MsgButton's rendered client id is spliced in the same way, between the second and third
        ' resource slices.
        writer.Write(Me.MsgButton.ClientID)
        Me.WriteUTF8ResourceString(writer, 21080, 7516, True)
        ' Controls(1) is the form, which contains the script manager and the update panel.
        parameterContainer.Controls(1).RenderControl(writer)
        writer.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    ''' <summary>
    ''' The resource pointer must be set before the tree is built, because the literal builders read
    ''' slices of it; the dependencies are attached last.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
    End Sub

    ''' <summary>
    ''' Returns a fixed value the framework uses to identify this page type when it validates state
    ''' posted back to it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -488850902
    End Function

    ''' <summary>
    ''' Adds nothing of its own; request handling is passed straight to the base page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
