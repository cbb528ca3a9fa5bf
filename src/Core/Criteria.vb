Imports System.Text

Namespace Cylaza.Mediware.CAS.Core
    ' Conditions for a WHERE clause: a column, an operator and a value, followed by its conjunction.
    Public Class Criteria
        Private ReadOnly conditions As New List(Of Tuple(Of String, String, Object, String))

        Public Sub Add(field As String, [operator] As String, value As Object, conjunction As String)
            conditions.Add(Tuple.Create(field, [operator], value, conjunction))
        End Sub

        Public Sub Clear()
            conditions.Clear()
        End Sub

        ' The clause for Db, its values appended to values as the next parameters.
        Friend Function Where(values As List(Of Object)) As String
            If conditions.Count = 0 Then Return "TRUE"
            Dim sql As New StringBuilder("(")
            For Each condition In conditions
                values.Add(condition.Item3)
                sql.Append(condition.Item1 & " " & condition.Item2 & " @p" & (values.Count - 1) & " " & condition.Item4 & " ")
            Next
            Return sql.Append(")").ToString()
        End Function
    End Class
End Namespace
