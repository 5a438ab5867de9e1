Imports System.Configuration
Imports System.Diagnostics
Imports System.IO
Imports MySqlConnector
Imports Xunit

'Starts the site with the project's own start.sh on port 8089 for the tests, and stops it after them.
Public Class SiteFixture
    Implements IDisposable

    ''' <summary>
    ''' Must agree with the PORT value given to start.sh below.
    ''' </summary>
    Public Const BaseUrl As String = "http://127.0.0.1:8089"
    Private ReadOnly site As Process

    Public Sub New()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up from the test output folder to the first folder holding start.sh. Reaching the
        ' filesystem root without finding one ends in an exception.
        While Not File.Exists(Path.Combine(root, "start.sh"))
            root = Path.GetDirectoryName(root.TrimEnd(Path.DirectorySeparatorChar))
        End While
        ' Standard output is redirected so the constructor can wait for the ready line.
        Dim info As New ProcessStartInfo("bash", "start.sh") With {.WorkingDirectory = root, .UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables("PORT") = "8089"
        site = Process.Start(info)
        Dim line As String = site.StandardOutput.ReadLine()
        ' Blocks until start.sh prints a line starting with "Page:", which marks the site as up.
        ' Earlier lines are skipped.
        While line IsNot Nothing AndAlso Not line.StartsWith("Page:")
            line = site.StandardOutput.ReadLine()
        End While
        ' A Nothing line means the script's output ended before it printed the ready line.
        If line Is Nothing Then Throw New InvalidOperationException("start.sh ended before the site was up")
        ' Deletes rows of earlier runs' TST stores only. Authorization records go first because
        ' they are found by joining to the headers deleted next.
        TestData.Exec("DELETE a FROM IN_AUTHORIZE a JOIN IN_HEADER h ON h.INC_SLNO = a.INC_SLNO WHERE h.ST_CODE LIKE 'TST%'")
        TestData.Exec("DELETE d, h FROM IN_HEADER h JOIN IN_DETAIL d ON d.INC_SLNO = h.INC_SLNO WHERE h.ST_CODE LIKE 'TST%'")
        TestData.Exec("DELETE FROM ST_ISSUE WHERE ST_CODE LIKE 'TST%'")
        ' INSERT IGNORE leaves existing master rows alone, so a rerun does not fail on duplicate
        ' keys.
        TestData.Exec("INSERT IGNORE INTO IT_MASTER VALUES ('TIT1', 'Test item one'), ('TIT2', 'Test item two')")
        TestData.Exec("INSERT IGNORE INTO SU_MASTER VALUES ('TSU1', 'Test supplier one'), ('TSU2', 'Test supplier two')")
        TestData.Exec("INSERT IGNORE INTO OU_MASTER VALUES ('TOU1', 'Test ward')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Sends SIGTERM to the script's process, then waits up to 60 seconds for it to end.
        Process.Start("kill", "-TERM " & site.Id).WaitForExit()
        site.WaitForExit(60000)
    End Sub
End Class

''' <summary>
''' xUnit creates one SiteFixture for every class in the "site" collection, so the site starts once,
''' and runs those classes one after another.
''' </summary>
<CollectionDefinition("site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of SiteFixture)
End Class

'Rows of the tests' own stores (TST...), written straight to the database.
Public Module TestData

    Public Function NewStore() As String
        ' "TST" plus six hex digits, which matches the fixture's LIKE 'TST%' cleanup.
        Return "TST" & Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        ' Uses the tests' own "CAS" connection string.
        Using connection As New MySqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            connection.Open()
            Dim command As New MySqlCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                ' Unlike CasDatabase.CreateCommand, this does not turn Nothing into DBNull.
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return command.ExecuteScalar()
        End Using
    End Function

    Public Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        ' The scalar result is discarded.
        Scalar(sql, values)
    End Sub

    'An indent of the store with one line of 10 per item (supplier TSU1); returns its INC_SLNO.
    Public Function AddIndent(ByVal store As String, ByVal inNo As Integer, ByVal indentDate As Date, ByVal ParamArray items() As String) As Integer
        ' The INSERT returns no rows, so the scalar is the SELECT's LAST_INSERT_ID, the new
        ' header's INC_SLNO.
        Dim slno As Integer = CInt(Scalar("INSERT INTO IN_HEADER (IN_NO, IND_DATE, ST_CODE, OU_CODE, US_CODE) VALUES (@p0, @p1, @p2, 'TOU1', 'TUS2'); SELECT LAST_INSERT_ID()", inNo, indentDate, store))
        For Each item As String In items
            ' Every line gets quantity 10 and supplier TSU1, which the tests expect back as 10 and
            ' "Test supplier one".
            Exec("INSERT INTO IN_DETAIL (INC_SLNO, IT_CODE, INN_QTY, SU_CODE) VALUES (@p0, @p1, 10, 'TSU1')", slno, item)
        Next
        Return slno
    End Function
End Module
