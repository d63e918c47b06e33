''' <summary>
''' STAND-IN for the wider application's sign-in, which is not part of this code. It checks no
''' password and grants nothing else: it puts HoCode, UserCode, UserName and IndentOutletCode from
''' the request into the session and sends the browser on to the Requisition Status page. Without
''' a UserCode it shows a plain form that asks for the four values.
''' </summary>
Public Class LoginHandler
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable() As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim strKeys() As String = {"HoCode", "UserCode", "UserName", "IndentOutletCode"}
        If String.IsNullOrEmpty(context.Request("UserCode")) Then
            context.Response.Write("<html><body><h3>Sign in (stand-in)</h3><form method=""get"">")
            For Each strKey As String In strKeys
                context.Response.Write(strKey & " <input name=""" & strKey & """ /><br />")
            Next
            context.Response.Write("<input type=""submit"" value=""Sign in"" /></form></body></html>")
            Return
        End If
        For Each strKey As String In strKeys
            context.Session(strKey) = context.Request(strKey)
        Next
        context.Response.Redirect("~/Indent/IndentRequisition.aspx", False)
    End Sub

End Class
