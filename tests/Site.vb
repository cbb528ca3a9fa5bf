Imports System.Globalization
Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' One browser session on the served site (SITE_URL, http://127.0.0.1:8080/ by default), and the site's database.
Public Class Site
    ''' <summary>
    ''' The SITE_URL environment variable wins; without it the local address is used.
    ''' </summary>
    Private Shared ReadOnly BaseUrl As New Uri(If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080/"))
    Private Const Database As String = "Host=127.0.0.1;Database=hospital;Username=hospital;Password=hospital"
    ''' <summary>
    ''' Formatted as dd/MM/yyyy with the invariant culture so the date text does not depend on the
    ''' machine's locale.
    ''' </summary>
    Public Shared ReadOnly Today As String = Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

    ''' <summary>
    ''' Each Site has its own cookie container and so its own server session. Redirects are not
    ''' followed, so SignIn's 302 can be checked and the clinic switch's response is the script
    ''' itself.
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = False}) With {.BaseAddress = BaseUrl}

    Public Function SignIn(userName As String, password As String) As HttpResponseMessage
        Return client.PostAsync("SignIn.aspx", New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"UserName", userName}, {"Password", password}})).Result
    End Function

    Public Shared Function SignedIn(userName As String) As Site
        Dim site As New Site
        ' The password is the user name. A 302 Found is taken as a successful sign-in.
        Assert.Equal(HttpStatusCode.Found, site.SignIn(userName, userName).StatusCode)
        Return site
    End Function

    Public Function [Get](Optional path As String = "AppointmentView.aspx?S=DAY") As HttpResponseMessage
        Return client.GetAsync(path).Result
    End Function

    Public Function GetPage() As String
        Return [Get]().Content.ReadAsStringAsync().Result
    End Function

    ' Chooses value in the selector of a page that this session got, and posts the form back as a browser does.
    Public Function PostBack(page As String, selector As String, value As String) As String
        Dim form As New Dictionary(Of String, String)
        ' Carries the hidden state fields back as a browser would. The \1 backreference requires
        ' the id to equal the name.
        For Each field As Match In Regex.Matches(page, "name=""(__VIEWSTATE|__EVENTVALIDATION)"" id=""\1"" value=""([^""]*)""")
            form(field.Groups(1).Value) = field.Groups(2).Value
        Next
        ' Only checked boxes are posted, each as "on", as browsers do; unchecked ones are left
        ' out.
        For Each box As Match In Regex.Matches(page, "<input name=""([^""]+)""[^>]* type=""checkbox""[^>]* checked=""checked""")
            form(box.Groups(1).Value) = "on"
        Next
        ' For each select, the lazy run of options stops at the first selected one and posts its
        ' value. A select with no selected option does not match and is left out.
        For Each choice As Match In Regex.Matches(page, "<select name=""(\w+)""[^>]*>\s*(?:<option[^>]*>[^<]*</option>\s*)*?<option selected=""selected"" value=""([^""]*)""")
            form(choice.Groups(1).Value) = choice.Groups(2).Value
        Next
        ' Set after the loops so the chosen value overrides the one the page had selected.
        ' __EVENTTARGET tells the server which control changed, as the auto-postback script does.
        form("__EVENTTARGET") = selector
        form(selector) = value
        ' Always posts to the S=DAY address, whatever page the form came from.
        Return client.PostAsync("AppointmentView.aspx?S=DAY", New FormUrlEncodedContent(form)).Result.Content.ReadAsStringAsync().Result
    End Function

    ' Calls a page method as the page's scripts do, and gives its answer.
    Public Function CallMethod(method As String, data As Object) As String
        ' The anonymous type gives a property named "data", so the body is {"data":...}; Nothing
        ' becomes {"data":null}.
        Dim json As String = New JavaScriptSerializer().Serialize(New With {data})
        Dim response = client.PostAsync("AppointmentView.aspx/" & method, New StringContent(json, Encoding.UTF8, "application/json")).Result
        ' ASP.NET page methods wrap their return value under "d", and it is read here as a string.
        Dim answer = New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, String))(response.Content.ReadAsStringAsync().Result)
        Return answer("d")
    End Function

    Public Shared Function Query(sql As String, ParamArray args() As Object) As Object
        Using cn As New NpgsqlConnection(Database)
            cn.Open()
            Using cmd As New NpgsqlCommand(sql, cn)
                For i As Integer = 0 To args.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, args(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' Books appointment n for patient Pn with DR1 today, token n, with visit Vn (row VUn) and its receipt Rn (row RCn).
    Public Shared Sub AddAppointment(n As Integer)
        ' The one parameter @p0 is reused throughout; SQL's || builds the keys, so n = 5 gives
        ' visit VU5/V5, receipt RC5/R5 and appointment 5 on token 5 linked to VU5.
        Query("INSERT INTO visit (vsc_slnouniq, vsc_slno, vs_no, pt_no, do_code, mh_code, rpc_slno, token) VALUES ('VU' || @p0, 'V' || @p0, 'OP' || @p0, 'P' || @p0, 'DR1', 'H01', 'R' || @p0, @p0);" &
              "INSERT INTO op_receipt (rpc_code, rpc_slno, vsc_slno, pt_no, rpd_date, do_code, net_amount) VALUES ('RC' || @p0, 'R' || @p0, 'V' || @p0, 'P' || @p0, CURRENT_DATE, 'DR1', 100);" &
              "INSERT INTO appointment VALUES (@p0, 'H01', 'DR1', 'P' || @p0, CURRENT_DATE, 'S1', @p0, 'VU' || @p0)", n)
    End Sub
End Class
