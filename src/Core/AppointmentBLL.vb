Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Each method opens its own connection through Db; SaveChangeToken also holds a transaction.
    ''' </summary>
    Public Class AppointmentBLL
        ' The clinic's default OP counter, or Nothing.
        Public Function GetDefaultCounter(clinicCode As String) As String
            ' When several counters are marked default, the lowest counter_code wins; with no
            ' match ExecuteScalar yields Nothing.
            Return Db.Scalar("SELECT counter_code FROM op_counter WHERE mh_code = @p0 AND is_default ORDER BY counter_code LIMIT 1", clinicCode)
        End Function

        ' Moves the appointment, and its visit when visitSlno is given, from curToken to token; True when saved.
        Public Function SaveChangeToken(appDate As Date, doCode As String, sessionCode As String, token As Integer, ptNo As String, clinicCode As String,
                                        visitSlno As String, bkSlno As Long, curToken As Integer) As Boolean
            Using cn = Db.Connect(), tx = cn.BeginTransaction()
                ' Matching on curToken as well means the update finds no row once the token has
                ' already moved or any key differs; returning inside the Using without Commit lets
                ' disposal roll the transaction back.
                If Db.Execute(tx, "UPDATE appointment SET token = @p0 WHERE bk_slno = @p1 AND token = @p2 AND app_date = @p3 AND do_code = @p4 " &
                              "AND session_code = @p5 AND pt_no = @p6 AND mh_code = @p7", token, bkSlno, curToken, appDate, doCode, sessionCode, ptNo, clinicCode) = 0 Then Return False
                ' VB treats Nothing as equal to "", so either one skips the visit update; when a
                ' visit is named but no row matches, the appointment change is undone too.
                If visitSlno <> "" AndAlso Db.Execute(tx, "UPDATE visit SET token = @p0 WHERE vsc_slno = @p1 AND do_code = @p2 AND token = @p3",
                                                     token, visitSlno, doCode, curToken) = 0 Then Return False
                ' Reached only when each update it ran changed at least one row.
                tx.Commit()
                Return True
            End Using
        End Function
    End Class
End Namespace
