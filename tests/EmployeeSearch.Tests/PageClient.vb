Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions

' Drives the Employee Search page over HTTP as a browser does: it opens the page, then posts its form back.
Public Class PageClient
    Public Shared ReadOnly Url As String = If(Environment.GetEnvironmentVariable("PAGE_URL"), "http://127.0.0.1:8080/FrontDesk/EmployeeSearch.aspx")
    Private Shared ReadOnly Http As New HttpClient()

    Public Property Html As String
    Public Property Response As HttpResponseMessage

    Public Sub New()
        Response = Http.GetAsync(Url).Result
        Html = Response.Content.ReadAsStringAsync().Result
        Assert.Equal(HttpStatusCode.OK, Response.StatusCode)
    End Sub

    ' Posts what a browser would: the hidden and text inputs, the ticked checkboxes and each list's choice, with the
    ' given fields set (Nothing leaves a field out, as an unticked checkbox).
    Public Function Post(ParamArray changes() As String) As String
        Dim fields As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim name = Attr(tag.Value, "name"), type = Attr(tag.Value, "type")
            If name IsNot Nothing AndAlso (type = "hidden" OrElse type = "text" OrElse (type = "checkbox" AndAlso Regex.IsMatch(tag.Value, "\schecked\b"))) Then
                fields(name) = If(type = "checkbox", "on", WebUtility.HtmlDecode(If(Attr(tag.Value, "value"), "")))
            End If
        Next
        For Each sel As Match In Regex.Matches(Html, "<select\b[^>]*\bname=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim options = Regex.Matches(sel.Groups(2).Value, "<option\b[^>]*>").Cast(Of Match).Select(Function(o) o.Value).ToList()
            Dim chosen = If(options.FirstOrDefault(Function(o) o.Contains("selected")), options.FirstOrDefault())
            If chosen IsNot Nothing Then fields(sel.Groups(1).Value) = WebUtility.HtmlDecode(Attr(chosen, "value"))
        Next
        For i = 0 To changes.Length - 1 Step 2
            fields.Remove(changes(i))
            If changes(i + 1) IsNot Nothing Then fields(changes(i)) = changes(i + 1)
        Next
        Dim body = String.Join("&", fields.Select(Function(f) WebUtility.UrlEncode(f.Key) & "=" & WebUtility.UrlEncode(f.Value)))
        Response = Http.PostAsync(Url, New StringContent(body, Encoding.UTF8, "application/x-www-form-urlencoded")).Result
        Html = Response.Content.ReadAsStringAsync().Result
        Assert.Equal(HttpStatusCode.OK, Response.StatusCode)
        Return Html
    End Function

    ' Presses Search with the given fields set.
    Public Function Search(ParamArray fields() As String) As String
        Return Post(fields.Concat({"btnEmployeeSearch", "Search[Alt+R]"}).ToArray())
    End Function

    ' The options of a list, as value and text.
    Public Function Options(ByVal listName As String) As List(Of String())
        Dim sel = Regex.Match(Html, "<select\b[^>]*\bname=""" & listName & """[^>]*>(.*?)</select>", RegexOptions.Singleline)
        Return Regex.Matches(sel.Groups(1).Value, "(<option\b[^>]*>)(.*?)</option>", RegexOptions.Singleline).Cast(Of Match).
            Select(Function(o) {Attr(o.Groups(1).Value, "value"), o.Groups(2).Value.Trim()}).ToList()
    End Function

    ' The grid's rows above its pager, header first, each as the text of its cells; the raw html of a row is RowHtml.
    Public Function GridRows() As List(Of String())
        Return RowHtml().Select(Function(r) Regex.Matches(r, "<t[dh]\b[^>]*>(.*?)</t[dh]>", RegexOptions.Singleline).Cast(Of Match).
            Select(Function(c) WebUtility.HtmlDecode(Regex.Replace(c.Groups(1).Value, "<[^>]*>", "")).Trim()).ToArray()).ToList()
    End Function

    Public Function RowHtml() As List(Of String)
        Dim start = Html.IndexOf("id=""grdEmployeeSearch""")
        If start < 0 Then Return New List(Of String)
        Dim grid = Html.Substring(start, Html.IndexOf("</div>", start) - start)
        Dim pager = grid.IndexOf("class=""pgr""")
        If pager >= 0 Then grid = grid.Substring(0, pager)
        Return Regex.Matches(grid, "<tr\b.*?</tr>", RegexOptions.Singleline).Cast(Of Match).Select(Function(r) r.Value).ToList()
    End Function

    ' The employee codes in the grid, in its order.
    Public Function Codes() As List(Of String)
        Dim rows = GridRows()
        If rows.Count = 0 Then Return New List(Of String)
        Dim col = Array.IndexOf(rows(0), "Employee No")
        Return rows.Skip(1).Select(Function(r) r(col)).ToList()
    End Function

    Private Shared Function Attr(ByVal tag As String, ByVal name As String) As String
        Dim m = Regex.Match(tag, "\s" & name & "=""([^""]*)""", RegexOptions.IgnoreCase)
        Return If(m.Success, m.Groups(1).Value, Nothing)
    End Function
End Class
