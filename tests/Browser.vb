''' <summary>
''' Drives the served page as a browser does: keeps the session cookie, follows redirects and
''' posts the form back with all its fields, as the page last rendered them, changed as asked.
''' </summary>
Public Class Browser

    Private ReadOnly _client As New Net.Http.HttpClient(New Net.Http.HttpClientHandler With {.CookieContainer = New Net.CookieContainer()})

    Public Property Html As String
    Public Property Url As String

    ''' <summary>Signs in through the sign-in stand-in, which opens the page.</summary>
    Public Shared Function SignedIn(hoCode As String) As Browser
        Dim browser As New Browser
        browser.Open("/SignIn.ashx?UserCode=ZTUSER&HoCode=" & hoCode)
        Return browser
    End Function

    Public Sub Open(path As String)
        Take(_client.GetAsync(Environment.GetEnvironmentVariable("SITE_URL") & path).Result)
    End Sub

    ''' <summary>
    ''' Posts the form back: the control raising the event, then field names and values in pairs;
    ''' a value of Nothing leaves the field out, as an unticked box is.
    ''' </summary>
    Public Sub PostBack(eventTarget As String, ParamArray fieldsAndValues() As String)
        Dim fields As New Dictionary(Of String, String)
        For Each input As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(Html, "<input [^>]*>")
            Dim attributes = Text.RegularExpressions.Regex.Matches(input.Value, "(\w+)=""([^""]*)""").Cast(Of Text.RegularExpressions.Match)().
                ToDictionary(Function(a) a.Groups(1).Value.ToLower(), Function(a) Net.WebUtility.HtmlDecode(a.Groups(2).Value))
            Select Case attributes("type")
                Case "text", "hidden"
                    fields(attributes("name")) = If(attributes.ContainsKey("value"), attributes("value"), "")
                Case "checkbox"
                    If attributes.ContainsKey("checked") Then fields(attributes("name")) = "on"
            End Select
        Next
        fields("__EVENTTARGET") = eventTarget
        For index As Integer = 0 To fieldsAndValues.Length - 1 Step 2
            fields.Remove(fieldsAndValues(index))
            If fieldsAndValues(index + 1) IsNot Nothing Then fields(fieldsAndValues(index)) = fieldsAndValues(index + 1)
        Next
        Dim body As String = String.Join("&", fields.Select(Function(f) Net.WebUtility.UrlEncode(f.Key) & "=" & Net.WebUtility.UrlEncode(f.Value)))
        Dim action As String = Net.WebUtility.HtmlDecode(Text.RegularExpressions.Regex.Match(Html, "<form [^>]*action=""([^""]*)""").Groups(1).Value)
        Take(_client.PostAsync(New Uri(New Uri(Url), action), New Net.Http.StringContent(body, Text.Encoding.UTF8, "application/x-www-form-urlencoded")).Result)
    End Sub

    ''' <summary>Clicks the select image of the grid row that shows the text.</summary>
    Public Sub SelectRow(grid As String, rowText As String)
        Dim row As String = Rows().Single(Function(r) r.Contains(grid & "$") AndAlso r.Contains(rowText))
        Dim button As String = Text.RegularExpressions.Regex.Match(row, "name=""([^""]*imgEdit)""").Groups(1).Value
        PostBack("", button & ".x", "5", button & ".y", "5")
    End Sub

    ''' <summary>The HTML of the grid row that shows the text.</summary>
    Public Function Row(rowText As String) As String
        Return Rows().Single(Function(r) r.Contains(rowText))
    End Function

    Private Function Rows() As String()
        Return Html.Split({"<tr"}, StringSplitOptions.None)
    End Function

    Private Sub Take(response As Net.Http.HttpResponseMessage)
        Url = response.RequestMessage.RequestUri.ToString()
        Html = response.Content.ReadAsStringAsync().Result
        Assert.DoesNotContain("Server Error", Html)
    End Sub

End Class
