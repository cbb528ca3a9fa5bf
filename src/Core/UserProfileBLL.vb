Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core
    Public Class UserProfileBLL
        Public Function GetUserRights(userCode As String, moduleName As String, screenName As String, clinicCode As String) As UserRightsDto
            Dim dt As DataTable = Db.Query("SELECT can_add, can_edit, can_delete FROM user_rights WHERE us_code = @p0 AND module = @p1 AND screen_name = @p2 AND mh_code = @p3",
                                           userCode, moduleName, screenName, clinicCode)
            ' With no rights row the caller gets all three flags False.
            If dt.Rows.Count = 0 Then Return New UserRightsDto
            ' Only the first row is read when several match.
            Return New UserRightsDto With {.Add = dt.Rows(0)("can_add"), .Edit = dt.Rows(0)("can_edit"), .Delete = dt.Rows(0)("can_delete")}
        End Function

        ' The user of that name and password; UserCode is "" when they don't match.
        Public Function ValidateUser(userName As String, password As String) As UserProfileDto
            ' Name and password are both matched in SQL, so a wrong password and an unknown name
            ' give the same empty result.
            Dim dt As DataTable = Db.Query("SELECT * FROM users WHERE us_name = @p0 AND us_password = @p1", userName, password)
            ' UserCode stays "", which the sign-in tests to refuse the user.
            If dt.Rows.Count = 0 Then Return New UserProfileDto
            Dim row As DataRow = dt.Rows(0)
            ' The result also carries the stored password from us_password.
            Return New UserProfileDto With {.UserCode = row("us_code"), .UserName = row("us_name"), .UserDesignation = row("designation"),
                                            .GroupCode = row("grp_code"), .UserPassword = row("us_password")}
        End Function
    End Class
End Namespace
