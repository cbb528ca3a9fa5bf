Namespace Cylaza.Mediware.CAS.Core
    Public Class VisitBLL
        ' One row whose TokenStatus is "Y" when the token is blocked for that doctor, day, session and clinic.
        Public Function CheckTokenBlock(appDate As Date, doCode As String, sessionCode As String, token As Integer, patientNo As String, clinicCode As String, forVisit As Boolean) As DataTable
            Return Db.Query("SELECT CASE WHEN EXISTS (SELECT 1 FROM token_block WHERE app_date = @p0 AND do_code = @p1 AND session_code = @p2 AND token = @p3 AND mh_code = @p4) " &
                            "THEN 'Y' ELSE 'N' END AS ""TokenStatus""", appDate, doCode, sessionCode, token, clinicCode)
        End Function
    End Class
End Namespace
