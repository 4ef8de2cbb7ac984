Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' Drives the Cheque Book Request page of the site at SITE_URL as a browser does: a GET, then
''' postbacks of the page's own form fields, with the session cookie kept.
''' </summary>
Public Class PageBrowser

    Public Const Grid As String = "ctl00$CPH_HelpDesk$uxChequeBookGrid"
    Public Const Content As String = "ctl00$CPH_HelpDesk$"

    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Private ReadOnly PageUrl As String = Environment.GetEnvironmentVariable("SITE_URL")

    ''' <summary>The page as last sent back, and the fields its form would post.</summary>
    Public Property Html As String
    Public ReadOnly Fields As New Dictionary(Of String, String)

    Public Sub New()
        Load(Client.GetAsync(PageUrl).Result)
    End Sub

    ''' <summary>Posts the form back as the control named target does (Nothing for a button, whose name is in Fields).</summary>
    Public Sub PostBack(ByVal target As String, Optional ByVal argument As String = "")
        Fields("__EVENTTARGET") = target
        Fields("__EVENTARGUMENT") = argument
        Load(Client.PostAsync(PageUrl, New FormUrlEncodedContent(Fields)).Result)
    End Sub

    ''' <summary>Clicks the radio button of a grid row, such as "ctl03" for the second.</summary>
    Public Sub SelectRow(ByVal row As String)
        For Each name As String In Fields.Keys.Where(Function(key) key.EndsWith("$uxselectrdo")).ToList()
            Fields.Remove(name)
        Next
        Fields(Grid & "$" & row & "$uxselectrdo") = "uxselectrdo"
        PostBack(Grid & "$" & row & "$uxselectrdo")
    End Sub

    ''' <summary>Clicks a button of the page, such as "uxSubmit".</summary>
    Public Sub Click(ByVal button As String)
        Fields(Content & button) = button.Substring(2)
        PostBack("")
    End Sub

    Private Sub Load(ByVal response As HttpResponseMessage)
        Html = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, Html)
        Fields.Clear()
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim name As String = Attribute(input.Value, "name"), type As String = Attribute(input.Value, "type")
            If name Is Nothing OrElse type = "submit" OrElse (type = "radio" AndAlso Not input.Value.Contains("checked=")) Then Continue For
            Fields(name) = If(Attribute(input.Value, "value"), "")
        Next
        For Each area As Match In Regex.Matches(Html, "<textarea[^>]*name=""([^""]*)""[^>]*>\r?\n?(.*?)</textarea>", RegexOptions.Singleline)
            Fields(WebUtility.HtmlDecode(area.Groups(1).Value)) = WebUtility.HtmlDecode(area.Groups(2).Value)
        Next
        For Each list As Match In Regex.Matches(Html, "<select[^>]*name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim chosen As Match = Regex.Match(list.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not chosen.Success Then chosen = Regex.Match(list.Groups(2).Value, "<option[^>]* value=""([^""]*)""")
            Fields(WebUtility.HtmlDecode(list.Groups(1).Value)) = WebUtility.HtmlDecode(chosen.Groups(1).Value)
        Next
    End Sub

    ''' <summary>The options of a drop-down list of the page, as their values.</summary>
    Public Function Options(ByVal list As String) As String()
        Dim listHtml As String = Regex.Match(Html, "<select[^>]*id=""ctl00_CPH_HelpDesk_" & list & """.*?</select>", RegexOptions.Singleline).Value
        Return Regex.Matches(listHtml, "value=""([^""]*)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

End Class
