<%@ Page Language="VB" AutoEventWireup="false"  CodeFile="LabRefundSearch.aspx.vb" theme="Default" Inherits="Billing_LabRefundSearch" EnableEventValidation="false" %>

<!DOCTYPE html>
<html >
<head>
<title></title>
    <%-- *** CSS Files [Common for all Pages] *** --%>
    <link href="../../Include/css/bootstrap.min.css" rel="stylesheet" />
    <link href="../../skins/AstraDefault/CssAstra.min.css" rel="Stylesheet"
        type="text/css" />
    <link href="../../Include/css/font-awesome.min.css" rel="stylesheet" />
    <link href="../../skins/AstraDefault/grid.css" rel="stylesheet" type="text/css" />
    <link href='../Include/jquery-ui-1.11.4.custom/jquery-ui.min.css' rel="stylesheet" />
    <%-- *** CSS Files [Common for all Pages] *** --%>

    <script src="../Include/jquery-ui-1.11.4.custom/external/jquery/jquery.js"></script>
        <script src="../Include/jquery-ui-1.11.4.custom/jquery-ui.min.js"></script>
        <script type="text/javascript" src="../Include/JS/jquery.fileDownload.js"></script>
        <script src="../../Include/JS/bootstrap.min.js"></script>
        <script src="../../Include/JS/bootstrap-datepicker.js"></script>
        <script src="../../Include/JS/Common.js"></script>
    
    <style type="text/css">
        a.BlackLinkmode {
            font-size: 10px;
        }

        a {
            font-size: 10px;
        }

        .divLoadStatus {
            top: -30px !important;
            position: fixed;
            z-index: 9999999999999;
            left: 40%;
            padding: 10px;
            margin: 10px;
            display: block;
            border: 2px solid gray;
            border-radius: 5px;
            text-align: center;
            font-size: larger;
            font-style: oblique;
        }
    </style>

    <script type="text/javascript">

        (function ($) {
            jQuery.fn.selectText = function () {
                this.find('input').each(function () {
                    if ($(this).prev().length == 0 || !$(this).prev().hasClass('p_hidden')) {
                        $('<p class="p_hidden" style="position:absolute; top:-1000px;">' + $(this).val() + '</p>').insertBefore($(this));
                    }
                });
                var doc = document;
                var element = this[0];
                if (doc.body.createTextRange) {
                    var range = document.body.createTextRange();
                    range.moveToElementText(element);
                    range.select();
                } else if (window.getSelection) {
                    var selection = window.getSelection();
                    var range = document.createRange();
                    range.selectNodeContents(element);
                    selection.removeAllRanges();
                    selection.addRange(range);
                }
                this.find('input').each(function () {
                    $(this).prev().html($(this).val());
                });
            };
        })(jQuery);
        function ShowClose() {
            $("#btnClose").show();
        }
        function HideClose() {
            $("#btnClose").hide();
        }
        function pageLoad() {
            if (('<%=HttpUtility.JavaScriptStringEncode(Request("module"))%>' == 'LR') || ('<%=HttpUtility.JavaScriptStringEncode(Request("module"))%>' == 'LAR')) {
                ShowClose();
            }
            else {
                HideClose();
            }
            $("#hfMdule").val('<%=HttpUtility.JavaScriptStringEncode(Request("module"))%>');
        }

    </script>
</head>
<body style="font-size:11px;">
<script type="text/javascript">
    if (('<%=HttpUtility.JavaScriptStringEncode(Request("module"))%>' == 'LR') || ('<%=HttpUtility.JavaScriptStringEncode(Request("module"))%>' == 'LAR')) {
        ShowClose();
    }
    else {
        HideClose();
    }
    $("#hfMdule").val('<%=HttpUtility.JavaScriptStringEncode(Request("module"))%>');
</script>
    <form id="frmPatientSearch" runat="server">
        <asp:ScriptManager ID="ScriptManger1" runat="server">
        </asp:ScriptManager>
                <asp:UpdateProgress ID="UpdateProgess1" runat="server">
            <ProgressTemplate>
                <div class="divLoadStatus" style="top:-30px;">
                    Processing.. Please Wait...
                </div>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <asp:UpdatePanel ID="UpdatePanel1" runat="server" UpdateMode="Conditional">
            <ContentTemplate>
                <div class="container" style="width: 100%; margin-top: 37px; box-sizing: border-box; height: 549px; border: 1px solid; border-color: lightgrey;">
                    <div id="PatientSearch" runat="server" style="width: 100%; margin-top: 0px; box-sizing: border-box;">
                            <table id="tblpatient" style="width: 100%; margin-left: 0px; margin-top: 0px; padding: 0px; box-sizing: border-box;">
                                <tr>
                                    <td style="width: 10%; text-align: center;">Refund No
                                    </td>
                                    <td style="width: 10%;">
                                        <input id="txtRefund" type="text" name="txtRefund" runat="server" class="" style="width: 90%;" placeholder="Refund No" value="" maxlength="6" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td style="width: 10%; text-align: center;">Refund From Date</td>
                                    <td style="width: 10%;">
                                        <input id="txtRefrmdate" type="text" name="txtRefrmdate" runat="server" class="" readonly="readonly" style="width: 90%;" value="" placeholder="Refund Date" maxlength="6" /></td>
                                    <td style="width: 10%; text-align: center;">Refund To Date</td>
                                    <td style="width: 10%;">
                                        <input id="txtReTodate" type="text" name="txtReTodate" runat="server" class="" readonly="readonly" style="width: 90%;" value="" placeholder="Refund Date" maxlength="6" /></td>
                                    <td style="width: 10%; text-align: center;">Patient ID</td>
                                    <td style="width: 10%;">
                                        <input id="txtPatientID" type="text" name="txtPatientID" runat="server" class=" " style="width: 90%;" value="" placeholder="Patient ID" maxlength="10" />
                                    </td>
                                    <td style="width: 10%; text-align: center;">
                                        <asp:Button CssClass="NewButton" ID="btnPatientSearch" runat="server" Text="Search [Alt+R]" AccessKey="R" UseSubmitBehavior="false" ToolTip="Search Refund" Style="height: 30px; margin-top: 0px;" />
                                    </td>
                                    <td style="width: 10%; text-align: center;">
                                        <button type="button" id="btnClear" runat="server" title="Clear" class="NewButton" style="height: 30px;margin-top:0px;">
                                            Clear [Alt+C]</button> 
                                    </td>
                                </tr>
                            </table>
                    </div>
                    <!--End of Search Div-->
                    <div id="SearchListDiv" runat="server" style="margin-top: 2px; height: auto; overflow: auto;">
                        <asp:GridView CssClass="CommonTable dataTable grdPatient" ID="grdPatients" runat="server" AllowSorting="true" ShowHeaderWhenEmpty="true" BorderStyle="None" CellSpacing="0" CellPadding="0" AutoGenerateColumns="False"
                            GridLines="None" Width="100%">
                            <Columns>
                                <asp:TemplateField HeaderStyle-HorizontalAlign="Left" HeaderText="Sl#">
                                    <HeaderStyle HorizontalAlign="Left" />
                                    <ItemTemplate>
                                        <%#Container.DataItemIndex + 1%>
                                    </ItemTemplate>
                                </asp:TemplateField>
                                <asp:BoundField HeaderText="Refund Date" ItemStyle-HorizontalAlign="Left" HeaderStyle-HorizontalAlign="Left" DataField="rfd_date">
                                    <HeaderStyle HorizontalAlign="Left" />
                                    <ItemStyle HorizontalAlign="Left" />
                                </asp:BoundField>
                                <asp:BoundField HeaderText="Refund#" ItemStyle-HorizontalAlign="Left" HeaderStyle-HorizontalAlign="Left" DataField="RF_NO">
                                    <HeaderStyle HorizontalAlign="Left" />
                                    <ItemStyle HorizontalAlign="Left" />
                                </asp:BoundField>
                                <asp:BoundField HeaderText="Patient ID" ItemStyle-HorizontalAlign="Left" HeaderStyle-HorizontalAlign="Left" DataField="PT_NO">
                                    <HeaderStyle HorizontalAlign="Left" />
                                    <ItemStyle HorizontalAlign="Left" />
                                </asp:BoundField>
                                <asp:TemplateField HeaderText="Patient Name">
                                    <HeaderStyle HorizontalAlign="Left" />
                                    <ItemStyle HorizontalAlign="Left" CssClass="PInfoTd" />
                                    <ItemTemplate>
                                        <input id="rfslno" type="hidden" data-rfslno='<%#Eval("RFC_slno") %>' class="noclass" />
                                        <asp:Label ID="PTC_PTNAME" runat="server" Text='<%#Eval("sac_alias").ToString.Replace(".", "") + ". " & Eval("ptc_name")%>'></asp:Label>
                                    </ItemTemplate>
                                </asp:TemplateField>
                                <asp:BoundField HeaderText="Type" ItemStyle-HorizontalAlign="Left" HeaderStyle-HorizontalAlign="Left" DataField="RFC_CACR">
                                    <HeaderStyle HorizontalAlign="Left" />
                                    <ItemStyle HorizontalAlign="Left" />
                                </asp:BoundField>
                                <asp:BoundField HeaderText="Amount" ItemStyle-HorizontalAlign="Right" HeaderStyle-HorizontalAlign="Right" HeaderStyle-CssClass="headerStyleForamount" DataField="RFN_NETAMT">
                                    <HeaderStyle CssClass="headerStyleForamount" HorizontalAlign="Right" />
                                    <ItemStyle HorizontalAlign="Right" />
                                </asp:BoundField>
                                <asp:TemplateField HeaderText="">
                                    <HeaderStyle HorizontalAlign="Left" />
                                    <ItemStyle HorizontalAlign="Left" CssClass="PInfoTd" />
                                    <ItemTemplate>
                                        <%#IIf(Container.DataItem("RFC_CANCEL") = "C", "<span id='lbCan' class='Legend LGShadow Priority' style='float:center;background-color:gold;color:Black;margin-left:2px;'><b>Cancelled<b></span>", "")%>
                                        <asp:Label ID="lblCancel" runat="server" Style="height: 10px; width: 15px; text-align: center" Text=""><%#IIf(Eval("RFC_CANCEL") = "Y", "<span id='lbCan' class='Legend LGShadow Priority' style='float:center;background-color:gold;color:Black;'><b>Cancelled<b></span>", "")%></asp:Label>
                                    </ItemTemplate>
                                </asp:TemplateField>
                            </Columns>
                        </asp:GridView>
                    </div>
                 <input id="hdnpage" type="hidden" runat="server" />
                            <input id="hfMdule" type="hidden" runat="server" />
                          
                        </div>

            </ContentTemplate>
            <Triggers>
                <asp:AsyncPostBackTrigger ControlID="btnPatientSearch" EventName="Click" />
                <asp:AsyncPostBackTrigger ControlID="btnClear" EventName="ServerClick" />
            </Triggers>
        </asp:UpdatePanel>

    </form>
</body>
</html>
