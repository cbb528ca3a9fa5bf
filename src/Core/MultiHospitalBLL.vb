Namespace Cylaza.Mediware.CAS.Core
    Public Class MultiHospitalBLL
        Public Function RetrieveAsDt(criteria As Criteria) As DataTable
            Dim values As New List(Of Object)
            ' Quoted aliases keep their exact casing in the DataTable's column names; the
            ' criteria's values fill @p0 onward.
            Return Db.Query("SELECT mh_code AS ""MH_Code"", name AS ""MultiHospitalName"", address1 AS ""MultiAddress1"", address2 AS ""MultiAddress2"", " &
                            "address3 AS ""MultiAddress3"", address4 AS ""MultiAddress4"", active AS ""Active"" " &
                            "FROM multi_hospital WHERE " & criteria.Where(values) & " ORDER BY mh_code", values.ToArray())
        End Function
    End Class
End Namespace
