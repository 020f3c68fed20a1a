<%@ Page Language="VB" AutoEventWireup="false" CodeFile="RefundSearch.aspx.vb" Inherits="OP_RefundSearch" %>

<!DOCTYPE html>
<html>
<head>
    <link href="../LH/CAS.css" rel="stylesheet" type="text/css" />
    <script src="../LH/Js/CAS.js" type="text/javascript"></script>
    <script src="../Scripts/jquery.min.js" type="text/javascript"></script>
    <script src="../Scripts/jquery-ui.min.js" type="text/javascript"></script>
    <link href="../Scripts/jquery-ui.min.css" rel="stylesheet" type="text/css" />
    <script type="text/javascript">
        $(document).ready(function () {
            $('body').on('click', '#grdPatients tr', function () {
                $('#grdPatients tr').removeClass("row_selected");
                $(this).addClass('row_selected');
            });
            $('body').on('dblclick', '#grdPatients tr', function SetValueToPage(e) {
                var sta = $(".row_selected").find('#rfslno').data("rfslno");
                if (sta != undefined) {
                    window.parent.$("#CallingPageDiv").attr('src', "../OP/AdvanceRefund.aspx?RfSlno=" + sta + "&Module=" + '<%=HttpUtility.JavaScriptStringEncode(Request("Module"))%>');
                   
                }

            });



            $('body').on('click', '#btnDialogClose,#btnclose', '', function () {
                window.parent.$("#CallingPageDiv").attr('src', "../OP/AdvanceRefund.aspx?Module=" + '<%=HttpUtility.JavaScriptStringEncode(Request("Module"))%>');
            });
        });
        
    </script>
</head>
<body class="body">
    <form id="frmPatientSearch" runat="server">
    <asp:scriptmanager id="ScriptManger1" runat="server">
    </asp:scriptmanager>
   
                <div id="SummaryDiv" style="height: 500px; width: 100%; padding: 3px;margin-top: 35px;box-sizing:border-box;">
                    <input type="hidden" id="hidHeight" runat="server" />
                     <asp:updateprogress id="UpdateProgess1" runat="server">
                <progresstemplate>
                <div class="divLoadStatus" style="top: -35px;">
                    Processing.. Please Wait...</div>
            </progresstemplate>
            </asp:updateprogress>

        <asp:updatepanel id="UpdatePanel1" runat="server" updatemode="Conditional">
            <contenttemplate>

                <div id="PatientSearch" runat="server" style="box-sizing:border-box;width:100%;">

                               <input type="text" class="input_single " runat="server" id="txtPatientID" autofocus="" value="" placeholder="Patient ID" maxlength="10" />
                                    Patient Name<input type="text" class="input_single" runat="server" id="txtPatientName" value="" placeholder="3 characters are needed" maxlength="100" />
                                    Refund #<input type="text" class="input_single" onkeypress="return numOnly(event)" runat="server" id="txtRefund" placeholder="Refund #" value="" maxlength="6" />
                                    Refund Date<input type="text" class="input_single" runat="server" id="txtRefdate" value="" placeholder="Refund Date" maxlength="10" />
                                    Advance #<input type="text" class="input_single" runat="server" id="txtAdvno" value="" placeholder="Advance #" maxlength="6" onkeypress="return numOnly(event)" />
                                    <input type="hidden" runat="server" id="hdnpage" />
                                    <asp:Button ID="btnPatientSearch" runat="server" CssClass="NewButton" 
                        Text="Search[Alt+R]"  UseSubmitBehavior="true"  ToolTip="Search Refund" Style="height: 30px; min-width: 100px; "/>                                    
                                    <button id="btnClear" runat="server" type="button" accesskey="C" title="Clear" class="NewButton" style="height: 30px; min-width: 100px;margin-left: 1%;">
                                        Clear [Alt+C]</button>

            </div>
             
                <!--End of Search Div-->
                
                <div id="SearchListDiv" runat="server" style="margin-top: 3px; height: 90%; 
                    overflow: auto;box-sizing:border-box;width:100%;padding:0px; " class="LGBorder">
                 
                    <asp:gridview id="grdPatients" runat="server" cssclass="CommonTable dataTable grdPatient" 
                        borderstyle="None" cellspacing="0" 
                        cellpadding="0" allowpaging="True" autogeneratecolumns="False" pagesize="10" gridlines="None" width="100%" style="margin-top: 0px;">
                         <rowstyle height="22px" />
                         <alternatingrowstyle height="22px" />
                        <pagersettings mode="NumericFirstLast" firstpagetext="First" nextpagetext="Next" 
                            previouspagetext="Prev." lastpagetext="Last" />
                        <pagerstyle cssclass="pgr" />
                         <Columns>
                             <asp:TemplateField HeaderText="Sl#" HeaderStyle-HorizontalAlign="Left" HeaderStyle-Width="3%">
                                 <ItemTemplate>
                                    <%# grdPatients.PageIndex * grdPatients.PageSize + Container.RowIndex + 1 %>
                                </ItemTemplate>
                             </asp:TemplateField>
                             <asp:BoundField DataField="RFD_DATE" HeaderText="Refund Date" HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left" HeaderStyle-Width="15%" />
                             <asp:BoundField DataField="rf_no" HeaderText="Refund#" HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left" />
                             <asp:BoundField DataField="AR_NO" HeaderStyle-Width="10%" HeaderText="Advance#" HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left" />
                             <asp:BoundField DataField="PT_NO" HeaderStyle-Width="10%" HeaderText="Patient ID" HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left" />
                             <asp:TemplateField HeaderText="Patient Name" HeaderStyle-Width="40%">
                                 <ItemTemplate>
                                 <input id="rfslno" type="hidden"  data-rfslno='<%# Eval("RFC_SLNO") %>' class ="noclass" />
                                    <asp:Label ID="PTC_PTNAME" runat="server" CssClass="spnPatientName"
                                     Text='<%#: Eval("SAC_ALIAS").ToString.Replace(".","") & ". " & Eval("PTC_PTNAME") %>'></asp:Label>
                                </ItemTemplate>
                                <HeaderStyle HorizontalAlign="Left" />
                                <ItemStyle HorizontalAlign="Left" CssClass="PInfoTd" />
                            </asp:TemplateField>
                             <asp:BoundField DataField="RFN_AMT" HeaderText="Refund Amount" HeaderStyle-Width="15%" HeaderStyle-HorizontalAlign="Left" HeaderStyle-CssClass="Amount" ItemStyle-CssClass="Amount" ItemStyle-HorizontalAlign="Right" />
                             <asp:BoundField DataField="ARN_AMOUNT" HeaderText="Advance Amount" HeaderStyle-Width="15%" HeaderStyle-HorizontalAlign="Left" HeaderStyle-CssClass="Amount" ItemStyle-CssClass="Amount" ItemStyle-HorizontalAlign="Right" />
                             <asp:TemplateField HeaderText="Status" HeaderStyle-Width="10%">
                                 <ItemTemplate><%# IIf(Container.DataItem("rfc_cancel") = "Y", "<span id='lbCan' class='Legend Priority' style='float:center;background-color:gold;color:Black;'><b>Cancelled</b></span>", "")%>                                                     
                                         </ItemTemplate>
                                 <HeaderStyle HorizontalAlign="Left" />
                                 <ItemStyle HorizontalAlign="Left" CssClass="PInfoTd" />
                             </asp:TemplateField>
                         </Columns>
                    </asp:gridview>
                     
                </div>
              
                
            </contenttemplate>
                <triggers>
                <asp:AsyncPostBackTrigger ControlID="btnPatientSearch" EventName="Click" />
                <asp:AsyncPostBackTrigger ControlID="btnClear" EventName="ServerClick" />
            </triggers>
        </asp:updatepanel>
        
    </div>
   
    </form>
</body>
</html>
