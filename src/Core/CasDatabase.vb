Imports System.Configuration
Imports System.Data
Imports MySqlConnector

Namespace Cylaza.Sysatro.CAS.Core

    'Opens the store's MariaDB database named by the "CAS" connection string of web.config.
    Friend NotInheritable Class CasDatabase

        Public Shared Function Open() As MySqlConnection
            ' The caller owns the returned open connection and must dispose it. A missing "CAS"
            ' entry fails here, before any SQL is sent.
            Dim connection As New MySqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            connection.Open()
            Return connection
        End Function

        'Runs a query whose values come as @p0, @p1 ... in that order.
        Public Shared Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            ' The Using closes the connection only after Fill has loaded every row, so the
            ' returned DataTable needs no open connection.
            Using connection As MySqlConnection = Open()
                Dim command As MySqlCommand = CreateCommand(connection, Nothing, sql, values)
                Dim table As New DataTable
                Using adapter As New MySqlDataAdapter(command)
                    adapter.Fill(table)
                End Using
                Return table
            End Using
        End Function

        ''' <summary>
        ''' The command joins the given transaction when one is passed; GetTable passes Nothing.
        ''' </summary>
        Public Shared Function CreateCommand(ByVal connection As MySqlConnection, ByVal transaction As MySqlTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As MySqlCommand
            Dim command As New MySqlCommand(sql, connection, transaction)
            For i As Integer = 0 To values.Length - 1
                ' Names follow array positions, so the third value binds to @p2. A Nothing value
                ' is sent as SQL NULL. Every value is added, including values whose name the SQL
                ' never uses.
                command.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            Return command
        End Function
    End Class
End Namespace
