Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' Posts the served page as a browser does: keeps the session cookie and sends back every field
''' of the last page with the changes and the button a test names. SITE_URL points at the site.
''' </summary>
Public Class PageClient

    Public Shared ReadOnly SiteUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False})
    Public Html As String
    Public Response As HttpResponseMessage

    Public Sub New(Optional ByVal strUserCode As String = Nothing, Optional ByVal strHoCode As String = Nothing, Optional ByVal strOutlet As String = Nothing)
        ' No kept-alive sockets are left behind for Mono's unload of the test domain.
        _client.DefaultRequestHeaders.ConnectionClose = True
        If strUserCode IsNot Nothing Then
            Send(New HttpRequestMessage(HttpMethod.Get, SiteUrl & "/Login.aspx?UserName=Tester&UserCode=" & strUserCode & "&HoCode=" & strHoCode & "&IndentOutletCode=" & strOutlet))
            Open()
        End If
    End Sub

    Private Sub Send(ByVal request As HttpRequestMessage)
        Response = _client.SendAsync(request).Result
        Html = Response.Content.ReadAsStringAsync().Result
    End Sub

    Public Sub Open()
        Send(New HttpRequestMessage(HttpMethod.Get, SiteUrl & "/Indent/IndentRequisition.aspx"))
    End Sub

    ''' <summary>The value an input holds, or for a list the value of its selected option.</summary>
    Public Function Field(ByVal strName As String) As String
        Dim values As Dictionary(Of String, String) = FormValues()
        Return If(values.ContainsKey(strName), values(strName), Nothing)
    End Function

    Public Function Options(ByVal strList As String) As String()
        Dim m As Match = Regex.Match(Html, "<select name=""" & strList & """.*?</select>", RegexOptions.Singleline)
        Return Regex.Matches(m.Value, "<option[^>]*value=""([^""]*)""").Cast(Of Match).Select(Function(o) o.Groups(1).Value).ToArray()
    End Function

    Private Function FormValues() As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim name As Match = Regex.Match(input.Value, "name=""([^""]*)""")
            Dim value As Match = Regex.Match(input.Value, "value=""([^""]*)""")
            If name.Success AndAlso Not input.Value.Contains("type=""submit""") AndAlso Not input.Value.Contains("type=""button""") Then
                values(name.Groups(1).Value) = WebUtility.HtmlDecode(value.Groups(1).Value)
            End If
        Next
        For Each list As Match In Regex.Matches(Html, "<select name=""([^""]*)"".*?</select>", RegexOptions.Singleline)
            Dim selected As Match = Regex.Match(list.Value, "<option selected=""selected"" value=""([^""]*)""")
            If selected.Success Then values(list.Groups(1).Value) = WebUtility.HtmlDecode(selected.Groups(1).Value)
        Next
        Return values
    End Function

    ''' <summary>Posts the form with the changes given as name, value, name, value, ….</summary>
    Public Sub Post(ByVal ParamArray changes() As String)
        Dim values As Dictionary(Of String, String) = FormValues()
        For i As Integer = 0 To changes.Length - 1 Step 2
            values(changes(i)) = changes(i + 1)
        Next
        Send(New HttpRequestMessage(HttpMethod.Post, SiteUrl & "/Indent/IndentRequisition.aspx") With {.Content = New FormUrlEncodedContent(values)})
    End Sub

End Class
