Imports Npgsql
Imports System.Web.Configuration

Namespace Cylaza.Sysatro.CAS.Core
    ' Runs SQL on the hospital database (connection string "HIS" in Web.config); values go in as @p0, @p1, ...
    Public Class DbHelper

        Private Shared Function CreateCommand(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' Each call opens its own connection. The caller owns it and closes it through Using.
        ''' </summary>
        Private Shared Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(WebConfigurationManager.ConnectionStrings("HIS").ConnectionString)
            con.Open()
            Return con
        End Function

        Public Shared Function GetDataTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            ' The rows are copied into the DataTable before the Using block disposes the reader,
            ' the command and the connection. This keeps the table usable after the connection
            ' closes.
            Using con As NpgsqlConnection = OpenConnection(), cmd As NpgsqlCommand = CreateCommand(con, sql, values), reader As NpgsqlDataReader = cmd.ExecuteReader()
                dt.Load(reader)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' Returns the affected row count. SaveTimePathEntry and SaveRevertReason_InsideTheatre
        ''' read 0 as "nothing matched".
        ''' </summary>
        Public Shared Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using con As NpgsqlConnection = OpenConnection(), cmd As NpgsqlCommand = CreateCommand(con, sql, values)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
    End Class
End Namespace
