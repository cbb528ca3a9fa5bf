Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Methods that read open a connection each through Db; DeletePatientDetails does all its
    ''' writes in one transaction.
    ''' </summary>
    Public Class RegistrationBLL
        Public Function GetAppointmentDetails(bkSlno As String) As DataTable
            ' bk_slno is cast to text to compare with the string key; the LEFT JOIN keeps an
            ' appointment without a visit, whose visit columns are then NULL and VSC_FEES falls
            ' back to 'N'.
            Return Db.Query("SELECT a.do_code AS ""Do_Code"", v.vsc_slno AS ""Vsc_Slno"", v.vsc_slnouniq AS ""Vsc_Slnouniq"", v.rpc_slno AS ""Rpc_Slno"", " &
                            "COALESCE(v.vsc_fees, 'N') AS ""VSC_FEES"" FROM appointment a LEFT JOIN visit v ON v.vsc_slnouniq = a.vsc_slnouniq " &
                            "WHERE a.bk_slno::text = @p0", bkSlno)
        End Function

        ' The rows of the visit's receipt.
        Public Function OPReceiptMastDetail(rpcSlno As String, vscSlno As String) As DataTable
            ' Every row carries the visit's lowest vs_no and, through SUM OVER (), the total of
            ' all selected rows; e.g. rows of 100 and 50 each show 150.
            Return Db.Query("SELECT r.pt_no AS ""Pt_No"", r.rpd_date AS ""Rpd_Date"", r.do_code AS ""Do_Code"", " &
                            "(SELECT MIN(v.vs_no) FROM visit v WHERE v.vsc_slno = r.vsc_slno) AS ""Vs_No"", " &
                            "SUM(r.net_amount) OVER () AS ""totnetamount"", r.rpc_code AS ""Rpc_Code"" " &
                            "FROM op_receipt r WHERE r.rpc_slno = @p0 AND r.vsc_slno = @p1 ORDER BY r.rpc_code", rpcSlno, vscSlno)
        End Function

        ' "success" when the visit and its receipt stand and are not cancelled, else the reason.
        Public Function CheckForVisit(vscSlno As String, rpcSlno As String, mode As String) As String
            ' COUNT(*) always yields one row, so CInt never gets Nothing; the visit is tested
            ' first, so its message wins when both are missing.
            If CInt(Db.Scalar("SELECT COUNT(*) FROM visit WHERE vsc_slno = @p0 AND cancelled = 'N'", vscSlno)) = 0 Then Return "Visit not found or already cancelled."
            If CInt(Db.Scalar("SELECT COUNT(*) FROM op_receipt WHERE rpc_slno = @p0 AND cancelled = 'N'", rpcSlno)) = 0 Then Return "Receipt not found or already cancelled."
            ' Only reached when both the visit and the receipt have a row not cancelled.
            Return "success"
        End Function

        ' How many of the user's day closes cover the date.
        Public Function GetOPDayCloseStatus(rpcSlno As String, userCode As String, receiptDate As Date) As String
            ' The count comes back as text, "0" when no close of the user covers the date;
            ' @p1::date drops any time of day.
            Return Db.Scalar("SELECT COUNT(*)::text FROM op_day_close WHERE us_code = @p0 AND @p1::date BETWEEN from_date AND to_date", userCode, receiptDate)
        End Function

        Public Function GetCrossConsultation(vscSlno As String) As String
            ' bool_or gives 'Y' when any of the visit's rows is 'Y'; with no rows it is NULL and
            ' the CASE gives 'N'.
            Return Db.Scalar("SELECT CASE WHEN bool_or(cross_consultation = 'Y') THEN 'Y' ELSE 'N' END FROM visit WHERE vsc_slno = @p0", vscSlno)
        End Function

        ' The doctor that the visit was transferred to, or "N".
        Public Function GetTransDoctorDetails(vscSlno As String) As String
            ' MIN ignores NULLs and gives NULL on no rows, which COALESCE turns into "N"; with
            ' several codes the smallest is returned.
            Return Db.Scalar("SELECT COALESCE(MIN(trans_do_code), 'N') FROM visit WHERE vsc_slno = @p0", vscSlno)
        End Function

        ' How many of the visit's rows, for that patient and doctor, may be deleted.
        Public Function GetVisitDetailsForDeletion(vscSlno As String, ptNo As String, doCode As String) As String
            ' Returns text, "0" when no such row is still not cancelled.
            Return Db.Scalar("SELECT COUNT(*)::text FROM visit WHERE vsc_slno = @p0 AND pt_no = @p1 AND do_code = @p2 AND cancelled = 'N'", vscSlno, ptNo, doCode)
        End Function

        ' Cancels each listed receipt row and the visit, and writes the log row, in one transaction.
        Public Function DeletePatientDetails(receipts As List(Of ReceiptDTO), receipt As ReceiptDTO, applog As ApplogDto) As Boolean
            ' Every statement uses tx, so an exception from any of them leaves no Commit and
            ' disposal undoes the earlier updates.
            Using cn = Db.Connect(), tx = cn.BeginTransaction()
                For Each row As ReceiptDTO In receipts
                    ' Rows are matched by Rpc_Code alone; the remarks and entry value come from
                    ' receipt for every row, and a code matching nothing does not stop the loop.
                    Db.Execute(tx, "UPDATE op_receipt SET cancelled = 'Y', can_remark = @p0, user_remark = @p1, rpc_ent = @p2 WHERE rpc_code = @p3",
                               receipt.Rpc_CanRemark, receipt.Rpc_userRemark, receipt.Rpc_Ent, row.Rpc_Code)
                Next
                ' cancel_user is bound to the same Rpc_userRemark value that the receipts'
                ' user_remark gets.
                Db.Execute(tx, "UPDATE visit SET cancelled = 'Y', cancel_remark = @p0, cancel_user = @p1 WHERE vsc_slno = @p2 AND do_code = @p3",
                           receipt.Rpc_CanRemark, receipt.Rpc_userRemark, receipt.Vsc_SlNo, receipt.Do_Code)
                With applog
                    ' The fourteen values bind @p0 to @p13 in the listed order, so the column list
                    ' and argument list must stay aligned.
                    Db.Execute(tx, "INSERT INTO applog (apc_docno, apd_docdate, apc_before, apc_action, apc_after, pt_no, us_code, apc_reason, created_us_code, " &
                               "apc_mhcode, apc_machine, apc_osuser, apc_modulefrom, da_code) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13)",
                               .APC_DOCNO, .APD_DOCDATE, .APC_BEFORE, .APC_ACTION, .APC_AFTER, .PT_NO, .US_CODE, .APC_REASON, .CREATED_US_CODE,
                               .apc_mhcode, .APC_MACHINE, .APC_OSUSER, .APC_MODULEFROM, .DA_CODE)
                End With
                ' Failures surface as exceptions rather than False; True follows the commit.
                tx.Commit()
                Return True
            End Using
        End Function

        ' One row whose TokenStatus is "Y" when another patient's appointment holds the token.
        Public Function CheckTokenDuplicate(appDate As Date, doCode As String, sessionCode As String, token As Integer, ptNo As String, clinicCode As String) As DataTable
            ' EXISTS always returns exactly one row; pt_no <> @p4 leaves out the patient's own
            ' booking, so keeping one's own token is not a duplicate.
            Return Db.Query("SELECT CASE WHEN EXISTS (SELECT 1 FROM appointment WHERE app_date = @p0 AND do_code = @p1 AND session_code = @p2 AND token = @p3 " &
                            "AND pt_no <> @p4 AND mh_code = @p5) THEN 'Y' ELSE 'N' END AS ""TokenStatus""", appDate, doCode, sessionCode, token, ptNo, clinicCode)
        End Function
    End Class
End Namespace
