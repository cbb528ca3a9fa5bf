Namespace Cylaza.Mediware.CAS.Core
    Public Class DoctorBLL
        ' All departments, or the one whose code is given.
        Public Function GetAllDepartment(departmentCode As String) As DataTable
            ' An empty departmentCode makes @p0 = '' true for every row, so all departments
            ' return; a Nothing code compares as NULL and matches none.
            Return Db.Query("SELECT dp_code AS ""DP_CODE"", dpc_desc AS ""DPC_DESC"" FROM department WHERE @p0 = '' OR dp_code = @p0 ORDER BY dpc_desc", departmentCode)
        End Function

        ' The doctors of the clinic that match the criteria.
        Public Function RetrieveAsDt(criteria As Criteria, clinicCode As String) As DataTable
            Dim values As New List(Of Object)
            ' Where numbers the criteria's values from @p0, so clinicCode must be appended after
            ' it; e.g. two conditions take @p0 and @p1, and the clinic becomes @p2 via
            ' values.Count - 1.
            Dim where As String = criteria.Where(values)
            values.Add(clinicCode)
            Return Db.Query("SELECT do_code AS ""DoCode"", doc_name AS ""DocName"" FROM doctor WHERE " & where &
                            " AND do_code IN (SELECT do_code FROM doctor_clinic WHERE mh_code = @p" & (values.Count - 1) & ") ORDER BY doc_name", values.ToArray())
        End Function
    End Class
End Namespace
