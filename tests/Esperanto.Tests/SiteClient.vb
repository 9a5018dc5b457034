Imports System.Net
Imports System.Net.Http

''' <summary>
''' A browser session on the site that scripts/start.sh serves (ESPERANTO_URL, else http://127.0.0.1:8080),
''' keeping its cookies.
''' </summary>
Public Class SiteClient

    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("ESPERANTO_URL"), "http://127.0.0.1:8080")

    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer}) With {
        .BaseAddress = New Uri(BaseUrl), .Timeout = TimeSpan.FromSeconds(120)}

    Public Property Status As HttpStatusCode

    Public Function [Get](path As String) As String
        Return Read(Client.GetAsync(path).Result)
    End Function

    ''' <summary>Posts a form: name, value, name, value, ...</summary>
    Public Function Post(path As String, ParamArray fields As String()) As String
        Dim pairs As New List(Of KeyValuePair(Of String, String))
        For i As Integer = 0 To fields.Length - 1 Step 2
            pairs.Add(New KeyValuePair(Of String, String)(fields(i), fields(i + 1)))
        Next
        Return Read(Client.PostAsync(path, New FormUrlEncodedContent(pairs)).Result)
    End Function

    Private Function Read(response As HttpResponseMessage) As String
        Status = response.StatusCode
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>A session logged in through the home page's form.</summary>
    Public Shared Function LoggedIn(nif As String, pass As String) As SiteClient
        Dim site As New SiteClient
        site.Get("/")
        Xunit.Assert.Equal("True", site.Post("/Usuarios/Login", "NIF", nif, "Pass", pass))
        Return site
    End Function

    ''' <summary>The fields of the Usuario form for a new user, as the registration page posts them.</summary>
    Public Shared Function RegistroFields(nif As String, idioma As Integer, fechaNacimiento As String) As String()
        Return {"hdnUserId", "-1", "hdnFechaAlta", Today.ToString("dd/MM/yyyy"), "hdnFechaBaja", "", "txtNIF", nif,
                "txtPassword", "pw", "txtNombre", "Joan", "txtApellido1", "Puig", "txtApellido2", "Mas",
                "txtEmail", "joan@example.org", "txtFechaNacimiento", fechaNacimiento, "txtTelf", "972000000",
                "txtDireccion", "Plaça Major 2", "txtPoblacion", "Vic", "ddlIdioma", idioma.ToString(), "ddlRol", "-1", "ddlEstado", "1"}
    End Function

End Class
