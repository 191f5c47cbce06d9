Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

' The search page as a browser sees it: one session cookie, and the form posted back with all its fields.
Public Class SitePage
    Private Const Site As String = "http://127.0.0.1:8080"
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Public Html As String

    Public Sub New(ByVal storeCounter As String)
        If storeCounter <> "" Then
            Send(HttpMethod.Post, "/Login.aspx?ReturnUrl=%2fPharmacyStore%2fStoreRequesitionSearch.aspx", New Dictionary(Of String, String) From {{"StoreCounter", storeCounter}})
        Else
            Send(HttpMethod.Get, "/PharmacyStore/StoreRequesitionSearch.aspx", Nothing)
        End If
    End Sub

    ' Posts the form back as it stands, with the given name and value pairs changed.
    Public Sub Post(ByVal ParamArray changes() As String)
        Dim fields As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input [^>]*type=""(?:hidden|text)""[^>]*>")
            fields(Attribute(tag.Value, "name")) = Attribute(tag.Value, "value")
        Next
        ' A select posts its selected option, or else its first.
        For Each selectTag As Match In Regex.Matches(Html, "<select name=""(\w+)""(.*?)</select>", RegexOptions.Singleline)
            Dim chosen As Match = Regex.Match(selectTag.Groups(2).Value, "<option selected=""selected"" value=""(\w+)""")
            If Not chosen.Success Then chosen = Regex.Match(selectTag.Groups(2).Value, "<option value=""(\w+)""")
            fields(selectTag.Groups(1).Value) = chosen.Groups(1).Value
        Next
        For index As Integer = 0 To changes.Length - 1 Step 2
            fields(changes(index)) = changes(index + 1)
        Next
        Send(HttpMethod.Post, "/PharmacyStore/StoreRequesitionSearch.aspx", fields)
    End Sub

    ' The requisition numbers the list shows.
    Public Function Requisitions() As String()
        Return (From row As Match In Regex.Matches(Html, "padding-right:1.5em;"">\s*(\S+)") Select row.Groups(1).Value).ToArray()
    End Function

    ' The hidden SRC_SLNO of the listed requisition with that number.
    Public Function SerialOf(ByVal requisitionNo As String) As String
        Return Regex.Match(Html, "padding-right:1.5em;"">\s*" & requisitionNo & "\s*<input [^>]*value=""(\d+)""").Groups(1).Value
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, " " & name & "=""([^""]*)""").Groups(1).Value)
    End Function

    Private Sub Send(ByVal method As HttpMethod, ByVal path As String, ByVal fields As Dictionary(Of String, String))
        Dim request As New HttpRequestMessage(method, Site & path)
        If fields IsNot Nothing Then request.Content = New FormUrlEncodedContent(fields)
        Html = client.SendAsync(request).Result.Content.ReadAsStringAsync().Result
    End Sub
End Class
