Imports System.Configuration
Imports System.Data
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>Reaches the database named by the connection string "ERAssessment"; values go in as @p0, @p1, ...</summary>
    Friend Module DataAccess

        ''' <summary>
        ''' Each call opens a new connection. The caller owns it and must dispose it. GetDataTable
        ''' and GetScalar do this themselves.
        ''' </summary>
        Function OpenConnection() As NpgsqlConnection
            Dim Connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("ERAssessment").ConnectionString)
            Connection.Open()
            Return Connection
        End Function

        Function NewCommand(ByVal Connection As NpgsqlConnection, ByVal Sql As String, ByVal Values() As Object) As NpgsqlCommand
            Dim Command As New NpgsqlCommand(Sql, Connection)
            For i As Integer = 0 To Values.Length - 1
                Command.Parameters.AddWithValue("p" & i, If(Values(i), DBNull.Value))
            Next
            Return Command
        End Function

        ''' <summary>
        ''' The connection closes at End Using, so the returned table is detached and stays readable
        ''' afterwards.
        ''' </summary>
        Function GetDataTable(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
            Dim Table As New DataTable
            Using Connection = OpenConnection(), Adapter As New NpgsqlDataAdapter(NewCommand(Connection, Sql, Values))
                Adapter.Fill(Table)
            End Using
            Return Table
        End Function

        ''' <summary>
        ''' Returns the first column of the first row. It gives Nothing when no row comes back and
        ''' DBNull when that value is NULL.
        ''' </summary>
        Function GetScalar(ByVal Sql As String, ByVal ParamArray Values() As Object) As Object
            Using Connection = OpenConnection(), Command = NewCommand(Connection, Sql, Values)
                Return Command.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' Runs on the caller's connection, so several calls inside one Using block share the
        ''' transaction begun on it.
        ''' </summary>
        Sub Execute(ByVal Connection As NpgsqlConnection, ByVal Sql As String, ByVal ParamArray Values() As Object)
            Using Command = NewCommand(Connection, Sql, Values)
                Command.ExecuteNonQuery()
            End Using
        End Sub

    End Module

End Namespace
