Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Data

Partial Class PharmacyStore_IndentAuthorize
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds the parsed search bounds that validateSearch fills from the date text boxes. They
    ''' start at the default Date value and are compared only inside validateSearch.
    ''' </summary>
    Dim fdate As Date = New Date
    Dim tdate As Date = New Date

    'This event is used to bind Indent details to gridview
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' CheckSession runs on every request. Setup and binding run only on the first load; after
        ' that the repeater and ViewState carry the data across postbacks.
        Try
            Dim objGenFunction As New GenFunction
            objGenFunction.CheckSession()


            If Not IsPostBack Then
                objGenFunction.CheckSession()
                Dim ObjIndentAuthoriseBLL As New IndentAuthorizeBLL
                ' Must be stored before rptbind, because rptIndentAuthorize_ItemDataBound reads
                ' this table for every row. If it is Nothing, that handler's loop throws, and the
                ' exception is only logged. The BLL gets the store counter from Session and the
                ' raw days text.
                ViewState("consumptiondays") = ObjIndentAuthoriseBLL.consumptiondays(Session("StoreCounter"), consmtntxt.Value)
                GetDecimalInformationToHiddenFields()
                rptbind()
            End If

        Catch ex As Exception
            Dim objGenFunction As New GenFunction
            objGenFunction.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " " & "Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub
    ''' <summary>
    ''' Reads row 0 of the inventory settings and copies HON_DECIMAL into hidTotalDecimal, using 2
    ''' when the value is blank. Returns True on success. Returns False when an exception is logged,
    ''' for example when the table has no rows; hidTotalDecimal is left unchanged in that case.
    ''' </summary>
    Private Function GetDecimalInformationToHiddenFields() As Boolean

        Try
            'Get Inventory settingss information the for decimal points
            Dim objPharmacyStoreBLL As New PharmacyStoreBLL
            Dim dtDecimal As DataTable = objPharmacyStoreBLL.GetInventorySettingsForHospital

            'Set the Maximum Decimal Places for all Pharmacy Transactions
            If dtDecimal.Rows(0).Item("HON_DECIMAL").ToString.Trim.Length > 0 Then
                ' The hidden field keeps the decimal-places setting on the page so it posts back
                ' with the form.
                hidTotalDecimal.Value = dtDecimal.Rows(0).Item("HON_DECIMAL")
            Else
                hidTotalDecimal.Value = 2
            End If

            Return True

        Catch ex As Exception
            'Log Exception Message
            Dim objGenFunction As New GenFunction
            objGenFunction.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " " & "Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    'AMEND START
    Protected Sub rptIndentAuthorize_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptIndentAuthorize.ItemDataBound
        Try
            ' Header, footer and separator items lack the row controls, so only data rows are
            ' processed.
            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then

                Dim consumptionItem As HtmlInputHidden = e.Item.FindControl("conshidden")
                Dim consumptiontext As HtmlInputText = e.Item.FindControl("constxt")
                Dim consumptiontbl As DataTable = ViewState("consumptiondays")
                ' Scans every consumption row for each repeater item, matching IT_CODE to the
                ' row's item code. If several rows match, the last match decides the value shown.
                For i As Integer = 0 To consumptiontbl.Rows.Count - 1
                    Dim days As String
                    If consumptiontbl.Rows(i)("IT_CODE") = consumptionItem.Value Then
                        ' A blank, non-numeric or zero day count falls back to 1, which avoids
                        ' dividing by zero.
                        If Val(consmtntxt.Value) = 0 Then
                            days = 1
                        Else
                            days = Val(consmtntxt.Value)
                        End If
                        ' VB "/" divides as floating point, so the result is quantity per day
                        ' scaled to 30 days and rounded up. Example: SIN_QTY 45 over 60 days gives
                        ' 0.75 × 30 = 22.5, shown as 23. With days 1 it gives 1350.
                        consumptiontext.Value = Math.Ceiling((Convert.ToInt32(consumptiontbl.Rows(i)("SIN_QTY")) / Convert.ToInt32(days)) * 30)
                    End If

                Next
            End If
        Catch ex As Exception
            Dim objGenFunction As New GenFunction
            objGenFunction.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " " & "Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub
    'AMEND END
    Public Sub rptbind()
        ' Binds only when validateSearch passes. Otherwise the repeater keeps the items it already
        ' holds from ViewState.
        Dim indentLines As DataTable
        Dim objindentauthorize As New IndentAuthorizeBLL
        Dim storecode As String = Session("StoreCounter")


        If validateSearch() = True Then
            ' The date text values are passed as typed, whether or not ChkSearchDate is checked.
            indentLines = objindentauthorize.Authorizeload(storecode, txtIndentNo.Value, txtFdate.Value, txtTodate.Value)
            rptIndentAuthorize.DataSource = indentLines
            rptIndentAuthorize.DataBind()
        End If

        If rptIndentAuthorize.Items.Count > 0 Then
            ' When rows exist, focus goes to the first row's authority box.
            CType(rptIndentAuthorize.Items(0).FindControl("authoritytxt"), HtmlInputText).Focus()
        End If
    End Sub

    'This functions checks the Search textboxes and return Valid value
    Private Function validateSearch() As Boolean
        ' Dates are checked only when ChkSearchDate is ticked; otherwise the search is always
        ' valid. A from date after the to date shows a client warning and returns False, which
        ' stops rptbind from rebinding.
        Dim objGenFunction As New GenFunction
        If ChkSearchDate.Checked = True Then
            objGenFunction.ConvertToDate(txtFdate.Value, fdate)
            objGenFunction.ConvertToDate(txtTodate.Value, tdate)
            If fdate > tdate Then
                objGenFunction.RunScript(Me, "ShowError('Warning','To date should be later than from date');")
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Gathers one IndentAuthorizeDto per ticked row and saves them all in one call. Every exit
    ''' path runs client script that re-enables #saveBTN.
    ''' </summary>
    Protected Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim objGenFunction As New GenFunction
            Dim objAuthorize As New IndentAuthorizeBLL
            Dim list = New List(Of IndentAuthorizeDto)()
            Dim rpt As Repeater = rptIndentAuthorize
            'code added item supplier combo
            Dim supl As New IndentPreparationBLL
            ' The supplier list is loaded once before the loop. It is used to turn supplier codes
            ' into names for each row.
            Dim tblsupl As DataTable = supl.GetSupplier("", "", "", "")
            'code added item supplier combo end
            For q As Integer = 0 To rptIndentAuthorize.Items.Count - 1
                Dim dto As New IndentAuthorizeDto
                Dim chkbox As HtmlInputCheckBox = CType(rpt.Items(q).FindControl("closechk"), HtmlInputCheckBox)
                If chkbox.Checked = True Then
                    ' Both the hidden authority code and the visible text must be non-empty. A
                    ' cleared text box therefore counts as blank even if a code remains. The first
                    ' failing row stops the whole save, before anything is sent to the BLL.
                    If (CType(rpt.Items(q).FindControl("authorityhidden"), HtmlInputHidden).Value.Trim.Length <= 0 Or CType(rpt.Items(q).FindControl("authoritytxt"), HtmlInputText).Value.Trim.Length <= 0) Then
                        objGenFunction.RunScript(Me, "ShowError('Warning','Authority cannot be blank ');", True)
                        objGenFunction.RunScript(Me, "$('#saveBTN').removeAttr('disabled');", True)
                        CType(rpt.Items(q).FindControl("authoritytxt"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    dto.apddocdate = CType(rpt.Items(q).FindControl("apddocdatehidden"), HtmlInputHidden).Value
                    ' The same rule applies to the supplier. If either its hidden code or its text
                    ' is empty, sucode is sent as an empty string.
                    If CType(rpt.Items(q).FindControl("suplhidden"), HtmlInputHidden).Value <> "" And CType(rpt.Items(q).FindControl("supltext"), HtmlInputText).Value <> "" Then
                        dto.sucode = CType(rpt.Items(q).FindControl("suplhidden"), HtmlInputHidden).Value
                    Else
                        dto.sucode = ""
                    End If

                    dto.dacode = CType(rpt.Items(q).FindControl("authorityhidden"), HtmlInputHidden).Value
                    dto.incslno = CType(rpt.Items(q).FindControl("incslno"), HtmlInputHidden).Value
                    dto.itnslno = CType(rpt.Items(q).FindControl("itnslno"), HtmlInputHidden).Value
                    dto.itcode = CType(rpt.Items(q).FindControl("itcodehidden"), HtmlInputHidden).Value
                    dto.inno = CType(rpt.Items(q).FindControl("innohidden"), HtmlInputHidden).Value
                    dto.crtuscode = CType(rpt.Items(q).FindControl("uscode"), HtmlInputHidden).Value
                    dto.itemname = CType(rpt.Items(q).FindControl("itcodetxt"), HtmlInputText).Value

                    'code added item supplier combo
                    For i As Integer = 0 To tblsupl.Rows.Count - 1
                        If tblsupl.Rows(i)("SU_CODE") = CType(rpt.Items(q).FindControl("suplbeforehidden"), HtmlInputHidden).Value Then
                            dto.supbefore = tblsupl.Rows(i)("SUC_NAME")
                        End If
                        If tblsupl.Rows(i)("SU_CODE") = CType(rpt.Items(q).FindControl("suplhidden"), HtmlInputHidden).Value Then
                            dto.supafter = tblsupl.Rows(i)("SUC_NAME")
                        End If
                    Next
                    'code added item supplier combo end

                    dto.uscode = Session("UserCode")
                    ' The user code and hospital code come from Session.
                    dto.mhcode = Session("HoCode")
                    dto.apcmachine = objGenFunction.GetClientIPAddress
                    ' Environment.UserName is the account the server process runs under, not the
                    ' browser user.
                    dto.apcosuser = System.Environment.UserName
                    list.Add(dto)
                End If
            Next
            rpt = Nothing
            ' No ticked rows means nothing is sent for saving.
            If list.Count <= 0 Then
                ' The id targets the first row's checkbox as rendered by the repeater.
                objGenFunction.RunScript(Me, "ShowError('Warning','Select any row');$('#rptIndentAuthorize_closechk_0').focus();", False)
                objGenFunction.RunScript(Me, "$('#saveBTN').removeAttr('disabled');", True)
                Exit Sub
            End If

            Dim returnval As Boolean = objAuthorize.saveindentauthorize(list)
            If returnval = True Then
                objGenFunction.RunScript(Me, "ShowError('Info','Selected Indent(s) Authorised');", False)
                ' The consumption table is refreshed before rebinding, so the new rows show
                ' current figures.
                ViewState("consumptiondays") = objAuthorize.consumptiondays(Session("StoreCounter"), consmtntxt.Value)
                rptbind()
                objGenFunction.RunScript(Me, "$('#saveBTN').removeAttr('disabled');", True)
            Else
                objGenFunction.RunScript(Me, "ShowError('Error','Selected Indent(s) Cannot be Authorised');", False)
                objGenFunction.RunScript(Me, "$('#saveBTN').removeAttr('disabled');", True)
            End If

        Catch ex As Exception
            ' Any exception reports the same failure message as an unsuccessful save, after
            ' logging.
            Dim objGenFunction As New GenFunction
            objGenFunction.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " " & "Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFunction.RunScript(Me, "ShowError('Error','Selected Indent(s) Cannot be Authorised');", False)
            objGenFunction.RunScript(Me, "$('#saveBTN').removeAttr('disabled');", True)

        End Try
    End Sub

    ''' <summary>
    ''' Recomputes consumption for the day count just entered and rebinds.
    ''' rptIndentAuthorize_ItemDataBound uses both this table and consmtntxt.Value.
    ''' </summary>
    Protected Sub consmtnbtn_ServerClick(sender As Object, e As EventArgs) Handles consmtnbtn.ServerClick
        ViewState("consumptiondays") = New IndentAuthorizeBLL().consumptiondays(Session("StoreCounter"), consmtntxt.Value)
        rptbind()
    End Sub
End Class
