Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core
    ' The data layer's way to PostgreSQL: each value goes in as a parameter, named @p0, @p1, ... in order.
    Friend Class Db
        ''' <summary>
        ''' A new open connection on each call, from the "Hospital" connection string; the caller
        ''' owns it and must dispose it.
        ''' </summary>
        Friend Shared Function Connect() As NpgsqlConnection
            Dim cn As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Hospital").ConnectionString)
            cn.Open()
            Return cn
        End Function

        Friend Shared Function Command(cn As NpgsqlConnection, sql As String, args() As Object, Optional tx As NpgsqlTransaction = Nothing) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, cn, tx)
            For i As Integer = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(args(i), DBNull.Value))
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' Each call opens, fills and closes its own connection; no rows gives an empty table with
        ''' the result's columns.
        ''' </summary>
        Friend Shared Function Query(sql As String, ParamArray args() As Object) As DataTable
            Dim dt As New DataTable
            Using cn As NpgsqlConnection = Connect(), adapter As New NpgsqlDataAdapter(Command(cn, sql, args))
                adapter.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' No row and SQL NULL both come back as Nothing, so callers need not test for DBNull.
        ''' </summary>
        Friend Shared Function Scalar(sql As String, ParamArray args() As Object) As Object
            Using cn As NpgsqlConnection = Connect(), cmd As NpgsqlCommand = Command(cn, sql, args)
                Dim value As Object = cmd.ExecuteScalar()
                Return If(IsDBNull(value), Nothing, value)
            End Using
        End Function

        ''' <summary>
        ''' Runs on the transaction's connection; callers test the affected row count against 0.
        ''' </summary>
        Friend Shared Function Execute(tx As NpgsqlTransaction, sql As String, ParamArray args() As Object) As Integer
            Using cmd As NpgsqlCommand = Command(tx.Connection, sql, args, tx)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
    End Class
End Namespace
