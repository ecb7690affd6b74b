Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A browser's cookie session on the started site (./run start): GET a page, post it back with its
''' hidden fields (__VIEWSTATE, __EVENTVALIDATION, ...), its current field values and the changes.
''' </summary>
Public Class WebSession
    Public Const Site As String = "http://127.0.0.1:8080/"
    Private ReadOnly client As HttpClient
    Public Property Url As Uri
    Public Property Html As String
    Public Property ContentType As String

    Public Sub New()
        client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False}) With {.BaseAddress = New Uri(Site), .Timeout = TimeSpan.FromMinutes(5)}
    End Sub

    Public Function [Get](path As String) As String
        Return Keep(client.GetAsync(path).Result)
    End Function

    ''' <summary>Posts the current page back as __EVENTTARGET, with the given field values; a
    ''' Nothing value leaves the field out, as an unticked check box.</summary>
    Public Function Post(target As String, Optional values As Dictionary(Of String, String) = Nothing) As String
        Dim form As Dictionary(Of String, String) = Fields(Html)
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = ""
        If values IsNot Nothing Then
            For Each pair In values
                If pair.Value Is Nothing Then form.Remove(pair.Key) Else form(pair.Key) = pair.Value
            Next
        End If
        Return Keep(client.PostAsync(Url, New FormUrlEncodedContent(form)).Result)
    End Function

    ''' <summary>Calls a page method as the page's script does; returns the JSON answer.</summary>
    Public Function PageMethod(path As String, prefix As String) As String
        Dim body As New StringContent("{""prefix"":""" & prefix & """}", Encoding.UTF8, "application/json")
        Return client.PostAsync(path, body).Result.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>Follows redirects as a browser does, reading the Location header's bytes as UTF-8.</summary>
    Private Function Keep(response As HttpResponseMessage) As String
        While CInt(response.StatusCode) >= 300 AndAlso CInt(response.StatusCode) < 400
            Dim location As String = Encoding.UTF8.GetString(Encoding.GetEncoding("ISO-8859-1").GetBytes(response.Headers.GetValues("Location").First()))
            response = client.GetAsync(New Uri(response.RequestMessage.RequestUri, location)).Result
        End While
        Url = response.RequestMessage.RequestUri
        ContentType = response.Content.Headers.ContentType?.ToString()
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ''' <summary>The page's visible text, entities decoded and white space folded.</summary>
    Public ReadOnly Property Text As String
        Get
            Dim withoutScripts As String = Regex.Replace(Html, "<script.*?</script>", "", RegexOptions.Singleline)
            Return Regex.Replace(WebUtility.HtmlDecode(Regex.Replace(withoutScripts, "<[^>]+>", " ")), "\s+", " ")
        End Get
    End Property

    ''' <summary>What a browser would post: inputs (ticked boxes only), selected options, text areas.</summary>
    Public Shared Function Fields(page As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(page, "<input[^>]*>")
            Dim name As String = Attribute(input.Value, "name")
            Dim type As String = Attribute(input.Value, "type")
            If name Is Nothing OrElse type = "submit" Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Not input.Value.Contains("checked") Then Continue For
            result(name) = If(Attribute(input.Value, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each list As Match In Regex.Matches(page, "<select[^>]*name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim options As MatchCollection = Regex.Matches(list.Groups(2).Value, "<option([^>]*)value=""([^""]*)""")
            Dim chosen = options.Cast(Of Match)().FirstOrDefault(Function(o) o.Groups(1).Value.Contains("selected"))
            If chosen Is Nothing AndAlso options.Count > 0 Then chosen = options(0)
            result(WebUtility.HtmlDecode(list.Groups(1).Value)) = If(chosen Is Nothing, "", WebUtility.HtmlDecode(chosen.Groups(2).Value))
        Next
        For Each area As Match In Regex.Matches(page, "<textarea[^>]*name=""([^""]*)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            result(WebUtility.HtmlDecode(area.Groups(1).Value)) = WebUtility.HtmlDecode(area.Groups(2).Value)
        Next
        Return result
    End Function

    Private Shared Function Attribute(tag As String, name As String) As String
        Dim m As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    ''' <summary>Field values from name, value pairs.</summary>
    Public Shared Function Campos(ParamArray pares As String()) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For i As Integer = 0 To pares.Length - 1 Step 2
            d(pares(i)) = pares(i + 1)
        Next
        Return d
    End Function

    ''' <summary>The text of the page's error alert (Funciones.Alerts).</summary>
    Public ReadOnly Property Alerta As String
        Get
            Return Regex.Match(Html, "<strong>Error!</strong>([^<]*)").Groups(1).Value
        End Get
    End Property

    ''' <summary>The ids in the first cell of a list page's rows, in order.</summary>
    Public ReadOnly Property Ids As String()
        Get
            Return Regex.Matches(Html, "<tr>\s*<td>(\d+)</td>").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
        End Get
    End Property

    ''' <summary>A session logged in as the corporate employee María González (registered once).</summary>
    Public Shared Function LoggedIn() As WebSession
        Call New Request().Registrar_UserB2C(Usuario, Clave)
        Dim web As New WebSession()
        web.Get("Account/login.aspx")
        web.Post("btnLoginID", New Dictionary(Of String, String) From {{"inpEmailID", Usuario}, {"inpmstryID", Clave}})
        Return web
    End Function

    Public Const Usuario As String = "maria.gonzalez@norterio.example"
    Public Const Clave As String = "clave-maria"

    Private Const Conexion As String = "Data Source=db01.example;Initial Catalog=QVTA_FV;User ID=test;Password=test"

    ''' <summary>Runs the test's own SQL on the database, through the stand-in.</summary>
    Public Shared Sub Sql(texto As String)
        Using con As New SqlConnection(Conexion)
            con.Open()
            Call New SqlCommand(texto, con).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Mails that the outbox of sp_B2C_EnviarCorreo holds with this subject and text.</summary>
    Public Shared Function Correos(asunto As String, texto As String) As Integer
        Using con As New SqlConnection(Conexion)
            Dim cmd As New SqlCommand("SELECT count(*)::int FROM dbo.correos_b2c WHERE asunto LIKE @ASUNTO AND mensaje LIKE @TEXTO", con)
            cmd.Parameters.AddWithValue("@ASUNTO", "%" & asunto & "%")
            cmd.Parameters.AddWithValue("@TEXTO", "%" & texto & "%")
            con.Open()
            Return CInt(cmd.ExecuteScalar())
        End Using
    End Function
End Class
