Namespace Cylaza.Mediware.CAS.Core
    Public Class SpecialityBLL
        Public Function RetrieveAsDt(criteria As Criteria) As DataTable
            Dim values As New List(Of Object)
            ' The criteria is the whole filter; an empty one returns every speciality, sorted by
            ' name.
            Return Db.Query("SELECT spcode AS ""SpCode"", spname AS ""SpName"" FROM speciality WHERE " & criteria.Where(values) & " ORDER BY spname", values.ToArray())
        End Function
    End Class
End Namespace
