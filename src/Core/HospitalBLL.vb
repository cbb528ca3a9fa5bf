Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core
    Public Class HospitalBLL
        Public Function Retrieve(criteria As Criteria) As List(Of HospitalDto)
            Dim values As New List(Of Object)
            ' An empty Criteria gives "TRUE", so every hospital returns, in hospital_code order.
            Dim dt As DataTable = Db.Query("SELECT * FROM hospital WHERE " & criteria.Where(values) & " ORDER BY hospital_code", values.ToArray())
            ' The list keeps the query's order, so element 0 is the row with the lowest
            ' hospital_code.
            Return dt.Rows.Cast(Of DataRow)().Select(Function(row) New HospitalDto With {
                .HospitalCode = row("hospital_code"), .HospitalName = row("hospital_name"),
                .HospitalAddress1 = row("address1"), .HospitalAddress2 = row("address2"),
                .HospitalAddress3 = row("address3"), .HospitalAddress4 = row("address4"),
                .CentralHospital = row("central_hospital")}).ToList()
        End Function
    End Class
End Namespace
