Imports System.Globalization
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

'The page's three jobs, driven over HTTP on the started site as a browser's requests would.
<Collection("site")>
Public Class PageTests

    <Fact>
    Public Sub OpenListsPendingLinesWithDecimalsAndSuggestedQuantity_AndSendsNoSessionToSignIn()
        Dim store As String = NewStore()
        AddIndent(store, 11, Date.Today, "TIT1")
        Exec("INSERT INTO ST_ISSUE (ST_CODE, IT_CODE, SID_DATE, SIN_QTY) VALUES (@p0, 'TIT1', CURDATE() - INTERVAL 3 DAY, 45)", store)
        ' Read from the same settings row the page uses for decimals. With 2 places, the line's
        ' quantity of 10 must show as 10.00.
        Dim places As Integer = CInt(Scalar("SELECT HON_DECIMAL FROM HO_SETTINGS ORDER BY HO_CODE LIMIT 1"))

        Dim anonymous As New Browser
        Dim response As HttpResponseMessage = anonymous.Open()
        ' Without a signed-in session the page answers 302 to the sign-in page. The Browser
        ' reports this without following it.
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.EndsWith("/SignIn.aspx", response.Headers.Location.ToString())

        Dim user As New Browser
        user.SignIn(store)
        Assert.Equal({11}, user.Rows())
        Assert.Matches("<td style=""text-align:right;"">\s*" & Regex.Escape((10D).ToString("F" & places, CultureInfo.InvariantCulture)) & "\s*</td>", user.Html)
        ' The only issue, 45 units three days ago, is the expected value on first opening.
        Assert.Equal("45", user.RowValue("constxt"))
        Assert.Equal("Test supplier one", user.RowValue("supltext"))
    End Sub

    <Fact>
    Public Sub SearchNarrowsByIndentNumberAndDates_AndWarnsOfFromAfterTo()
        Dim store As String = NewStore()
        AddIndent(store, 21, Date.Today.AddDays(-10), "TIT1")
        AddIndent(store, 22, Date.Today.AddDays(-2), "TIT1")
        Exec("INSERT INTO ST_ISSUE (ST_CODE, IT_CODE, SID_DATE, SIN_QTY) VALUES (@p0, 'TIT1', CURDATE() - INTERVAL 3 DAY, 45), (@p0, 'TIT1', CURDATE() - INTERVAL 25 DAY, 30)", store)
        Dim user As New Browser
        user.SignIn(store)
        Assert.Equal({21, 22}, user.Rows())

        ' Setting __EVENTTARGET to consmtnbtn raises the search with indent 22 and a 20-day
        ' window.
        user.Post(False, "__EVENTTARGET", "consmtnbtn", "txtIndentNo", "22", "consmtntxt", "20")
        Assert.Equal({22}, user.Rows())
        ' With 20 days, only the 45 issued three days ago falls inside the window; the 30 issued
        ' 25 days ago does not. The page shows 68 for it.
        Assert.Equal("68", user.RowValue("constxt"))

        Dim day As Func(Of Integer, String) = Function(n) Date.Today.AddDays(n).ToString("dd/MM/yyyy")
        ' Clearing the indent number lifts that filter. The dates from 11 to 10 days ago hold only
        ' indent 21.
        user.Post(False, "__EVENTTARGET", "consmtnbtn", "txtIndentNo", "", "ChkSearchDate", "on", "txtFdate", day(-11), "txtTodate", day(-10))
        Assert.Equal({21}, user.Rows())

        ' A from date later than the to date gives a warning, and the list stays as the previous
        ' search left it.
        user.Post(False, "__EVENTTARGET", "consmtnbtn", "ChkSearchDate", "on", "txtFdate", day(0), "txtTodate", day(-3))
        Assert.Contains("ShowError('Warning','To date should be later than from date');", user.Html)
        Assert.Equal({21}, user.Rows())
    End Sub

    <Fact>
    Public Sub AuthorizeRecordsTickedLinesWithAuthority_AndRefusesNoneTickedOrNoAuthority()
        Dim store As String = NewStore()
        Dim slno As Integer = AddIndent(store, 31, Date.Today, "TIT1", "TIT2")
        Exec("INSERT INTO ST_ISSUE (ST_CODE, IT_CODE, SID_DATE, SIN_QTY) VALUES (@p0, 'TIT2', CURDATE() - INTERVAL 3 DAY, 45), (@p0, 'TIT2', CURDATE() - INTERVAL 25 DAY, 30)", store)
        Dim user As New Browser
        user.SignIn(store)

        ' A partial postback naming UpdatePanel1|Button2 with no row ticked must warn and
        ' re-enable the save button.
        user.Post(True, "ScriptManager1", "UpdatePanel1|Button2", "Button2", "")
        Assert.Contains("ShowError('Warning','Select any row');", user.Html)
        Assert.Contains("$('#saveBTN').removeAttr('disabled');", user.Html)

        ' A ticked first row with no authority must warn and save nothing.
        user.Post(False, "Button2", "", "rptIndentAuthorize$ctl01$closechk", "on")
        Assert.Contains("ShowError('Warning','Authority cannot be blank ');", user.Html)
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM IN_AUTHORIZE WHERE INC_SLNO = @p0", slno))

        ' ctl01 is the first row, the TIT1 line. It is given an authority, supplier TSU2 and a
        ' 20-day window.
        user.Post(False, "Button2", "", "rptIndentAuthorize$ctl01$closechk", "on", "rptIndentAuthorize$ctl01$authoritytxt", "Dr Test",
                  "rptIndentAuthorize$ctl01$authorityhidden", "Dr Test", "rptIndentAuthorize$ctl01$supltext", "Test supplier two", "rptIndentAuthorize$ctl01$suplhidden", "TSU2", "consmtntxt", "20")
        Assert.Contains("ShowError('Info','Selected Indent(s) Authorised');", user.Html)
        ' Indent 31 stays listed because its TIT2 line is still pending.
        Assert.Equal({31}, user.Rows())
        Assert.Equal("TIT2", user.RowValue("itcodehidden"))
        ' With the window still at 20 days, TIT2's issues give the same 68 as in the search test.
        Assert.Equal("68", user.RowValue("constxt"))
        ' SUC_BEFORE is the line's own supplier, TSU1. SUC_AFTER is the supplier chosen on the
        ' page.
        Assert.Equal("TIT1|Dr Test|TSU2|Test supplier one|Test supplier two|TUS1",
            Scalar("SELECT CONCAT_WS('|', IT_CODE, DA_CODE, SU_CODE, SUC_BEFORE, SUC_AFTER, US_CODE) FROM IN_AUTHORIZE WHERE INC_SLNO = @p0", slno))
    End Sub
End Class
