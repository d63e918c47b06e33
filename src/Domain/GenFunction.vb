Namespace Cylaza.Sysatro.CAS.Domain

    Public Class GenFunction

        ''' <summary>
        ''' Sends a browser that holds no signed-in user (Session("UserCode")) to the sign-in page
        ''' and ends the request.
        ''' </summary>
        Public Sub CheckSession()
            If Convert.ToString(HttpContext.Current.Session("UserCode")) = "" Then
                HttpContext.Current.Response.Redirect("~/Login.aspx", True)
            End If
        End Sub

        ''' <summary>
        ''' Runs the script in the browser after this response, on full and partial postbacks.
        ''' bOneOff True registers it under a key of its own each call; False keys it by its text,
        ''' so a script registered twice in one response runs once.
        ''' </summary>
        Public Sub RunScript(ByVal objPage As Page, ByVal strScript As String, ByVal bOneOff As Boolean)
            Dim strKey As String = If(bOneOff, Guid.NewGuid().ToString(), strScript)
            ScriptManager.RegisterStartupScript(objPage, objPage.GetType(), strKey, strScript, True)
        End Sub

        ''' <summary>
        ''' Appends the time, the message and the exception to the log file that the LogFilePath
        ''' setting names.
        ''' </summary>
        Public Sub AddToLogFile(ByVal strMessage As String, ByVal ex As Exception, ByVal strExtra1 As String, ByVal strExtra2 As String)
            Dim strPath As String = HostingEnvironment.MapPath(ConfigurationManager.AppSettings("LogFilePath"))
            File.AppendAllText(strPath, Format(Date.Now, "dd/MM/yyyy HH:mm:ss") & " " & strMessage & vbCrLf & ex.ToString() & vbCrLf)
        End Sub

        ''' <summary>
        ''' Reads text written in exactly the given format into dtResult.
        ''' </summary>
        Public Sub ConvertToDate(ByVal strDate As String, ByRef dtResult As Date, ByVal strFormat As String)
            dtResult = Date.ParseExact(strDate, strFormat, CultureInfo.InvariantCulture)
        End Sub

    End Class

End Namespace
