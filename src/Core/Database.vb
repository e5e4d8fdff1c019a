Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Runs the business classes' SQL against the PostgreSQL database that the "StoreIssue"
    ''' connection string in web.config names. Values go in as parameters @p0, @p1, ... in order.
    ''' </summary>
    Friend Module Database

        Public Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("StoreIssue").ConnectionString)
                Using command As New NpgsqlCommand(sql, connection)
                    For i As Integer = 0 To values.Length - 1
                        command.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
                    Next
                    Using adapter As New NpgsqlDataAdapter(command)
                        adapter.Fill(table)
                    End Using
                End Using
            End Using
            Return table
        End Function

        Public Function GetValue(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Dim table As DataTable = GetTable(sql, values)
            If table.Rows.Count = 0 Then
                Return Nothing
            End If
            Return table.Rows(0).Item(0)
        End Function

    End Module

End Namespace
