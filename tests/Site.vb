Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>Drives the started site as a browser does: signs in, opens the page, and posts back through its UpdatePanel.</summary>
Public Class Site
    ''' <summary>
    ''' The tests expect the site to be already running at this address.
    ''' </summary>
    Public Const Address As String = "http://localhost:8080/"
    Public Const PageUrl As String = Address & "OP/RefundSearch.aspx?Module=OP"

    ''' <summary>
    ''' The cookie container keeps the session cookie across requests, so the sign-in done by the
    ''' constructor holds for every later call.
    ''' </summary>
    Public ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    ''' <summary>
    ''' The form values to post back: every named text or hidden input last seen, including the
    ''' page's hidden state fields. PostBack starts from these.
    ''' </summary>
    Private ReadOnly fields As New Dictionary(Of String, String)
    ''' <summary>The page, or after a postback the UpdatePanel's new content.</summary>
    Public Html As String
    ''' <summary>The scripts that the last postback sent.</summary>
    Public Scripts As New List(Of String)

    Public Sub New(Optional ByVal hospital As String = Nothing)
        ' With no hospital the client stays signed out, which the redirect test needs.
        If hospital IsNot Nothing Then Post(Address & "Login.aspx", New Dictionary(Of String, String) From {{"HoCode", hospital}})
    End Sub

    Public Function Post(ByVal url As String, ByVal form As Dictionary(Of String, String)) As HttpResponseMessage
        Return Client.PostAsync(url, New FormUrlEncodedContent(form)).Result
    End Function

    Public Function Open() As String
        ' Blocks until the page arrives, then reloads fields from it.
        Html = Client.GetStringAsync(PageUrl).Result
        ReadInputs()
        Return Html
    End Function

    Public Sub Search(Optional ByVal patientId As String = "", Optional ByVal name As String = "", Optional ByVal refund As String = "",
                      Optional ByVal refundDate As String = "", Optional ByVal advance As String = "")
        ' Every box is overwritten, so an argument that is left out searches with that box empty.
        fields("txtPatientID") = patientId
        fields("txtPatientName") = name
        fields("txtRefund") = refund
        fields("txtRefdate") = refundDate
        fields("txtAdvno") = advance
        ' Search is sent as a button click: the button's name with its caption, and no event
        ' target.
        PostBack("btnPatientSearch", "", "btnPatientSearch")
    End Sub

    Public Sub Clear()
        ' Clear and paging go through __EVENTTARGET and __EVENTARGUMENT, as a __doPostBack call
        ' would.
        PostBack("btnClear", "", Nothing)
    End Sub

    Public Sub Page(ByVal number As Integer)
        ' 'Page$2' is the GridView's argument for changing to page 2.
        PostBack("grdPatients", "Page$" & number, Nothing)
    End Sub

    ''' <summary>The value of a text box as the page last showed it.</summary>
    Public Function Box(ByVal name As String) As String
        ' Throws KeyNotFoundException for a name that the page never showed as a named text or
        ' hidden input.
        Return fields(name)
    End Function

    ''' <summary>The grid's result rows, each the text of its cells.</summary>
    Public Function Rows() As List(Of String())
        ' Data rows are picked by their inline height:22px style. Tags inside cells are removed,
        ' but entities such as &lt; stay as sent.
        Return Regex.Matches(Html, "<tr style=""height:22px;"">(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match)().Select(
            Function(row) Regex.Matches(row.Groups(1).Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline).Cast(Of Match)().Select(
                Function(cell) Regex.Replace(cell.Groups(1).Value, "<[^>]+>", "").Trim()).ToArray()).ToList()
    End Function

    ''' <summary>An asynchronous postback, as the page's ScriptManager sends it, read from its delta answer.</summary>
    Private Sub PostBack(ByVal target As String, ByVal argument As String, ByVal button As String)
        ' Copies fields, so the extra postback keys are not carried into the next call.
        Dim form As New Dictionary(Of String, String)(fields)
        ' The ScriptManger1 value, panel|control, tells the server which UpdatePanel and which
        ' control this partial postback belongs to.
        form("ScriptManger1") = "UpdatePanel1|" & target
        form("__ASYNCPOST") = "true"
        If button Is Nothing Then
            form("__EVENTTARGET") = target
            form("__EVENTARGUMENT") = argument
        Else
            form(button) = "Search[Alt+R]"
        End If
        Dim request As New HttpRequestMessage(HttpMethod.Post, PageUrl) With {.Content = New FormUrlEncodedContent(form)}
        ' This header asks for a delta answer instead of a full page.
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Dim delta As String = Client.SendAsync(request).Result.Content.ReadAsStringAsync().Result
        ' Scripts is started afresh, so it holds only this postback's scripts.
        Scripts = New List(Of String)
        Dim at As Integer = 0
        While at < delta.Length
            ' The delta is a run of length|type|id|content| records. Splitting into at most four
            ' parts leaves the rest of the delta in parts(3).
            Dim parts As String() = delta.Substring(at).Split({"|"c}, 4)
            ' The length counts content characters, so the content may itself contain |. For
            ' example, '5|hiddenField|__X|abcde|' gives the content abcde.
            Dim content As String = parts(3).Substring(0, CInt(parts(0)))
            Select Case parts(1)
                ' A new panel replaces Html and reloads the boxes, so Box and Rows read the latest
                ' answer.
                Case "updatePanel" : Html = content : ReadInputs()
                Case "hiddenField" : fields(parts(2)) = content
                Case "scriptBlock" : Scripts.Add(content)
                ' A server error becomes an exception carrying the server's message, which fails
                ' the test.
                Case "error" : Throw New InvalidOperationException(content)
            End Select
            ' Skips the length, type, id, content and four separators. For
            ' '5|hiddenField|__X|abcde|' that is 1+11+3+4+5 = 24 characters.
            at += parts(0).Length + parts(1).Length + parts(2).Length + 4 + content.Length
        End While
    End Sub

    Private Sub ReadInputs()
        ' Only named text and hidden inputs are kept. Values are HTML-decoded, and a missing value
        ' attribute gives an empty string. Fields not in the new HTML keep their old values.
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim name As Match = Regex.Match(input.Value, " name=""([^""]*)""")
            Dim type As String = Regex.Match(input.Value, " type=""([^""]*)""").Groups(1).Value
            If name.Success AndAlso (type = "text" OrElse type = "hidden") Then
                fields(name.Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, " value=""([^""]*)""").Groups(1).Value)
            End If
        Next
    End Sub
End Class
