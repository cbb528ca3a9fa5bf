Imports System.Net

' Signing in and opening the page, and the rules that the page's first render rests on.
Public Class AppointmentPageTests
    <Fact>
    Public Sub OnlyASignedInUserGetsThePage()
        Dim site As New Site
        ' Before sign-in, CheckSession redirects the page to the configured sign-in page.
        Assert.EndsWith("SignIn.aspx", site.Get().Headers.Location.ToString())
        Dim refused = site.SignIn("admin", "wrong")
        ' A wrong password keeps the sign-in page at 200; HtmlEncode turns the message's
        ' apostrophe into &#39;.
        Assert.Equal(HttpStatusCode.OK, refused.StatusCode)
        Assert.Contains("don&#39;t match", refused.Content.ReadAsStringAsync().Result)
        ' The refused attempt stored no session keys, so the page still redirects.
        Assert.Equal(HttpStatusCode.Redirect, site.Get().StatusCode)
        Assert.EndsWith("AppointmentView.aspx?S=DAY", site.SignIn("admin", "admin").Headers.Location.ToString())
        ' After a matching sign-in has filled the session, the page itself answers.
        Assert.Equal(HttpStatusCode.OK, site.Get().StatusCode)
    End Sub

    <Fact>
    Public Sub PageShowsTheClinicsData()
        Dim page As String = Site.SignedIn("admin").GetPage()
        Assert.Contains(">City Hospital Main Clinic</h1>", page)
        Assert.Contains(">12 Main Road, Green Park, Springfield</h2>", page)
        ' HoCode is H01 because the first hospital is central, so sign-in stored its code.
        Assert.Contains("var HoCode = 'H01';", page)
        Assert.DoesNotMatch("<select name=""cmbClinic""[^>]* disabled=", page)
        ' Admin may choose the clinic; H01 comes first and selected, followed by H02.
        Assert.Matches("<select name=""cmbClinic""[^>]*>\s*<option selected=""selected"" value=""H01"">City Hospital Main Clinic</option>\s*<option value=""H02"">", page)
        Assert.Contains("<option value=""D3"">Orthopaedics</option>", page)
        Assert.Contains("<option value=""S2"">Paediatrician</option>", page)
        ' The grid's order; DR4 appears here but not once the hospital is not central.
        Assert.Equal({"DR1", "DR4", "DR2", "DR3"}, Doctors(page))
        Assert.Contains("<option value=""DR3"">Dr. Sara Thomas</option>", page)
        ' Menu links keep single quotes around data-url and the report parameters in the query
        ' string.
        Assert.Contains("data-url='DynReport/DynReportForm.aspx?Nsubmenuid=3&Code=7&Submenuid=2&Module=WP' class='SMenu '>Daily Appointments</div>", page)
        Assert.Contains("<option value=""A1"">Medical Director</option>", page)
        Assert.Contains("id=""hidCounterCode"" type=""hidden"" value=""C1""", page)
        Assert.Contains("id=""hidVisitAdd"" type=""hidden"" value=""Y""", page)
        Assert.Contains("id=""txtAppMode"" type=""hidden"" value=""TokenBased""", page)
        Assert.Contains("<span id=""lblUserName"">Admin</span>", page)
        Assert.Contains("Front Office Manager</span>", page)
    End Sub

    <Fact>
    Public Sub MenuLinksCarryTheCallingModule()
        Dim page As String = Site.SignedIn("admin").Get("AppointmentView.aspx?S=DAY&Cmodule=Patient's Module").Content.ReadAsStringAsync().Result
        ' The CModule value is URL-encoded: the apostrophe becomes %27 and the space +.
        Assert.Contains("data-url='DynReport/DynReportForm.aspx?Nsubmenuid=3&Code=7&Submenuid=2&Module=WP&CModule=Patient%27s+Module' class='SMenu '>Daily Appointments</div>", page)
    End Sub

    <Fact>
    Public Sub PageOpenedFromOPRegistrationHidesItsHeader()
        Dim page As String = Site.SignedIn("admin").Get("AppointmentView.aspx?S=DAY&From=OPRegistration").Content.ReadAsStringAsync().Result
        ' Opened from OP registration, the page hides its header parts and then readjusts the
        ' doctor area's height.
        Assert.Contains("$('#imgApp,#TopDiv,#DivUserInfo').hide();", page)
        Assert.Contains("AdjustDocDivHeight();", page)
    End Sub

    <Fact>
    Public Sub HospitalThatIsNotCentralHeadsThePageAndShowsActiveDoctorsOnly()
        ' The change is shared data, so Finally restores it for the tests that expect a central
        ' hospital.
        Site.Query("UPDATE hospital SET central_hospital = false")
        Try
            Dim page As String = Site.SignedIn("admin").GetPage()
            ' The heading now shows the hospital's name instead of the clinic's.
            Assert.Contains(">City Hospital</h1>", page)
            Assert.Contains("var HoCode = 'H01';", page)
            Assert.Equal({"DR1", "DR2", "DR3"}, Doctors(page))
        Finally
            Site.Query("UPDATE hospital SET central_hospital = true")
        End Try
    End Sub

    <Fact>
    Public Sub UserWithoutMenusRightsOrClinicSelection()
        Dim page As String = Site.SignedIn("clerk").GetPage()
        ' A user with no menus gets the no-rights text, a disabled clinic select, visit adding off
        ' and no discount authority.
        Assert.Contains("There is no menu available for you. You have no rights !", page)
        Assert.Matches("<select name=""cmbClinic""[^>]* disabled=""disabled""", page)
        Assert.Contains("id=""hidVisitAdd"" type=""hidden"" value=""N""", page)
        Assert.DoesNotContain("<option value=""A1"">", page)
    End Sub

    ' The doctors in the grid, in their order.
    Public Shared Function Doctors(page As String) As String()
        ' Collects each data-docode value in document order; \w+ takes letters, digits and
        ' underscores.
        Return Text.RegularExpressions.Regex.Matches(page, "data-docode=""(\w+)""").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function
End Class
