' The doctors of a department or a speciality, the switch to another clinic, and the clipboard.
Public Class SelectorTests
    <Fact>
    Public Sub DepartmentListsItsDoctors()
        Dim site As Site = Site.SignedIn("admin")
        ' Posting the department selector back with D1 rebuilds the doctor list for that
        ' department.
        Dim page As String = site.PostBack(site.GetPage(), "cmbDepartment", "D1")
        Assert.Equal({"DR1", "DR4"}, AppointmentPageTests.Doctors(page))
        ' The doctor selector falls back to its placeholder value "0", with DR1 as the first real
        ' choice after it.
        Assert.Matches("<option selected=""selected"" value=""0"">--Select Doctor--</option>\s*<option value=""DR1"">", page)
        ' The view named in the default address (S=DAY) reaches the page's script call.
        Assert.Contains("SetScreen('DAY','');", page)
    End Sub

    <Fact>
    Public Sub ScreenViewIsKeptAsTextInTheScript()
        Dim site As Site = Site.SignedIn("admin")
        Dim page As String = site.Get("AppointmentView.aspx?S=Doctor's Day").Content.ReadAsStringAsync().Result
        Assert.Contains("SetScreen('Doctor\u0027s Day','');", site.PostBack(page, "cmbSpeciality", "S2"))
    End Sub

    <Fact>
    Public Sub SpecialityListsItsDoctorsThatTakeAppointments()
        Dim site As Site = Site.SignedIn("admin")
        Dim page As String = site.PostBack(site.GetPage(), "cmbSpeciality", "S2")
        ' Speciality S2 yields DR2 alone.
        Assert.Equal({"DR2"}, AppointmentPageTests.Doctors(page))
        Assert.Contains("SetScreen('DAY','');", page)
    End Sub

    <Fact>
    Public Sub ClinicSwitchMovesTheSession()
        Dim site As Site = Site.SignedIn("admin")
        ' A permitted switch answers with a script redirect instead of a page. The next GET shows
        ' the East clinic's heading, its doctors DR1 and DR3, and no "Daily Appointments", so the
        ' chosen clinic is held in the session.
        Assert.Contains("window.location='AppointmentView.aspx?S=DAY'", site.PostBack(site.GetPage(), "cmbClinic", "H02"))
        Dim page As String = site.GetPage()
        Assert.Contains(">City Hospital East Clinic</h1>", page)
        Assert.Equal({"DR1", "DR3"}, AppointmentPageTests.Doctors(page))
        Assert.DoesNotContain("Daily Appointments", page)
    End Sub

    <Fact>
    Public Sub ClinicSwitchWithoutRightsIsRefused()
        Dim site As Site = Site.SignedIn("admin")
        Dim page As String = site.PostBack(site.GetPage(), "cmbClinic", "H03")
        ' For H03 the refusal comes back as a balloon on the selector, which stays on H01. The
        ' next GET still shows the main clinic, so the session did not change.
        Assert.Contains("ShowBaloon('cmbClinic', 'You do not have permission to access City Hospital West Clinic');", page)
        Assert.Contains("<option selected=""selected"" value=""H01"">", page)
        Assert.Contains(">City Hospital Main Clinic</h1>", site.GetPage())
    End Sub

    <Fact>
    Public Sub ClipboardIsWrittenToThePageUntilCleared()
        Dim site As Site = Site.SignedIn("admin")
        ' The six values appear in the page joined by "~" in this order: 1~H01~C~G7~Token
        ' 5~Booked.
        Dim copied As New Dictionary(Of String, String) From {{"AppSlno", "1"}, {"LhCode", "H01"}, {"CopyMode", "C"}, {"GenID", "G7"}, {"htm", "Token 5"}, {"cls", "Booked"}}
        Assert.Equal("True", site.CallMethod("SetSessions", copied))
        Assert.Contains("var ClipBoard = '1~H01~C~G7~Token 5~Booked';", site.GetPage())
        ' After clearing, the page writes an empty ClipBoard string.
        Assert.Equal("True", site.CallMethod("ClearSession", Nothing))
        Assert.Contains("var ClipBoard = '';", site.GetPage())
        copied.Remove("cls")
        ' With "cls" missing, SetSessions answers "False".
        Assert.Equal("False", site.CallMethod("SetSessions", copied))
    End Sub
End Class
