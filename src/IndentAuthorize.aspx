<%@ Page Language="VB" AutoEventWireup="false" CodeFile="IndentAuthorize.aspx.vb" Inherits="PharmacyStore_IndentAuthorize" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
    <title>Indent Authorization</title>
    <link href="../CSS/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet"
        type="text/css" />
    <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />
    <script src="../Scripts/PatientRegistration.js" type="text/javascript"></script>
    <script src="../Scripts/jquery-1.8.3.js" type="text/javascript"></script>
    <script src="../Scripts/jquery-ui.js" type="text/javascript"></script>
    <script src="../Scripts/CurrencyTextBox.js" type="text/javascript"></script>
    <script src="../jqueryui/js/jquery.dataTables.js" type="text/javascript"></script>
    <script src="../DataHouse/jquery.dataTables.Pagination.js" type="text/javascript"></script>
    <script src="../Scripts/PatientCreation.js" type="text/javascript"></script>
    <script src="../Scripts/CommonValidation.js" type="text/javascript"></script>
    <script src="../Scripts/Common_Functions/DateNewPicker.js" type="text/javascript"></script>
    <style type="text/css">
        :focus
        {
            outline: none !important;
            border: 2px solid #71c671;
        }
        input:not([type]), input[type="text"], input[type="password"]
        {
            width: 100%;
        }
        .modalBackground
        {
            background-color: #31B0D5;
            filter: alpha(opacity=15);
        }
        .hide
        {
            display: none;
        }
        .colhead
        {
            background-color: #328aa4 !important;
        }
        .divNormalMessage
        {
            background-color: #328aa4 !important;
            color: #FFFFFF;
            top: 48%;
            position: absolute;
            border: 1px solid #000;
            width: 50%;
        }
        .LblStoreItem
        {
            height: 24px;
            padding-top: 5px;
        }
    </style>
    <script src="../Scripts/CommonValidation.js" type="text/javascript"></script>

    <script type="text/javascript" language="javascript">
        function searchDates() {
            if ($("#ChkSearchDate").attr('checked')) {
                $('#txtFdate').removeAttr('disabled');
                $('#txtTodate').removeAttr('disabled')
            } else {
                $('#txtFdate').attr('disabled', 'disabled');
                $('#txtTodate').attr('disabled', 'disabled')
            }
        }
        $(document).ready(function () {
            searchDates();
            Sys.WebForms.PageRequestManager.getInstance().add_endRequest(searchDates);
        }).on('click', '#ChkSearchDate', searchDates).on('keyup change', '.authrty', function () {
            showtxt(this);
        }).on('focus', '.supplr', function () {
            $(this).autocomplete({ source: 'SupplierList.ashx', minLength: 0, select: function (event, ui) {
                $(this).closest("tr").find('[id*=_suplhidden]').val(ui.item.code);
            } });
        })

        function Search() {
            $('#<%= Button1.ClientID %>').trigger("click");
        }

        function saveclk() {
            $('#saveBTN').attr('disabled', 'disabled');
            $('#<%= Button2.ClientID %>').trigger("click");
        }

    </script>
    <script type="text/javascript">
        function showtxt(rowcount) {
            var rowcount = rowcount.id;
            var sno = rowcount.split("row_")[1];
            var authoritytxt = $('#' + rowcount).closest("tr").find('.authrty').val();
            $('#' + rowcount).closest("tr").find('[id*=_authorityhidden]').val(authoritytxt);
            $('#ArrAdd').show();
            var $img = $('#ArrAdd');
            $img.position({
                my: "left top",
                at: "right top",
                of: $(this)
            });
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
    <div>
         <asp:ScriptManager ID="ScriptManager1" runat="server">
        </asp:ScriptManager>
        <asp:UpdateProgress ID="divLoadMessage" runat="server">
            <ProgressTemplate>
                <div class="divNormalMessage" style="margin-top:7%;position: absolute;width: 88.2%;margin-left: 6%;">
                    Processing.. Please Wait...</div>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <asp:UpdatePanel ID="UpdatePanel1" runat="server">
            <ContentTemplate>
                <div>
                    <table style="position: relative; top: 2px; width: 89%;padding:10px;">
                        <tr>
                            <td>
                                Constant&nbsp;%
                            </td>
                            <td style="width:20%;">
                                &nbsp;&nbsp;&nbsp; <input type="text" value="30" style="width: 70%" id="consmtntxt" runat="server"
                                    onkeypress="return numOnly(event);" />
            </td>
            <td>
            Indent#
            </td>
            <td style="width:13%;">
              <input type="text" value="" style="width:90%;" ID="txtIndentNo" runat="server" onkeypress="return numOnly(event);"/>
            </td>
            <td style="text-align:right">
            Date Wise search
              <input type="checkbox" id="ChkSearchDate" runat="server" style="vertical-align: middle;"/>
                            </td>
                            <td style="text-align:right">From date
                            </td>
                            <td style="width:140px;">
                              <input type="text" value="" disabled="true" readonly="readonly" style="width: 95%;" id="txtFdate" runat="server"
                                    onclick="DateNewCal('txtFdate', '');" />
                      
                        </td>
                        <td>
                        To date
                        </td>
                        <td>
                        <input type="text" value="" disabled="true" readonly="readonly" style="width: 95%;" id="txtTodate" runat="server"
                                    onclick="DateNewCal('txtTodate', '');"/>
                        </td>
                        <td style="text-align:center;">
                            <input type="button" value="Search" style="width: 100px;height:30px;" id="consmtnbtn" runat="server" class="NewButton" />
                        </td>
            </tr>
            </table>
            </div>
            <div id="div2"  style="color: Black;margin-top:2px;padding:2px;" >
                <input type="hidden" id="hidTotalDecimal" runat="server" />
                
                        <asp:Repeater ID="rptIndentAuthorize" runat="server">
                            <HeaderTemplate>
                <table border="1" style="width: 90%; background-color: White;" class="data-table ExportTable">
                    <thead class="cf">
                        <tr>
                            <th style="vertical-align: middle; text-align: center; width: 2%;">
                                Slno
                            </th>
                            <th style="vertical-align: middle; text-align: center; width: 9%;">
                                Indent No
                            </th>
                            <th style="vertical-align: middle; text-align: center; width: 11%;">
                                Indent Date
                            </th>
                            <th style="vertical-align: middle; text-align: left; width: 14%; padding-left: 2px;">
                                OU Code
                            </th>
                            <th style="vertical-align: middle; text-align: left; width: 15%; padding-left: 2px;">
                                IT code
                            </th>
                            <th style="vertical-align: middle; width: 7%;">
                                Constant %
                            </th>
                            <th style="vertical-align: middle; width: 7%; padding-left: 3px;">
                                Closing
                            </th>
                            <th style="vertical-align: middle; width: 9%;">
                                Indent Qty
                            </th>
                            <th style="vertical-align: middle; width: 9%; padding-left: 2px;">
                                Suggested qty
                            </th>
                            <th style="vertical-align: middle; padding-left: 2px;">
                                Supplier/Role
                            </th>
                            <th style="vertical-align: middle; text-align: left; width: 11%;">
                                Authority
                            </th>
                            <th style="vertical-align: middle; width: 4%;">
                                closed
                            </th>
                        </tr>
                    </thead>
                    <img src="../img/AddToList.png" id="ArrAdd" runat="server" alt="" title="Paste below" />
                            </HeaderTemplate>
                            <ItemTemplate>
                                <body>
                                    <tr>
                                        <td style="text-align:right;">
                                            <%# Container.ItemIndex + 1 %>
                                            <input id="incslno" type="hidden" runat="server" value='<%# Container.DataItem("INC_SLNO") %>' />
                                            <input id="itnslno" type="hidden" runat="server" value='<%# Container.DataItem("ITN_SLNO") %>' />
                                            <input id="uscode" type="hidden" runat="server" value='<%# Container.DataItem("US_CODE") %>' />
                                        </td>
                                        <td style="text-align:right;padding-right:1em;">
                                            <%# Container.DataItem("IN_NO") %>
                                            <input id="innohidden" type="hidden" runat="server" value='<%# Container.DataItem("IN_NO") %>' />
                                        </td>
                                        <td >
                                         <%# If(Not IsDBNull(Container.DataItem("IND_DATE")), (New GenFunction).GetDateString(Container.DataItem("IND_DATE"), "dd/MM/yyyy"), "")%>             
                                           
                                            <input id="apddocdatehidden" type="hidden" runat="server" value='<%# Container.DataItem("IND_DATE") %>' />
                                        </td>
                                        <td >
                                            <label class="LblStoreItem"><%# Container.DataItem("OUC_DESC") %></label>
                                            <input id="oucodetxt" runat="server" class="input_allocate4" type="text" readonly="readonly"
                                                    style="width:88%;display:none;" value='<%# Container.DataItem("OUC_DESC") %>' />
                                            <input id="oucodehidden" type="hidden" runat="server" value='<%# Container.DataItem("OU_CODE") %>' />
                                        </td>
                                        <td >
                                            <label class="LblStoreItem"><%# Container.DataItem("ITC_DESC") %></label>
                                            <input id="itcodetxt" runat="server" class="input_allocate4" type="text" readonly="readonly"
                                                    style="display:none;" value='<%# Container.DataItem("ITC_DESC") %>' />
                                            <input id="itcodehidden" type="hidden" runat="server" value='<%# Container.DataItem("IT_CODE") %>' />
                                        </td>
                                        <td style="text-align:right;">
                                               <%# If(Not IsDBNull(Me.Eval("INN_QTY")), FormatNumber(Me.Eval("INN_QTY"), CInt(hidTotalDecimal.Value), , , TriState.False), "0.00")%>
                                            
                                        </td>
                                        <td style="text-align:right;" >
                                              <%# If(Not IsDBNull(Me.Eval("ITN_QOH")), FormatNumber(Me.Eval("ITN_QOH"), CInt(hidTotalDecimal.Value), , , TriState.False), "0.00")%>
                                            
                                        </td>
                                        <td >
                                            <input id="constxt" runat="server" class="input_allocate4" style="text-align: right;width:85%;"
                                                    type="text" value="" readonly="readonly" />
                                            <input id="conshidden" type="hidden" runat="server" value='<%# Container.DataItem("IT_CODE") %>' />
                                        </td>
                                        <td >
                                            <input id="supltext" runat="server" onfocus="this.select()" type="text" class="supplr"
                                                    style="width:88%;" value='<%# Container.DataItem("SUC_NAME") %>' />
                                            <input id="suplhidden" type="hidden" runat="server" value='<%# Container.DataItem("SU_CODE") %>' />
                                            <input id="suplbeforehidden" type="hidden" runat="server" value='<%# Container.DataItem("SU_CODE") %>' />
                                        </td>
                                        <td >
                                            <input type="text" value="" onfocus="this.select()" id="authoritytxt" runat="server" style="border-left: 3px solid red;width:88%;"
                                                    class="authrty" autocomplete="off" />
                                            <input id="authorityhidden" type="hidden" runat="server" value="" />
                                        </td>
                                        <td >
                                            <input type="checkbox" id="closechk" runat="server" class="closechk" />
                                        </td>
                                    </tr>
                                </body>
                            </ItemTemplate>
                            <FooterTemplate>
                                </table>
                            </FooterTemplate>
                        </asp:Repeater>
                        <input type="button" id="saveBTN" value="Save" class="NewButton" onclick="saveclk();" />
                        <asp:Button ID="Button1" runat="server" Text="" CssClass="hide" />
                            <asp:Button ID="Button2" runat="server" Text="" CssClass="hide" />
                            
                        </div>
                    
            </ContentTemplate>
        </asp:UpdatePanel>
            
    </div>
    </form>
</body>
</html>
