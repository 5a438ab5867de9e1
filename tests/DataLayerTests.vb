Imports System.Data
Imports System.Linq
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports Xunit

'The rules of the data layer that the page's jobs rest on, against the MariaDB that start.sh runs.
<Collection("site")>
Public Class DataLayerTests

    ''' <summary>
    ''' Each test works in its own store from NewStore, so its rows never mix with other tests or
    ''' earlier runs.
    ''' </summary>
    Private ReadOnly bll As New IndentAuthorizeBLL

    ''' <summary>
    ''' Gives one entry per listed line, so an indent with two items appears twice.
    ''' </summary>
    Private Shared Function Lines(ByVal table As DataTable) As Integer()
        Return table.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("IN_NO"))).ToArray()
    End Function

    <Fact>
    Public Sub ConsumptionCountsTheStoresIssuesInsideTheWindowOnly()
        Dim store As String = NewStore()
        ' Issues of 50 (10 days ago) and 70 (40 days ago) go to this store, and 90 (today) goes to
        ' another store. A 30-day window counts only the 50, and a 60-day window counts 50 + 70 =
        ' 120. The other store's 90 never counts.
        Exec("INSERT INTO ST_ISSUE (ST_CODE, IT_CODE, SID_DATE, SIN_QTY) VALUES (@p0, 'TIT1', CURDATE() - INTERVAL 10 DAY, 50), (@p0, 'TIT1', CURDATE() - INTERVAL 40 DAY, 70), (@p1, 'TIT1', CURDATE(), 90)", store, NewStore())
        Dim month As DataTable = bll.consumptiondays(store, "30")
        Assert.Equal(1, month.Rows.Count)
        Assert.Equal("TIT1", month.Rows(0)("IT_CODE"))
        Assert.Equal(50D, CDec(month.Rows(0)("SIN_QTY")))
        Assert.Equal(120D, CDec(bll.consumptiondays(store, "60").Rows(0)("SIN_QTY")))
    End Sub

    <Fact>
    Public Sub AuthorizeloadListsTheStoresPendingLinesNarrowedByIndentNumberAndDates()
        Dim store As String = NewStore()
        AddIndent(store, 1, New Date(2026, 3, 1), "TIT1", "TIT2")
        AddIndent(store, 2, New Date(2026, 3, 5, 18, 30, 0), "TIT1")
        AddIndent(store, 3, New Date(2026, 3, 6), "TIT1")
        ' The same indent number in another store must never be listed.
        AddIndent(NewStore(), 1, New Date(2026, 3, 1), "TIT1")
        ' Indent 3 is marked authorized here, so it is never listed.
        Exec("UPDATE IN_DETAIL d JOIN IN_HEADER h ON h.INC_SLNO = d.INC_SLNO SET d.ITN_AUTHORIZED = 1 WHERE h.ST_CODE = @p0 AND h.IN_NO = 3", store)

        Dim all As DataTable = bll.Authorizeload(store, "", "", "")
        Assert.Equal({1, 1, 2}, Lines(all))
        Assert.Equal("Test item one", all.Rows(0)("ITC_DESC"))
        Assert.Equal("Test supplier one", all.Rows(0)("SUC_NAME"))
        Assert.Equal({2}, Lines(bll.Authorizeload(store, "2", "", "")))
        ' Indent 2, dated 05/03 at 18:30, is kept because the upper bound is the start of 06/03.
        Assert.Equal({1, 1, 2}, Lines(bll.Authorizeload(store, "", "01/03/2026", "05/03/2026")))
        ' The from date drops indent 1. Indent 3 on 06/03 stays out because it is authorized.
        Assert.Equal({2}, Lines(bll.Authorizeload(store, "", "02/03/2026", "06/03/2026")))
        ' A from date with no to date applies no date filter, so all three lines come back.
        Assert.Equal({1, 1, 2}, Lines(bll.Authorizeload(store, "", "02/03/2026", "")))
    End Sub

    Private Function Dto(ByVal line As DataRow, ByVal supplier As String) As IndentAuthorizeDto
        ' apddocdate is the indent date's text in the current culture, which saveindentauthorize
        ' parses back in the same culture.
        Return New IndentAuthorizeDto With {.incslno = line("INC_SLNO").ToString, .itnslno = line("ITN_SLNO").ToString, .inno = line("IN_NO").ToString,
            .itcode = line("IT_CODE").ToString, .itemname = line("ITC_DESC").ToString, .crtuscode = line("US_CODE").ToString,
            .apddocdate = line("IND_DATE").ToString, .dacode = "Dr Test", .sucode = supplier, .supbefore = "Test supplier one",
            .supafter = "Test supplier two", .uscode = "TUS1", .mhcode = "H01", .apcmachine = "127.0.0.1", .apcosuser = "tester"}
    End Function

    <Fact>
    Public Sub SaveMarksTheLinesAndRecordsTheAuthorization()
        Dim store As String = NewStore()
        Dim slno As Integer = AddIndent(store, 7, New Date(2026, 3, 1), "TIT1", "TIT2")
        Dim lines As DataTable = bll.Authorizeload(store, "", "", "")

        ' The first line's supplier becomes TSU2. The second line's supplier is empty, so it is
        ' stored as NULL and read back as '-'.
        Assert.True(bll.saveindentauthorize(New List(Of IndentAuthorizeDto) From {Dto(lines.Rows(0), "TSU2"), Dto(lines.Rows(1), "")}))

        Assert.Equal(0, bll.Authorizeload(store, "", "", "").Rows.Count)
        Assert.Equal("TUS1|Dr Test|TSU2;TUS1|Dr Test|-", Scalar("SELECT GROUP_CONCAT(CONCAT_WS('|', AU_US_CODE, AU_DA_CODE, IFNULL(AU_SU_CODE, '-')) ORDER BY ITN_SLNO SEPARATOR ';') FROM IN_DETAIL WHERE INC_SLNO = @p0 AND ITN_AUTHORIZED = 1", slno))
        ' CRT_US_CODE TUS2 is the indent header's user, carried through Authorizeload. US_CODE
        ' TUS1 is the authorizing user.
        Assert.Equal("7|TIT1|Test item one|TSU2|Test supplier one|Test supplier two|2026-03-01|TUS2|TUS1|H01|127.0.0.1|tester",
            Scalar("SELECT CONCAT_WS('|', IN_NO, IT_CODE, ITC_DESC, SU_CODE, SUC_BEFORE, SUC_AFTER, DATE(APD_DOCDATE), CRT_US_CODE, US_CODE, MH_CODE, APC_MACHINE, APC_OSUSER) FROM IN_AUTHORIZE WHERE INC_SLNO = @p0 ORDER BY ITN_SLNO LIMIT 1", slno))
        ' Each authorized line gets its own record.
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM IN_AUTHORIZE WHERE INC_SLNO = @p0", slno))
    End Sub

    <Fact>
    Public Sub SaveThatFailsPartWayLeavesNothingBehind()
        Dim store As String = NewStore()
        Dim slno As Integer = AddIndent(store, 8, New Date(2026, 3, 1), "TIT1")
        Dim line As DataRow = bll.Authorizeload(store, "", "", "").Rows(0)
        Dim missing As IndentAuthorizeDto = Dto(line, "")
        ' ITN_SLNO 0 matches no line, so the second update changes nothing and throws after the
        ' first line has already been marked.
        missing.itnslno = "0"

        Assert.False(bll.saveindentauthorize(New List(Of IndentAuthorizeDto) From {Dto(line, "TSU2"), missing}))

        ' The first line is pending again, which shows the rollback undid its update.
        Assert.Equal(1, bll.Authorizeload(store, "", "", "").Rows.Count)
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM IN_AUTHORIZE WHERE INC_SLNO = @p0", slno))
    End Sub
End Class
