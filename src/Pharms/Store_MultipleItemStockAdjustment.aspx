<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/Master_Store.master" CodeFile="Store_MultipleItemStockAdjustment.aspx.vb" Inherits="Store_MultipleItemStockAdjustment" Title="Multiple Item Stock Adjustment" StylesheetTheme="General" %>
<%@ MasterType VirtualPath="~/Master_Store.master" %>
<asp:Content ID="StockAdjustment" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">
    <script type="text/javascript" src="../jQueryScripts/jquery.js"></script>
    <script type="text/javascript">
        var SiteURL = "<%=ConfigurationManager.AppSettings("SiteUrl").ToString()%>"
        var Warn_Cancel = 'Data Cancelled from the current month...';
    </script>
    <script type='text/javascript' src='<%= ResolveUrl("~/jQueryScripts/jquery-ui-1.8.13.min.js") %>'></script>
    <script type='text/javascript' src="<%= ResolveUrl("~/jQueryScripts/ui.core.js") %>"></script>
    <script type='text/javascript' src="<%= ResolveUrl("~/jQueryScripts/ui.draggable.js") %>"></script>
    <script type='text/javascript' src='<%= ResolveUrl("~/JSFiles/CASCommon.js?v=55.336") %>'></script>
    <script type='text/javascript' src="<%= ResolveUrl("~/JSFiles/CASStoreCommon.js?v=55.151") %>"></script>
    <script type='text/javascript' src="<%= ResolveUrl("~/JSFiles/DateTimePicker.js?v=55.0") %>"></script>
    <script type='text/javascript' src="<%= ResolveUrl("~/JSFiles/CASPatientSearch.js") %>"></script>
    <script type='text/javascript' src="<%= ResolveUrl("~/JSFiles/CASItemSearch.js") %>"></script>
    <script type='text/javascript' src="<%= ResolveUrl("~/JSFiles/CASDialog.js") %>"></script>
    <script type='text/javascript' src="<%= ResolveUrl("~/JSFiles/CASGlobalValues.js") %>"></script>
    <link rel="Stylesheet" type="text/css" href="<%=ResolveUrl("~/Styles/CAStyles.css") %>" />
    <link rel="Stylesheet" href="<%= ResolveUrl("~/Styles/CAStyles.css") %>" />
    <link rel="Stylesheet" href="<%= ResolveUrl("~/Styles/jquery-ui-1.8.13.custom.css") %>" />
    <link href="<%=ResolveUrl("~/JSFiles/PrescriptionPopup.css")%>" rel="Stylesheet" type="text/css" />
    <script type='text/javascript' src="<%= ResolveUrl("~/Pharms/StoreStockAdjustment.js?v=55.018") %>"></script>
    <script type='text/javascript' src="<%= ResolveUrl("~/Pharms/StoreMultipleItemStockAdjustment.js?v=55.3") %>"></script>
    <input type="hidden" id="hdnGVEmpId" enableviewstate="true" runat="server" clientidmode="Static" />

    <style type="text/css">
        #divSearchLoadingProgress {
            display: none;
        }

        .verified {
            width: 3%;
            padding-top: 1px;
            text-align: center;
            height: 23px;
            -moz-border-radius: 3px 3px 3px 3px;
            -webkit-border-radius: 3px;
            border-radius: 3px;
            margin-left: 4%;
        }

        .cancel {
            width: 3%;
            margin-top: -26px;
            padding-top: 1px;
            text-align: center;
            height: 23px;
            -moz-border-radius: 3px 3px 3px 3px;
            -webkit-border-radius: 3px;
            border-radius: 3px;
            margin-left: -5%;
        }

        .LGShadow {
            -webkit-box-shadow: 3px 3px 3px rgba(0, 0, 0, 0.5);
            -moz-box-shadow: 3px 3px 3px rgba(0, 0, 0, 0.5);
            box-shadow: 3px 3px 3px rgba(0, 0, 0, 0.5);
        }

        .shown {
            display: inline;
            cursor: pointer;
        }

        .hidden {
            display: none;
        }

        .spnPatientName {
            text-overflow: ellipsis;
            overflow: hidden;
        }
    </style>

    <script type='text/javascript'>
        var isContinueFalse = false;


    </script>

    <asp:ScriptManager ID="smStockAdjustment" runat="Server" AsyncPostBackTimeout="0" EnablePageMethods="true">
        <Scripts>
            <asp:ScriptReference Path="~/JQueryScripts/jquery.js" />
        </Scripts>
    </asp:ScriptManager>

    <asp:UpdatePanel runat="server" UpdateMode="Always">
        <ContentTemplate>

            <asp:HiddenField ID="hdnIPIDHistory" runat="server" />
            <asp:HiddenField ID="hdnITMCODEHistory" runat="server" />

            <div id="tblUserLogin">
                <asp:HiddenField ID="hdnUserCode" runat="server" ClientIDMode="Static" />
                <div style="display: inline; color: #c5c5c5; position: relative; padding: 3px; margin-left: 1335px; top: -11px;">

                    <div id="divColorBox1" class="cancel Legend LGShadow" style="display: inline; cursor: pointer; background-color: red; padding-left: 9px;" title="Cancelled">CN</div>
                    <div id="divColorBox2" class="verified Legend LGShadow" style="display: inline; cursor: pointer; background-color: green; padding-left: 4px;">VR</div>
                </div>
            </div>

            <table style="width: 100%;">
                <tr id="trHeaderCondition" runat="server" clientidmode="Static">
                    <td colspan="5">
                        <input type="hidden" id="hdnIsItemBSN" name="hdnName" runat="server" clientidmode="Static" value="Y" />
                        <input type="hidden" id="hdnportraitPageHeader" name="hdnName" runat="server" clientidmode="Static" />
                        <input type="hidden" id="hdnIPID" name="hdnName" runat="server" clientidmode="Static" />
                        <input type="hidden" id="hdnSlno" name="hdnName" runat="server" clientidmode="Static" />
                        <input type="hidden" id="hdnAdjType" name="hdnName" runat="server" clientidmode="Static" />
                        <input type="hidden" id="hdnAdjRef" name="hdnName" runat="server" clientidmode="Static" />
                        <input type="hidden" id="hdnCurLastPage" name="hdnName" runat="server" clientidmode="Static" />
                        <input type="hidden" id="hdnPrintCount" name="hdnName" runat="server" clientidmode="Static" />
                        <div style="float: right; position: relative;">
                            <a class="PrintAnchor" onclick="PrintAllTables()">
                                <span class="PrintAnchorText" style="padding-right: 20px; background: url('../Img/PrintIcon200.png') no-repeat scroll rgba(0, 0, 0, 0); background-size: 20%;">Print</span></a>
                        </div>
                    </td>
                </tr>

                <tr>
                    <td style="width: 85%; vertical-align: top;">
                        <div style="float: left; margin-left: 5px">
                            <div id="tblSearch" style="float: left; width: 100%;">

                                <asp:HiddenField ID="hndlUserID" runat="server" ClientIDMode="Static" />
                                <asp:HiddenField ID="hdnConfirmationMessage" runat="server" />
                                <input id="hdnAllower" name="hdnAllowEditing" runat="server" clientidmode="Static" />
                                <input type="hidden" id="hdnReadOnlyData" name="hdnReadOnlyData" value="N" />
                                <input type="hidden" id="hdnReadOnlyDeletion" name="hdnReadOnlyDeletion" value="N" />
                                <div style="text-align: left">
                                    <asp:Label ID="Label1" runat="server" Text="Reference Type" Style="width: 8%; margin-left: 0.6%;"></asp:Label>
                                    <select runat="server" id="ddType" onchange="typeChanged()" style="width: 19%">
                                        <option value="0">-- SELECT --</option>
                                        <option value="O"></option>
                                        <option value="A"></option>
                                        <option value="P"></option>
                                    </select>
                                    <input type="hidden" id="HiddenforSplRemark" name="HiddenforAdjNo" runat="server" clientidmode="Static" style="width: 2%" />
                                    <input type="hidden" id="HiddenforAdjNo" name="HiddenforAdjNo" runat="server" clientidmode="Static" style="width: 2%" />
                                    <input type="hidden" id="HiddenforAdjdate" name="HiddenforAdjdate" runat="server" clientidmode="Static" style="width: 2%" />
                                    <asp:Label ID="Lblreference" runat="server" Text="Reference No"></asp:Label><input id="txtAdjNo" type="text" runat="server" name="Adjno" clientidmode="Static" />
                                    <asp:Label ID="Label2" runat="server" Text="Date"></asp:Label>
                                    <input id="txtAdjDate" type="text" runat="server" name="adjDate" clientidmode="Static" style="width: 8.5%;" onfocus="this.blur();" readonly="readonly" />
                                    <asp:Label ID="lblCostcodeHistory" runat="server" Text="Dept"></asp:Label>
                                    <input id="txtCostcodeHistory" type="text" runat="server" name="adjDate" clientidmode="Static" style="width: 8.5%;" readonly="readonly" onfocus="this.blur();" />
                                </div>
                            </div>
                            <div class="tblItemDetail" style="float: left; margin-left: 5px;">
                                <div id="div1" style="float: left">
                                    <div id="tblConsignment" style="float: left;">

                                        <div id="tbllblItm" style="text-align: left">

                                            <span style="margin-left: 1px;">Store</span>
                                            <input runat="server" clientidmode="Static" id="txtStore" type="text" style="width: 8%;" readonly="readonly" onfocus="this.blur();" />
                                            <asp:Label runat="server" ClientIDMode="Static" ID="lblitem" Text="Item"></asp:Label>
                                            <input runat="server" clientidmode="Static" id="hdnNewItem_Code" type="hidden" />
                                            <input runat="server" clientidmode="Static" id="txtSearch" type="text" onkeypress="return SearchKeyPress(event,this)" onkeyup="if (!isValidKey(event)) return false;" tabindex="1" style="width: 30%;" />
                                            <asp:Label runat="server" ClientIDMode="Static" Style="margin-left: -2px;" ID="lblStockOnHand" Text="Issue Type"></asp:Label>
                                            <select id="ddlStockType" runat="server" clientidmode="Static" style="width: 8%; margin-left: -2px">
                                                <option value="P">P</option>
                                                <option value="D">D</option>
                                                <option value="C">C</option>
                                            </select>

                                            <asp:Label runat="server" ClientIDMode="Static" ID="lblAdjQty" Text="Adj Qty"></asp:Label><input type="text" runat="server" clientidmode="Static" id="txtPackQty" style="width: 5%" />
                                            <select runat="server" clientidmode="Static" id="ddPack" style="width: 7%">
                                                <asp:Literal ID="litPack" runat="server"></asp:Literal>
                                            </select>

                                            <asp:Label runat="server" ClientIDMode="Static" Style="margin-left: -2px;" ID="Label4" Text="Unit Qty"></asp:Label><input type="text" runat="server" clientidmode="Static" id="txtUnitQty" style="width: 4%" />
                                            <select runat="server" clientidmode="Static" id="ddUnit" style="width: 5%">
                                                <asp:Literal ID="litUnit" runat="server"></asp:Literal>
                                            </select>

                                            <asp:Label ID="lblAvgRate" runat="server" Text="Cost Rate"></asp:Label>
                                            <input type="text" runat="server" clientidmode="Static" id="txtPRate" style="width: 7%" />
                                            <asp:Label ID="lblBatch" runat="server" Text="Batch"></asp:Label>
                                            <select id="batchnos" runat="server" clientidmode="Static"></select>
                                            <input type="hidden" id="hdnBatchNo" value="" runat="server" />
                                            <asp:Label ID="lblExpiryDt" runat="server" Text="Expiry Date" Style="width: 3%"></asp:Label><input type="text" runat="server" clientidmode="Static" onfocus="javascript: NewCal1('txtExpDate',null, true, 'DD/MM/YYYY', true)" id="txtExpDate" name="txtExpDate" style="width: 8%" readonly="readonly" />
                                            <asp:Label ID="Label5" runat="server" Text="Pack Qty" Style="margin-left: 15px;"></asp:Label><input type="text" class="LGShadow" style="float: right; width: 20px; padding: 3px; margin-top: 3px; background-color: #8DB2E3; color: #2B65AD; cursor: pointer" id="btnAdd" value="+" onclick="OpenPopup();" />
                                            <br clear="all" />
                                            <asp:Label ID="lblUnitPrice" runat="server" Text="Unit Price"></asp:Label>
                                            <input type="text" runat="server" clientidmode="Static" id="txtUPrice" style="width: 7%" />
                                            <asp:Label ID="lblAmount" runat="server" Text="Amount"></asp:Label>
                                            <input runat="server" clientidmode="Static" type="text" id="txtAdjAmount" onfocus="this.blur();" style="width: 7%" />
                                            <asp:Label runat="server" ClientIDMode="Static" Style="margin-left: -2px;" ID="lblRemark" Text="Remarks"></asp:Label>
                                            <input id="txtRemark" name="TxtRemark" type="text" runat="server" clientidmode="Static" maxlength="255" class="LMBorder" style="width: 31%;" />
                                            <input type="button" id="BtnAdd2" class="LGShadow" value="Add" onclick="Btnaddclick1()" runat="server" clientidmode="Static" style="cursor: pointer; padding: 3px; margin-top: 3px; margin-left: -4px; background-color: #8DB2E3; color: #2B65AD; float: right; width: 3%;" />
                                            <input type="text" runat="server" clientidmode="Static" id="txtrowCount" style="width: 5%;display:none;" value="1" />
                                        </div>
                                        <input runat="server" type="hidden" id="hdnDummy" clientidmode="Static" />
                                    </div>
                                    <div id="FinalList" style="float: left; width: 100%; height: 300px; max-height: 500px; overflow: auto;">
                                        <table id="grdBatchDetails" runat="server" clientidmode="Static" class="GridDetails">
                                            <tr id="GridHeader">
                                                <th scope="col">SNo
                                                </th>
                                                <th scope="col">Date
                                                </th>
                                                <th scope="col">Item Name
                                                </th>
                                                <th scope="col">Pack Size
                                                </th>
                                                <th scope="col">Batch No.
                                                </th>
                                                <th scope="col">Type
                                                </th>
                                                <th scope="col">Qty    <br />
                                                    <asp:Label ID="lblUnitQty" runat="server" Text="(Unit Qty)" ForeColor="#0026ff" Font-Size="X-Small"></asp:Label>
                                                </th>
                                                <th scope="col">Price
                                                </th>
                                                <th scope="col">Issue By
                                                </th>
                                                <th scope="col">Remarks
                                                </th>
                                                <th scope="col">Status
                                                </th>
                                                <th scope="col">
                                                    <div style="float: right">
                                                        <label style="float: left; width: 100%; text-align: center; cursor: pointer;" onclick="if (!CheckUncheckall()) return false;" title="Hide/Show All">
                                                            View
                                                        </label>
                                                        <br />
                                                        <input type="checkbox" id="chkShowCn" name="chkShowCn" clientidmode="Static" style="display: none;" checked="checked" />
                                                    </div>
                                                </th>
                                                <th scope="col"></th>
                                            </tr>
                                            <asp:Repeater ID="rptResultGrid" runat="server">
                                                <ItemTemplate>

                                                    <tr>
                                                        <td style="text-align: left; width: 1%;">
                                                            <%# Container.ItemIndex + 1 %>
                                                            <input type="hidden" id="hdnItemCode" runat="server" value='<%#Container.DataItem("IT_CODE")%>' />
                                                            <input type="hidden" id="hdnItemDocNo" runat="server" value='<%#Container.DataItem("ITC_DOCNO")%>' />
                                                            <input type="hidden" id="hdnItemDocType" runat="server" value='<%#Container.DataItem("ITC_DOCTYPE")%>' />
                                                            
                                                        </td>
                                                        <td style="width: 7%;">
                                                            <%#CDate(Container.DataItem("STD_DATE").ToString).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)%>
                                                        </td>
                                                        <td title="<%#Container.DataItem("ITC_DESC").ToString.Trim()%> ">
                                                            <span class="spnPatientName"><%#Container.DataItem("ITC_DESC").ToString.Trim()%> </span>
                                                        </td>
                                                        <td style="width: 5%;">
                                                            <%#If(Container.DataItem("MCC_BATCHRQD") = "Y", Container.DataItem("ITC_BATCHNO"), " ")%>
                                                        </td>
                                                        <td>
                                                            <%#If(Container.DataItem("ITC_TYPE") = "E", "Excess", "Short")%>
                                                        </td>
                                                        <td style="text-align: right;">
                                                            <asp:Label ID="lblQty" runat="server" Text='<%# If(IsDBNull(Container.DataItem("ITN_QTY")), 0, FormatNumber(CDbl(Container.DataItem("ITN_QTY")), CInt(hidQtyRound.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False))%>' />
                                                            <asp:Label ID="lblPRate" runat="server" Text='<%# If(IsDBNull(Container.DataItem("ITN_PRATE")), 0, FormatNumber(CDbl(Container.DataItem("ITN_PRATE")), CInt(hidRateRound.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False))%>' />
                                                        </td>
                                                        <td style="padding-left: 3%;">
                                                            <%#Container.DataItem("STC_DESC")%>
                                                        </td>
                                                        <td>
                                                            <%#Container.DataItem("USC_NAME")%>
                                                        </td>
                                                        <td>
                                                            <div id="DivCancel" title="Cancelled" class="cancel Legend LGShadow" style='<%#IIf(Container.DataItem("STC_CANCEL") = "Y", "display:block;cursor: pointer", "display:none;cursor: pointer")%>'>
                                                                CN                                                 
                                                            </div>
                                                            <div id="DivVerification" title="Verified" class="verified Legend LGShadow" style='<%#IIf(Container.DataItem("verified") = "Y", "display:block;cursor: pointer", "display:none;cursor: pointer")%>'>
                                                                VR                                                 
                                                            </div>
                                                        </td>
                                                        <td>
                                                            <div id="DivCancelled" title="Cancel" style='<%#IIf(Container.DataItem("STC_CANCEL") = "Y" Or Container.DataItem("verified") = "Y", "display:none;", "")%>'>
                                                                <asp:ImageButton ID="imgView" runat="server" ImageUrl="../Img/Clear.png" Class="NewButton" Style="padding: 1px;" CommandName="Delete" CommandArgument='<%#Container.DataItem("ST_SLNO")%>' ToolTip="Cancel" />
                                                            </div>
                                                        </td>
                                                    </tr>
                                                </ItemTemplate>
                                            </asp:Repeater>
                                        </table>

                                        <input type="hidden" id="hdnRowIDOnEdit" name="hdnRowIDOnEdit" value="">
                                        <input id="hidForEditRowId" type="hidden" runat="server" clientidmode="Static" value="" />
                                        <asp:HiddenField ID="hdnEditRowId" runat="server" ClientIDMode="Static" />
                                        <asp:HiddenField ID="hdnEditType" runat="server" ClientIDMode="Static" />
                                    </div>
                                    <div id="btnTbl" style="float: left">

                                        <asp:UpdatePanel runat="server" UpdateMode="Conditional">
                                            <ContentTemplate>

                                                <input type="button" runat="server" clientidmode="Static" id="btnSendtoaproval" visible="true" class="NewButton" value="Send to approval" style="padding: 1px; margin-left: 5px; height: 30px; width: 147px;" onclick="SendToApproval()" />
                                                <input type="button" runat="server" clientidmode="Static" id="btnApprove" class="NewButton" value="Approve" style="padding: 1px; margin-left: 5px; height: 30px; width: 75px;" onclick="bindApprovalResonControls(this)" />
                                                <input type="button" runat="server" clientidmode="Static" id="btnReject" class="NewButton" value="Reject" style="padding: 1px; margin-left: 777px; height: 30px; width: 75px;margin-top:-29px;" onclick="RejectAdjustment()" />
                                                <input type="button" runat="server" clientidmode="Static" id="btnNew" class="NewButton" value="Cancel" style="padding: 1px; margin-left: 3px; height: 30px; width: 75px;" onclick="if (!ClearAllItems()) return false" />

                                            </ContentTemplate>
                                            <Triggers>
                                                <asp:AsyncPostBackTrigger ControlID="rptResultGrid" />
                                            </Triggers>
                                        </asp:UpdatePanel>

                                    </div>
                                </div>
                            </div>
                            <div style="width: 99%; margin-top: 0.2%; color: #000; max-height: 415px; padding: 5px;   background-color:white; overflow-y: auto;display: none;" class="LGBorder" id="divNilStockBatches" runat="server">
                            <asp:Repeater ID="RptNilStock" runat="server">
                                    <ItemTemplate>
                                    </ItemTemplate>
                                </asp:Repeater>
                        </div>
                            <input type="button" id="btnDrawTable" value="Btndummy" style="display: none;" runat="server" />
                            <div style="width: 99%; margin-top: 0.2%; color: #000; max-height: 415px; padding: 5px; overflow-y: auto; display: none;" class="LGBorder" id="divNilStock" runat="server">
                        </div>

                            <input type="hidden" id="hdnReopenAdjDialog" value="N" runat="server" />
                            <div visible="false" id="divBackground" runat="server" style="display:none;" class="BGDiv">
                    </div>
                            <div class="alert LGShadow" style="visibility: hidden; color: black; width: 30%; border: 1px solid black;">

                                <div style="float: left; font-weight: bold; width: 99%; background-color: #e1e1e1; margin-left: -1px; margin-top: -1px; padding-left: 0.5%; color: #f37100;">
                                </div>
                                <div style="padding: 2%;">
                                    <br />
                                    <label style="font-weight: bold;">Reason for Cancellation of </label><span id="spnLabel2" style="font-weight: bold;"></span>

                                    <label style="font-weight: bold;">:</label>
                                    <br />
                                    <asp:TextBox ID="txtStockAdjRemarks" runat="server" Style="width: 92%; height: 50px; margin-top: 1%; text-align: left; resize: none; margin-left: 1%" MaxLength="100" TextMode="MultiLine" onkeypress="javascript:return checkTextAreaMaxLength(this,event,'100');" />
                                    <input type="button" id="btnCancelAdjustment" class="NewButton" runat="server" clientidmode="Static" value="Cancel" style="padding: 1px; margin-left: 103px; margin-top: 14px; height: 30px; width: 70px;" onclick="SendToryCA()" />
                                    <input type="button" id="btnTest" class="NewButton" runat="server" clientidmode="Static" value="Cancel" style="padding: 1px; margin-left: 403px; margin-top: 14px; height: 30px; width: 70px; display: none" onclick="SendToryCA()" />
                                </div>
                                <input type="button" id="btnCloseAlert" value="Close" />
                            </div>

                            <input type="hidden" id="hdnSlnoOnCancel" value="" />
                            <input type="hidden" id="HiddenField2" value="" />
                            <div id="divApprovalResonBox" style="height: 400px; width: 40%; margin-left: 25%; margin-top: 11%; display: none; z-index: 11; background-color: white;">
                                <div style="float: left; color: White; font-weight: bold; width: 98%; height: 24px; background-color: #e1e1e1; margin-left: -1px; margin-top: -1px;">
                                    <asp:ImageButton Style="border:none !important;margin-top:2px;margin-left:2px" ID="btnCloseRemarks" runat="server" ImageUrl="../Img/whiteclose.png" />
                                    <span style="display: inline; padding-left: 5px; font-size: 15px; color: #020f1c;">Remarks
                                    </span>
                                    <asp:ImageButton ID="imgBtnClosepopup" alt="" runat="server" OnClientClick="CloseApprovalPopup(); return false;" Style="float: right; padding: 2px; cursor: pointer; height: 16px; width: 16px;" ImageUrl="../Img/cross.png" AlternateText="Close" ToolTip="Close" />

                                </div>
                                <div id="div2" style="color: black; float: left; height: 351px; width: 100%;">
                                    <div id="div3" style="color: black; float: left; height: 351px; width: 100%; border-style: groove; border-width: 1px;">
                                        <div style="width: 100%; height: 92%; overflow: auto">
                                            <textarea id="txtApprovalResonBox" runat="server" style="width: 98%; height: 100%; margin-left: 3%;"></textarea>
                                        </div>
                                        <div style="height: 8%">
                                        </div>

                                    </div>

                                </div>

                            </div>
                        </div>
                        <div id="divBackgrnd" class="BGDiv MultiLang" style="display:none" runat="server" clientidmode="Static" visible="false">
                            <div style="color: black; width: auto;padding-left: 22%; padding-right: 22%; padding-top: 16%; padding-bottom: 18%;" class="ColorFF">
                                <div id="div4" style="color: black; width: auto;border:1px solid #000;" class="ColorFF popupdiv-outerborder">
                                    <div style="float: left; width: 100%;border-bottom:solid 2px #d87725;" class="ColorCC ContentHead">
                                        <asp:ImageButton ID="imgUnitPriceDecline" runat="server" ImageUrl="../Img/Icons/Close.png" Style="float: right; padding: 2px;" OnClientClick="$('#divBackgrnd').hide(); return false;" />
                                    </div>
                                    <div style="padding: 8%;">
                                        <asp:Label runat="server" class="LabelStyle">Instructions</asp:Label>
                                        <asp:Label runat="server" ID="lblMngerialMsg" class="LabelStyle" CssClass="field-Number"></asp:Label>
                                        <asp:Label runat="server" ID="lblUnitprice" class="LabelStyle" CssClass="field-Number"></asp:Label>

                                        <div id="divBasePrice" runat="server" visible="false">
                                            <asp:Label runat="server" class="LabelStyle">Base Price</asp:Label>

                                        </div>
                                    </div>

                                </div>
                            </div>

                        </div>
                        <div id="DivApproveReject" runat="server" style="z-index: 2000; width: 231%; background: #00000085; top: 0; left: -143%; height: 227%; position: fixed; display: none;overflow:auto">
                            <div style="padding-top: 15%; padding-left: 10%; padding-bottom: 15%; padding-right: 10%; background: #00000085; vertical-align: middle; position: absolute">
                                <div runat="server" id="Div5" style="width: 100%" class="popup LGBorder popupdiv-outerborder">
                                    <div style="float: left; width: 100.3%; background-color: #e1e1e1; margin-top: -6px; margin-left: -7px;">
                                        <div style="padding-top:4px;float: left;padding-left: 12px;width: 58%;padding-bottom: 6px;font-size: 20px;color: #9f6026;">
                                        </div>
                                        <asp:ImageButton ID="ImageButton1" CssClass="Img-CloseButton" TabIndex="105" Style="cursor: pointer; float: left; padding: 2px;height:6%; width: 5%; margin-top:4px; margin-left: 37%;" ImageUrl="~/Img/Icons/Close.png" runat="server" OnClientClick="$('#DivApproveReject').hide(); return false;" />
                                    </div>
                                    <br />
                                    <div id="DivApproveRejet1" runat="server" style="height: 87%; width: 100%; margin-top: 2%; margin-left: 1%;">
                                    </div>

                                    <br />
                                    <br />
                                    <br />
                                </div>
                            </div>

                        </div>
                        <div id="divCostCodeSelection" runat="server" style="z-index: 2000; width: 221%; background: #00000085; top: 0; left: -143%; height: 227%; position: fixed; display: none;overflow:auto">
                            <div style="padding-top: 8%; padding-left: 22%; padding-bottom: 25%; padding-right: 31%; background: #00000085; vertical-align: middle; position: absolute">
                                <div runat="server" id="DivCostcodes" style="width: 100%" class="popup LGBorder popupdiv-outerborder">
                                    <div style="float: left; width: 100.3%; background-color: #e1e1e1; margin-top: -6px; margin-left: -7px;">
                                        <div style="padding-top:4px;float: left;padding-left: 12px;width: 58%;padding-bottom: 6px;font-size: 20px;color: #9f6026;">
                                            Select Department
                                        </div>
                                    </div>
                                    <br />
                                    <div id="DivCostcodeSelection1" runat="server" style="height: 87%; width: 100%; margin-top: 2%; margin-left: 1%;">
                                    </div>

                                    <br />
                                    <br />
                                    <br />
                                </div>
                            </div>

                        </div>
                        <div id="Div9" runat="server" style="z-index: 2000; width: 231%; background: #00000085; top: 0; left: -143%; height: 227%; position: fixed; display: none;overflow:auto">
                            <div style="padding-top: 15%; padding-left: 10%; padding-bottom: 15%; padding-right: 10%; background: #00000085; vertical-align: middle; position: absolute">
                                <div runat="server" id="Div10" style="width: 100%" class="popup LGBorder popupdiv-outerborder">
                                    <div style="float: left; width: 100.3%; background-color: #e1e1e1; margin-top: -6px; margin-left: -7px;">
                                        <div style="padding-top:4px;float: left;padding-left: 12px;width: 58%;padding-bottom: 6px;font-size: 20px;color: #9f6026;">
                                        </div>
                                        <asp:ImageButton ID="ImageButton2" CssClass="Img-CloseButton" TabIndex="105" Style="cursor: pointer; float: left; padding: 2px;height:6%; width: 5%; margin-top:4px; margin-left: 37%;" ImageUrl="~/Img/Icons/Close.png" runat="server" OnClientClick="$('#Div9').hide(); return false;" />
                                    </div>
                                    <br />
                                    <div id="Div11" runat="server" style="height: 87%; width: 100%; margin-top: 2%; margin-left: 1%;">
                                        <input id="testitem0btn" runat="server" clientidmode="Static" style="height: 37px; padding: 9px; margin-top: 11px; margin-left: 16px; margin-bottom: 6px;background-color:#8DB2E3; color:#2B65AD" type="button" value="In progress" class="NewButton" onclick="RedirectAdjustmentScreenMain()" />
                                    </div>

                                    <br />
                                    <br />
                                    <br />
                                </div>
                            </div>

                        </div>
                    </td>

                    <td style="width: 2%"></td>
                    <td id="Photo" runat="server" style="width: 11%; vertical-align: top; text-align: center; padding-left: 1%;"
                        clientidmode="Static">
                        <div style="vertical-align: top; padding-top: 2.8%;">
                            <img id="Img1" runat="server" alt="" src="../Img/Photo.gif" style="height: 160px; width: 160px;" />
                        </div>
                        <div style="margin-left: 10%; padding-top: 4%; text-align: left;">
                            <label id="lbl_acstock" style="font-weight: bold; float: left; margin-top: 2%; font-family: Segoe UI; font-size: 10pt;"
                                title="A/C Stock" clientidmode="Static">
                                A/C Stock</label>&nbsp;&nbsp;:<label id="lblACstock" style="color: #FF0000; margin-left: 2.3%; font-family: Segoe UI; font-size: 10pt;"
                                    clientidmode="Static">Nil</label>
                        </div>
                    </td>

                </tr>

            </table>
            <br />

           <table id="PrintTable" runat="server" style="width: 98%; float: left; margin-left: 5px;"
                class="table" clientidmode="Static">
                <tbody>
                    <tr>

                        <td>

                            <div class="printLandScape">
                                <div style="font-family: verdana; font-size: 11px; text-align: center; font-weight: bold;">
                                    <br />
                                    <asp:Label ID="FacilityName1" runat="server"></asp:Label><br />
                                    <asp:Label ID="FacilityAddress1" runat="server"></asp:Label><br />
                                    <asp:Label ID="FacilityAddress2" runat="server"></asp:Label><br />
                                    <asp:Label ID="FacilityAddress3" runat="server"></asp:Label><br />
                                    Multiple Item Stock Adjustment                                 
    
                                    Print Date: <span id="printDate" runat="server" clientidmode="Static"></span>&nbsp;&nbsp;&nbsp;&nbsp;<br />
                                </div>
                                <div style="text-align: left; float: left; margin-left: 4px;">
                                    Dept: <span id="hdnSspName" clientidmode="Static" runat="server"></span>
                                </div>
                                 <div style="text-align: right;padding-right:1%;padding-bottom:9px;">
                                    From : <span id="hdnComPeriod" clientidmode="Static" runat="server"></span>&nbsp;&nbsp;&nbsp;&nbsp;
                                    To : <span id="hdnTos" clientidmode="Static" runat="server"></span>&nbsp;&nbsp;&nbsp;&nbsp;
                                </div>
                                <div style="float: left; width: 97%; -webkit-print-color-adjust: exact; margin-left: 8px">
                                    <div class="printDarkDiv">
                                        <asp:Label ID="lblReferenceNo" runat="server" Text="" ClientIDMode="Static"></asp:Label>
                                        <br />
                                        <br />
                                    </div>
                                    <div style="width: 100%; text-align: left; background: #E1E1E1; -webkit-print-color-adjust: exact;">
                                        <div style="width: 6%; text-align: left; float: left; padding-top: 1px; padding-bottom: 1px;  margin-left: 0%;" class="bold">
                                            <label id="Label1hdr">SN</label>
                                        </div>
                                        <div class="tdDateHdrDiv" style="text-align: left;    margin-left: -1%;	">
                                            <label id="Label25hdr">Date</label>
                                        </div>
                                        <div class="tdItemNameHdrDiv" style="text-align: left;    margin-left: -5%;	">
                                            <label id="Label3hdr">Item Code</label>
                                        </div>
                                        <div class="tdItemNameHdrDiv" style="text-align: left;  margin-left: -25%;">
                                            <label id="Label4hdr">Item Name</label>
                                        </div>
                                        <div class="tdBatchNoHdrDiv" style="text-align: left;   margin-left: -7%;">
                                            <label id="Label5hdr">Batch No.</label>
                                        </div>

                                        <div class="tdqtyhdrDiv" style="text-align: left;   ">
                                            <label id="Label52hdr">QTY</label>
                                        </div>
                                        <div class="tdReturnHdrDiv" style="text-align: left;   margin-left: -7%;">
                                            <label id="Label6hdr">Value</label>
                                        </div>
                                        <div class="tdValueHdrDiv" style="text-align: left; ">
                                            <label id="Label7hdr">Type</label>
                                        </div>

                                        <div class="tdValueHdrDiv" style="text-align: left;    margin-left: -11%;	">
                                            <label id="Label2hdr">Status</label>
                                        </div>
                                    </div>
                                </div>
                                <div id="PrintItemTable" runat="server" style="width: 1083px; margin-left: 0%; text-align: left; float: left;">
                                    <div style="width: 100%; margin-left: 0%; text-align: left; float: left; margin-left: 6px;">
                                        <div style="width: 4%; text-align: left; float: left;">
                                            <label id="Label37hdr"></label>
                                        </div>

                                        <div class="boldunderline" style="width: 4.2%; float: left;  margin-left: -1%;">
                                            <div class="tdItemCodeHdrDiv" style="width: 21%; float: left; margin-left: 45%; padding-left: 29px; margin-left: 11px; margin-top: 2px; overflow: hidden; white-space: nowrap; width: 20%">
                                                <label id="tdItemCodehdr"></label>

                                            </div>
                                        </div>

                                        <div class="tdtext" style="width: 10.4%; float: left; margin-left: 25%; ">
                                            <div class="tdValueHdrDiv" style="float: left; border-bottom: 0px; padding-left: 5px; overflow: hidden; white-space: nowrap; width: 100%">
                                                <label id="Labelrowbreak"></label>
                                            </div>
                                        </div>
                                        <div class="tdtext" style="width: 5%; float: left; margin-left: 24%;">
                                            <div class="tdQtyHdrDiv" style="float: left; border-bottom: 0px; padding-left: 5px; overflow: hidden; white-space: nowrap; width: 100%">
                                                <label id="Labeltdremarks"></label>
                                            </div>
                                        </div>
                                    </div>

                                    <div style="width: 100%; text-align: left; float: left;">
                                        <br />
                                        <tr id="Tr4" runat="server" style="margin-left: 25%" class="nestedtable">
                                            <asp:Repeater ID="rptrPrint" runat="server">
                                                <ItemTemplate>
                                                    <tr id="trItm0">

                                                        <div style="width: 6%; text-align: left; float: left;padding-top:1px;padding-bottom:1px;" class="bold text-center">
                                                            <label id="Label1" runat="server">
                                                                <%# Convert.ToString(Container.ItemIndex + 1) %></label>
                                                        </div>
                                                        <td class="innergridtdOutline" style="width: 10%;">
                                                            <%#Convert.ToDateTime(Container.DataItem("STD_DATE").ToString).ToString("dd/MM/yyyy hh:mm tt")%>
                                                        </td>
                                                        <div style="width: 13%; text-align: left; float: left;">
                                                            <label id="Label25" runat="server"><%#Container.DataItem("ITC_itemcode").ToString%></label>
                                                        </div>
                                                        <br />

                                                        <td class="innergridtdOutline" style="width: 30%;"><%#Container.DataItem("ITC_DESC").ToString%></td>
                                                        <div style="width: 10%; text-align: left; float: left;">
                                                            <label id="Label3" runat="server"><%# If(Not IsDBNull(Container.DataItem("ITC_BATCHNO")), Container.DataItem("ITC_BATCHNO"), "")%></label>
                                                        </div>

                                                        <div style="width: 9%; text-align: left; float: left;">
                                                            <label id="Label52" visible="false" runat="server"><%#Container.DataItem("ITN_QTY")%></label>
                                                            <label id="litQty" runat="server"></label>
                                                        </div>

                                                        <div style="width: 8%; text-align: left; float: left;">
                                                            <label id="Label6" runat="server"><%#Container.DataItem("ITN_PRATE").ToString%></label>
                                                        </div>
                                                        <div style="width: 8%; text-align: left; float: left;">
                                                            <label id="Label7" runat="server"><%#IIf(Container.DataItem("ITC_TYPE") = "E", "Excess", IIF(Container.DataItem("ITC_TYPE") = "S", "Short", IIf(Container.DataItem("ITC_TYPE") = "M", "Moved", String.Empty)))%></label>
                                                        </div>

                                                        <div style="width: 8%; text-align: left; float: left;">
                                                            <label id="Label26" runat="server"><%#Container.DataItem("STC_DESC").ToString%></label>
                                                        </div>
                                                    </tr>

                                                </ItemTemplate>

                                            </asp:Repeater>

                                        </div>

                                    </div>
                                    <div style="width: 100%; text-align: left; float: left;">
                                        <div style="border-bottom: 1px solid Black; width: 100%; margin-top: 7px;">
                                        </div>
                                        <div style="text-align: right;">
                                            Total Amount : <label style="float: right;border: 1px solid #000;padding: 0px 13px;" id="litTotAmt" runat="server"></label>
                                        </div>
                                       
                                    </div>

                                    <div style=" position:fixed; margin-top:125px; width: 100%; text-align: left; float: left; page-break-after: always;">
                                    </div>
                                </div>
                            </div>

                        </td>
                    </tr>
                </tbody>
            </table>
            <div id="divHistory" runat="server" clientidmode="Static">

                <asp:UpdatePanel ID="updPnlSearchTbl" runat="server" UpdateMode="Conditional">
                    <ContentTemplate>
                        <div id="Div3lbl" style="text-align: left; margin-left: 6px;">
                                                     <span id="Span1" runat="server" class="UserName" style="cursor: default; margin-left: 10px; padding-right: 25px;">From</span>
                                                    <input type="text" runat="server" style="width: 8.5%;" onclick="javascript: NewCal1('txtFrmDate', 'ddmmyyyy')"
                                                id="txtFrmDate" readonly="" />
                                                    <span id="Span2" runat="server" class="UserName" style="cursor: default; margin-left: 10px; padding-right: 25px;">To</span>
                                                    <input type="text" runat="server" style="width: 8.5%;" onclick="javascript: NewCal1('txtToDate', 'ddmmyyyy')"
                                                id="txtToDate" readonly="" />
                                                <input id="btnSearchHistory" runat="server" class="NewButton" tabindex="3"
                                                type="button" value="Show" style="padding: 1px; margin-left: 5px; height: 30px; width: 100px;" />
                            &nbsp;&nbsp;&nbsp;
                        </div>

                        <div id="Div1" runat="server" style="margin-left: 1%;">
                            <table>
                                <tr id="trHead" runat="server" style="background-color: #FFF7F7;">

                                    <th runat="server" style="display: none">SlNo.</th>
                                    <th runat="server" style="display: none">Date Time</th>
                                    <th runat="server" style="display: none">Visit Id</th>
                                    <th runat="server" style="display: none">Item Code</th>
                                    <th runat="server" style="display: none">Description</th>
                                    <th style="text-align: left; width: 7%; display: none;">Pack</th>
                                    <th style="text-align: left; width: 10%; display: none;">Batch</th>
                                    <th style="text-align: left; width: 8%; display: none;">Expiry</th>
                                    <th style="text-align: left; width: 5%; display: none; text-align: right">Unit Qty
                                    </th>
                                    <th style="text-align: right; width: 5%; display: none;">Unit Price
                                    </th>
                                    <th style="text-align: left; width: 6%; display: none;">Type</th>
                                    <th style="text-align: left; display: none;">Remark</th>
                                    <th style="text-align: left; width: 8%; display: none;">User</th>
                                    <th style="text-align: left; width: 6%; display: none;">Dept</th>
                                </tr>
                                <tr runat="server">
                                    <asp:Literal ID="litHist" runat="server"></asp:Literal>

                                </tr>
                            </table>
                        </div>
                        <asp:HiddenField ID="hidQty" runat="server" />
                        <asp:HiddenField ID="hdnGrid" runat="server" />
                        <asp:HiddenField ID="hdnDoseItemPopup" runat="server" />
                        <input type="hidden" id="hidRateRound" runat="server" name="hidRateRound" clientidmode="Static" />
                        <input type="hidden" id="hidQtyRound" runat="server" name="hidQtyRound" clientidmode="Static" />
                    </ContentTemplate>
                </asp:UpdatePanel>

            </div>
            <script src="<%=ResolveUrl("~/JSFiles/CASItemSearch.js")%>"></script>
            <div id="tblSearchDetails" style="display: none;">
                <input type="Button" runat="server" style="display: none" id="btnSearchDetails" />
                <div id="divTransparent" class="MDClass Class" style="position: absolute; top: 0; left: 0; height: 100%; width: 100%; z-index: 0; background-color: black; opacity: 0.6; -moz-opacity: 0.5; filter: Alpha(opacity=60)">
                </div>
                <div id="divNeworec" style="display: inline; left: 355.5px; position: absolute; top: 403.5px; background: white; border: 2px solid #A5A5A5; height: auto; width: auto; border-radius: 0px 0px 0% 0%; -moz-border-radius: 0px 0px 0% 0%; -webkit-border-radius: 0px 0px 0% 0%;">
                    <iframe id="IframeNew" class="MDClass"></iframe>
                </div>
                <asp:HiddenField ID="PhysicalLocationChangeItemCode" runat="server" />
                <asp:HiddenField ID="PhysicalLocationChangeDeptCode" runat="server" />

            </div>
            <asp:HiddenField ID="hdnPhysicalLoc" runat="server" />
            <asp:HiddenField ID="hdnTotalStock" runat="server" />
            <input type="hidden" id="hdnPrintGrid" name="hdnPrintGrid" value="N" runat="server" clientidmode="Static" />
            <input type="hidden" id="hdnCanAddNewItem" name="hdnCanAddNewItem" value="N" runat="server" clientidmode="Static" />
             <% Sender.Append(GetPageHelpContent("Store_MultipleItemStockAdjustment"))%>
        </ContentTemplate>
    </asp:UpdatePanel>

</asp:Content>

<asp:Content ID="Content1" ContentPlaceHolderID="cphSearchPats" runat="Server">
</asp:Content>
