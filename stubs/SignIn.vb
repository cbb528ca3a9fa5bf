' Stand-in for the sign-in page, which is not among these files: the page that GenFunction.CheckSession
' sends a user to. It checks the name and password with UserProfileBLL.ValidateUser and, when they match,
' fills the session keys that the appointment view reads.
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Public Class SignInPage
    Inherits Page
    Implements System.Web.SessionState.IRequiresSessionState

    Private message As String = ""

    Protected Overrides Sub OnLoad(e As EventArgs)
        If Request.HttpMethod <> "POST" Then Return
        Dim user As UserProfileDto = (New UserProfileBLL).ValidateUser(Request.Form("UserName"), Request.Form("Password"))
        If user.UserCode = "" Then
            message = "The user name and password don't match."
            Return
        End If
        Session("UserCode") = user.UserCode
        Session("UserName") = user.UserName
        Session("UserRealName") = ""
        Session("Designation") = user.UserDesignation
        Session("grpID") = user.GroupCode
        Session("Pwd") = user.UserPassword
        Dim hospital As HospitalDto = (New HospitalBLL).Retrieve(New Criteria)(0)
        If hospital.CentralHospital Then Session("HoCode") = hospital.HospitalCode
        Response.Redirect("AppointmentView.aspx?S=DAY")
    End Sub

    Protected Overrides Sub Render(writer As HtmlTextWriter)
        writer.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" &
                     "<p>User name <input name=""UserName"" /></p><p>Password <input name=""Password"" type=""password"" /></p>" &
                     "<p><input type=""submit"" value=""Sign in"" /></p><p id=""message"">" & HttpUtility.HtmlEncode(message) & "</p></form></body></html>")
    End Sub
End Class
