Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' A visitor with its own cookies. Post fills a Web Forms page as a browser does: it GETs the
''' page, keeps its hidden fields, names each given field by the control ID it ends with, and posts.
''' </summary>
Public Class Browser
    Private ReadOnly Client As HttpClient
    Public LastUrl As String
    Public LastPage As String

    Public Sub New(ByVal baseUrl As String)
        Client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {.BaseAddress = New Uri(baseUrl)}
    End Sub

    Public Function [Get](ByVal url As String) As String
        Return Read(Client.GetAsync(url).Result)
    End Function

    ''' <summary>Posts fields given as ID, value pairs; a value of the form "@name" sends a small picture named so.</summary>
    Public Function Post(ByVal url As String, ParamArray fields() As String) As String
        Dim page As String = [Get](url)
        Dim form As New MultipartFormDataContent()
        For Each hidden As Match In Regex.Matches(page, "<input[^>]*type=""hidden""[^>]*>")
            form.Add(New StringContent(WebUtility.HtmlDecode(Attribute(hidden.Value, "value"))), Attribute(hidden.Value, "name"))
        Next
        For i As Integer = 0 To fields.Length - 1 Step 2
            Dim name As String = Regex.Match(page, "name=""((?:[^""]*\$)?" & Regex.Escape(fields(i)) & ")""").Groups(1).Value
            If fields(i + 1).StartsWith("@") Then
                form.Add(New ByteArrayContent(Picture), name, fields(i + 1).Substring(1))
            Else
                form.Add(New StringContent(fields(i + 1)), name)
            End If
        Next
        Dim action As String = Regex.Match(page, "WebForm_DoPostback\(&quot;[^&]*\$" & Regex.Escape(fields(fields.Length - 2)) &
                                           "&quot;,&quot;[^&]*&quot;,&quot;([^&]+)&quot;").Groups(1).Value
        Return Read(Client.PostAsync(If(action = "", url, action), form).Result)
    End Function

    Private Function Read(ByVal response As HttpResponseMessage) As String
        LastUrl = response.RequestMessage.RequestUri.ToString()
        LastPage = response.Content.ReadAsStringAsync().Result
        If Not response.IsSuccessStatusCode Then Throw New HttpRequestException(Regex.Match(LastPage, "exceptionMessage"">([^<]*)").Groups(1).Value)
        Return LastPage
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return Regex.Match(tag, name & "=""([^""]*)""").Groups(1).Value
    End Function

    ''' <summary>A 1x1 GIF.</summary>
    Public Shared ReadOnly Picture As Byte() = Convert.FromBase64String("R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw==")
End Class
