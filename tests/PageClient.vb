Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' The browser's side of the served page: it opens the page and posts the page's own form back as a
''' browser does, with every field that the page rendered, the changes that a user makes, and the
''' CompanyID cookie that the control panel's sign-in sets.
''' </summary>
Public Class PageClient
    Public Const PageUrl As String = "http://127.0.0.1:8080/ControlPanel/ObjectEntry.aspx"
    Private Const Prefix As String = "ctl00$ContentPlaceHolder1$"
    Private ReadOnly Http As HttpClient
    Public Html As String
    Public Url As Uri

    Public Sub New(Optional ByVal companyID As String = "1")
        Dim cookies As New CookieContainer
        If companyID IsNot Nothing Then cookies.Add(New Cookie("CompanyID", companyID, "/", "127.0.0.1"))
        Http = New HttpClient(New HttpClientHandler With {.CookieContainer = cookies})
        Http.DefaultRequestHeaders.UserAgent.ParseAdd("Mozilla/5.0 (X11; Linux x86_64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/120.0.0.0 Safari/537.36")
    End Sub

    Public Function Open(Optional ByVal query As String = "") As String
        Return Receive(Http.GetAsync(PageUrl & query).Result)
    End Function

    ''' <summary>
    ''' Posts the form. A change names a control by its ID: a value to type or choose, "on" to check a
    ''' box, Nothing to clear it, or a button with its text to click it. eventTarget is a link's
    ''' postback target; file goes in fileControl.
    ''' </summary>
    Public Function Post(ByVal changes As Dictionary(Of String, String), Optional ByVal eventTarget As String = Nothing, Optional ByVal fileControl As String = Nothing, Optional ByVal fileName As String = Nothing, Optional ByVal file As Byte() = Nothing) As String
        Dim fields As Dictionary(Of String, String) = FormFields()
        For Each change As KeyValuePair(Of String, String) In changes
            If change.Value Is Nothing Then fields.Remove(Prefix & change.Key) Else fields(Prefix & change.Key) = change.Value
        Next
        If eventTarget IsNot Nothing Then fields("__EVENTTARGET") = eventTarget
        Dim content As New MultipartFormDataContent
        For Each field As KeyValuePair(Of String, String) In fields
            content.Add(New StringContent(field.Value), field.Key)
        Next
        If file IsNot Nothing Then content.Add(New ByteArrayContent(file), Prefix & fileControl, fileName)
        Dim action As String = WebUtility.HtmlDecode(Regex.Match(Html, "<form[^>]* action=""([^""]*)""").Groups(1).Value)
        Return Receive(Http.PostAsync(New Uri(Url, action), content).Result)
    End Function

    ''' <summary>
    ''' What a browser sends of the form as it stands: hidden and text inputs, checked boxes and the
    ''' chosen option of each list.
    ''' </summary>
    Private Function FormFields() As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim type As String = Attribute(input.Value, "type")
            Dim name As String = Attribute(input.Value, "name")
            If name Is Nothing OrElse type = "submit" OrElse type = "file" Then Continue For
            If type = "checkbox" AndAlso Not input.Value.Contains("checked=""checked""") Then Continue For
            fields(name) = If(Attribute(input.Value, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each list As Match In Regex.Matches(Html, "<select [^>]*>[\s\S]*?</select>")
            Dim options As List(Of String) = (From o As Match In Regex.Matches(list.Value, "<option[^>]*>") Select o.Value).ToList()
            Dim chosen As String = If(options.FirstOrDefault(Function(o) o.Contains("selected=""selected""")), options(0))
            fields(Attribute(list.Value, "name")) = Attribute(chosen, "value")
        Next
        Return fields
    End Function

    Public Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found As Match = Regex.Match(tag, " " & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ''' <summary>
    ''' The value of the input with this control ID as the page rendered it.
    ''' </summary>
    Public Function Value(ByVal id As String) As String
        Return Attribute(Regex.Match(Html, "<input [^>]*name=""" & Regex.Escape(Prefix & id) & """[^>]*>").Value, "value")
    End Function

    Private Function Receive(ByVal response As HttpResponseMessage) As String
        Html = response.Content.ReadAsStringAsync().Result
        Url = response.RequestMessage.RequestUri
        Assert.True(response.IsSuccessStatusCode, Html)
        Return Html
    End Function
End Class
