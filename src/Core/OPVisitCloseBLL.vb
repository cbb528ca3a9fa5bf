Namespace Cylaza.Mediware.CAS.Core
    Public Class OPVisitCloseBLL
        ' The visit's OP bills that are not yet collected, in one row, or no row when there are none.
        Public Function GetOPBills(visitUniqueSlno As String, doCode As String, billType As String) As DataTable
            Return Db.Query("SELECT string_agg(bill_no, ',' ORDER BY bill_no) AS ""'OPBILLS'"" FROM op_bill " &
                            "WHERE vsc_slnouniq = @p0 AND do_code = @p1 AND collected = 'N' HAVING COUNT(*) > 0", visitUniqueSlno, doCode)
        End Function
    End Class
End Namespace
