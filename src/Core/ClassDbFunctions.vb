Imports System.Configuration
Imports System.Data
Imports Mono.Data.Sqlite

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>Database access that the domain classes share: the SQLite database that web.config names, with the values as parameters @p0, @p1, ...</summary>
    Public Class ClassDbFunctions

        Private Function OpenCommand(ByVal sql As String, ByVal values() As Object) As SqliteCommand
            Dim conn As New SqliteConnection(ConfigurationManager.ConnectionStrings("PatientSearch").ConnectionString)
            conn.Open()
            Dim cmd As New SqliteCommand(sql, conn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd
        End Function

        Public Function GetDataTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            ' Naming cmd.Connection in the Using closes the connection that OpenCommand opened.
            ' Without it, every query would leave its connection open.
            Using cmd As SqliteCommand = OpenCommand(sql, values), conn As SqliteConnection = cmd.Connection
                Using da As New SqliteDataAdapter(cmd)
                    ' Fill adds one DataRow per result row. A query with no matches gives an empty
                    ' table, never Nothing.
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        Public Function ExecuteNonQuery(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using cmd As SqliteCommand = OpenCommand(sql, values), conn As SqliteConnection = cmd.Connection
                ' The affected-row count is returned, and the Using blocks still close the command
                ' and connection after the Return.
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

    End Class

End Namespace
