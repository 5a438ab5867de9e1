Imports System.Data
Imports System.Globalization
Imports Cylaza.Sysatro.CAS.Domain
Imports MySqlConnector

Namespace Cylaza.Sysatro.CAS.Core

    Public Class IndentAuthorizeBLL

        'Per item (IT_CODE), the quantity issued from the store over the last days days (SIN_QTY); days that hold no number count as 0.
        Public Function consumptiondays(ByVal storeCode As String, ByVal days As String) As DataTable
            ' Val reads the leading number of the text: "30" gives 30, and "" or letters give 0,
            ' which starts the window today. With 30, an issue dated 10 days ago counts and one
            ' dated 40 days ago does not. Items with no issue inside the window give no row.
            Return CasDatabase.GetTable("SELECT IT_CODE, SUM(SIN_QTY) AS SIN_QTY FROM ST_ISSUE WHERE ST_CODE = @p0 AND SID_DATE >= CURDATE() - INTERVAL @p1 DAY GROUP BY IT_CODE", storeCode, Convert.ToInt32(Val(days)))
        End Function

        'The store's indent lines not yet authorized, narrowed to one indent number and to indent dates
        'from..to (dd/MM/yyyy, both days included) where those are given.
        Public Function Authorizeload(ByVal storeCode As String, ByVal indentNo As String, ByVal fromDate As String, ByVal toDate As String) As DataTable
            ' The inner join drops headers that have no lines. The left joins keep a line whose
            ' ward, item, stock row or supplier is missing, and leave those columns null.
            Dim sql As String = "SELECT h.INC_SLNO, d.ITN_SLNO, h.US_CODE, h.IN_NO, h.IND_DATE, h.OU_CODE, o.OUC_DESC, d.IT_CODE, i.ITC_DESC, d.INN_QTY, s.ITN_QOH, d.SU_CODE, su.SUC_NAME" &
                " FROM IN_HEADER h JOIN IN_DETAIL d ON d.INC_SLNO = h.INC_SLNO" &
                " LEFT JOIN OU_MASTER o ON o.OU_CODE = h.OU_CODE LEFT JOIN IT_MASTER i ON i.IT_CODE = d.IT_CODE" &
                " LEFT JOIN ST_STOCK s ON s.ST_CODE = h.ST_CODE AND s.IT_CODE = d.IT_CODE LEFT JOIN SU_MASTER su ON su.SU_CODE = d.SU_CODE" &
                " WHERE h.ST_CODE = @p0 AND d.ITN_AUTHORIZED = 0"
            ' Both dates keep their default unless parsed. Their values matter only when the date
            ' clause below is added.
            Dim fromDay, toDay As Date
            ' Convert.ToString turns Nothing into "", so a missing indent number adds no filter.
            Dim indent As String = Convert.ToString(indentNo).Trim
            If indent.Length > 0 Then sql &= " AND h.IN_NO = @p1"
            ' The date filter is added only when both texts are valid dd/MM/yyyy. A from date
            ' given alone therefore filters nothing.
            If ParseDay(fromDate, fromDay) And ParseDay(toDate, toDay) Then
                ' The upper bound is exclusive and falls on the day after the to date. With a to
                ' date of 05/03/2026 the bound is 06/03/2026 00:00, so an indent dated 05/03 at
                ' 18:30 is kept.
                sql &= " AND h.IND_DATE >= @p2 AND h.IND_DATE < @p3"
            End If
            ' All four values are always passed, so @p1 to @p3 keep their positions whichever
            ' clauses were added.
            Return CasDatabase.GetTable(sql & " ORDER BY h.IN_NO, d.ITN_SLNO", storeCode, indent, fromDay, toDay.AddDays(1))
        End Function

        'In one transaction marks each line authorized and records the authorization; on any failure nothing is saved.
        Public Function saveindentauthorize(ByVal list As List(Of IndentAuthorizeDto)) As Boolean
            ' One connection and one transaction cover the whole list. An empty list commits
            ' nothing and returns True.
            Using connection As MySqlConnection = CasDatabase.Open()
                Using transaction As MySqlTransaction = connection.BeginTransaction()
                    Try
                        For Each dto As IndentAuthorizeDto In list
                            ' An empty or missing supplier code is stored as NULL, both on the
                            ' line and in the authorization record.
                            Dim supplier As Object = If(String.IsNullOrEmpty(dto.sucode), Nothing, dto.sucode)
                            ' The ITN_AUTHORIZED = 0 condition makes a line that is already
                            ' authorized, or that does not exist, update no row.
                            Dim marked As Integer = CasDatabase.CreateCommand(connection, transaction,
                                "UPDATE IN_DETAIL SET ITN_AUTHORIZED = 1, AU_US_CODE = @p0, AU_DA_CODE = @p1, AU_SU_CODE = @p2 WHERE ITN_SLNO = @p3 AND INC_SLNO = @p4 AND ITN_AUTHORIZED = 0",
                                dto.uscode, dto.dacode, supplier, dto.itnslno, dto.incslno).ExecuteNonQuery()
                            ' The throw leads to the rollback, which also undoes the lines already
                            ' marked earlier in the list. If the same line appears twice, its
                            ' second update finds nothing and the whole save fails.
                            If marked <> 1 Then Throw New InvalidOperationException("Indent line " & dto.itnslno & " is not pending")
                            ' APD_DATE takes the database server's time. The document date is read
                            ' from text in the current culture, so text that will not parse throws
                            ' and rolls back everything.
                            CasDatabase.CreateCommand(connection, transaction,
                                "INSERT INTO IN_AUTHORIZE (INC_SLNO, ITN_SLNO, IN_NO, IT_CODE, ITC_DESC, DA_CODE, SU_CODE, SUC_BEFORE, SUC_AFTER, APD_DOCDATE, APD_DATE, CRT_US_CODE, US_CODE, MH_CODE, APC_MACHINE, APC_OSUSER)" &
                                " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, NOW(), @p10, @p11, @p12, @p13, @p14)",
                                dto.incslno, dto.itnslno, dto.inno, dto.itcode, dto.itemname, dto.dacode, supplier, dto.supbefore, dto.supafter,
                                Date.Parse(dto.apddocdate, CultureInfo.CurrentCulture), dto.crtuscode, dto.uscode, dto.mhcode, dto.apcmachine, dto.apcosuser).ExecuteNonQuery()
                        Next
                        transaction.Commit()
                        Return True
                    Catch ex As Exception
                        ' Every failure, including a failed parse or SQL error, reaches the caller
                        ' only as False. The exception is neither logged nor rethrown.
                        transaction.Rollback()
                        Return False
                    End Try
                End Using
            End Using
        End Function

        Private Shared Function ParseDay(ByVal text As String, ByRef day As Date) As Boolean
            ' Nothing reads as "". "31/12/2026" parses, but "12/31/2026" fails because 31 cannot
            ' be a month.
            Return Date.TryParseExact(Convert.ToString(text).Trim, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, day)
        End Function
    End Class
End Namespace
