''' <summary>
''' One browser session on the Accounts Setup page served by ./serve: it keeps the session cookie and
''' posts the page's form back as a browser does, with its hidden and text fields.
''' </summary>
Public Class PageSession
    Private Const Url As String = "http://127.0.0.1:8080/FAInterface/AccountsSetup.aspx"

    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})

    ''' <summary>The page's HTML as the last request returned it.</summary>
    Public Property Html As String

    Public Sub New()
        Html = _client.GetStringAsync(Url).Result
    End Sub

    ''' <summary>
    ''' Posts the form with its current fields, changed by pairs of name and value, and an
    ''' __EVENTTARGET when eventTarget is given.
    ''' </summary>
    Public Function Post(ByVal eventTarget As String, ParamArray changes As String()) As String
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            If Regex.IsMatch(input.Value, "type=""(hidden|text)""") Then
                fields(Attribute(input.Value, "name")) = Attribute(input.Value, "value")
            End If
        Next
        fields("__EVENTTARGET") = eventTarget
        For i As Integer = 0 To changes.Length - 1 Step 2
            fields(changes(i)) = changes(i + 1)
        Next
        Dim response As HttpResponseMessage = _client.PostAsync(Url, New FormUrlEncodedContent(fields)).Result
        Html = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, Html)
        Return Html
    End Function

    ''' <summary>
    ''' Posts as the browser's script does from inside the update panel: a partial postback, answered
    ''' with the panel's new content and the scripts to run instead of a whole page.
    ''' </summary>
    Public Function PostPartial(ByVal eventTarget As String, ParamArray changes As String()) As String
        _client.DefaultRequestHeaders.Add("X-MicrosoftAjax", "Delta=true")
        Try
            Return Post(eventTarget, {"ScriptManager1", "UpdatePanel1|" & eventTarget, "__ASYNCPOST", "true"}.Concat(changes).ToArray())
        Finally
            _client.DefaultRequestHeaders.Remove("X-MicrosoftAjax")
        End Try
    End Function

    ''' <summary>Posts a click on an image button, such as grdMarking$ctl02$imgAdd, with the fields changed as in Post.</summary>
    Public Function Click(ByVal imageButton As String, ParamArray changes As String()) As String
        Return Post("", {imageButton & ".x", "5", imageButton & ".y", "5"}.Concat(changes).ToArray())
    End Function

    ''' <summary>The value of the input named name, or "" when it has none.</summary>
    Public Function Value(ByVal name As String) As String
        Dim input As Match = Regex.Match(Html, "<input [^>]*name=""" & Regex.Escape(name) & """[^>]*>")
        Assert.True(input.Success, name)
        Return Attribute(input.Value, "value")
    End Function

    ''' <summary>The grid's rows: Sl#, account name and status of each.</summary>
    Public Function Rows() As List(Of String())
        Dim result As New List(Of String())
        For Each row As Match In Regex.Matches(Html,
                "<td[^>]*>\s*(\d+)\s*</td><td[^>]*>\s*<span[^>]*>([^<]*)</span>.*?<span[^>]*>([^<]*)</span>",
                RegexOptions.Singleline)
            result.Add({row.Groups(1).Value, WebUtility.HtmlDecode(row.Groups(2).Value), row.Groups(3).Value})
        Next
        Return result
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, " " & name & "=""([^""]*)""").Groups(1).Value)
    End Function
End Class
