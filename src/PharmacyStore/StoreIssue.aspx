<%@ Page Language="VB" AutoEventWireup="false" CodeFile="StoreIssue.aspx.vb" Inherits="PharmacyStore_StoreIssue" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">

<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <title>Ellíder :: Pharmacy Store - Easy Billing Hosptial Management System</title>
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet"
        type="text/css" />
    <link href="../CSS/OPStyle.css" rel="stylesheet" type="text/css" />
    <script src="../JsFiles/jquery.1.9.0.min.js" type="text/javascript"></script>
    <script src="../JsFiles/jquery-ui-1.10.0.custom.min.js" type="text/javascript"></script>
    <script src="../jqueryalert/jquery.alerts.js" type="text/javascript"></script>
    <link href="../jqueryalert/jquery.alerts.css" rel="stylesheet" type="text/css" />
     <style type="text/css">
       .AddButton
        {
            background-color: #6C8C49;
            color: white;
            cursor: pointer;
            font: icon;
            font-weight: bold;
            padding: 5px;
            margin: 5px;
            float: right;
        }
        .SmallButton
        {
            width: 7%;
            margin-top: 6.5%;
        }
        </style>
    <%--Search script--%>
    <script type="text/javascript">
        function GetSearchUrl(ControlID, sCurWord) {
            var RequestUrl = "";
            switch (ControlID) {
                case "txtitems":
                    RequestUrl = "../OP/OPAjaxRequest.aspx?ReqType=OP_RPItem&MhCode=" + '<%=Session("HoCode")%>' + "&searchval=" + escape(sCurWord);
                             break;
                         case "txtCustomer":
                             RequestUrl = "../OP/OPAjaxRequest.aspx?ReqType=OP_RPCustomer&MhCode=" + '<%=Session("HoCode")%>' + "&searchval=" + escape(sCurWord);
                    break;
            }
            return RequestUrl;
        }

        var StoreHoCode = '<%=Session("HoCode")%>';
        var OutletHoCode = '<%=Session("HoCode")%>';
        var StoreCounter = '<%=Session("StoreCounter")%>';
    </script>
    <script type="text/javascript">
        var TaxSettings = []; var DefExpdays = 0; var StudyServiceCode = "";
        var BarChar = 0;

        function pageLoad() {


            var date = new Date();

            var prevDate = new Date(date).addDays(-2);
            document.getElementById("txtissudate").value = ToServerDate(prevDate);
            $.ajaxSetup({ cache: false });

            $("#txtbarcode").focus();

            $("#txtbarcode").bind("keydown", function (event) {

                // track enter key
                var keycode = (event.keyCode ? event.keyCode : event.which);
                if (keycode == 13) { // keycode for enter key
                    var reqStore = document.getElementById('ReqStore');
                    if (reqStore != null && reqStore.value == "1") {
                        if (document.getElementById('lblissueno').innerHTML == "" || document.getElementById('lblissueno').innerHTML == "-") {
                            ValidationWindow(" Item cannot be Entered <br /> Requistions not choosed", "Message");
                            document.getElementById('txtbarcode').value = "";
                            $('#txtbarcode').focus();
                            return false;
                        }

                    }
                    if ((/CUS/gi.test($('#txtbarcode').val()) == true) && $('#txtbarcode').val().length == 8) {
                        return true;
                    }
                    if ($('#txtbarcode').val().length > 0) {
                        IsItemAdded()

                        return false;
                    }
                    else {
                        return false;
                    }
                }

            });

            $("#txtreqno").bind("keydown", function (event) {
                var keycode = (event.keyCode ? event.keyCode : event.which);
                if (keycode == 13) { // Enter searches the requisition
                    $("#btnsearch").click();
                    return false;
                }
            });

            $("#btnshow").bind("click", function () { // Show views the saved issue in Issue #
                document.getElementById("hdnsislno").value = document.getElementById("txtissueno").value;
                $("#btnView").click();
            });
        }



        function IsItemAdded() {
            var barcode = document.getElementById('txtbarcode').value
            if ($('#btnSave').val() == "Save" && document.getElementById("btSave").disabled == false) {

                return false;

            }


            var rowCount = $("#gvStoreitem tr").length;
            if (rowCount <= 1) return;

            $("#gvStoreitem tr").each(function (i) {
                if ($("#gvStoreitem tr th").length == 10) {
                    if (barcode != "" && $(this)[0].cells[1].innerText == barcode) {
                        if ($('#' + $(this)[0].cells[9].getElementsByTagName("INPUT")[0].id).attr("type") != undefined && $('#' + $(this)[0].cells[9].getElementsByTagName("INPUT")[0].id).attr("type") == "TEXT") {
                            if (parseFloat($('#' + $(this)[0].cells[9].getElementsByTagName("INPUT")[0].id).val()) > 0) {

                            }
                            else {
                            }
                        }
                    }
                }
            });
        }
        function dowloadbarcode(time) {
            var r = document.getElementById("rptbarcode");
            if (r != null) {
                if (time == 1000) {
                    r.setAttribute("src", "../uploads/EBarCode/barcode0.png");

                }
                else if (time == 2000) {
                    r.setAttribute("src", "../uploads/EBarCode/barcode1.png");

                }
                else if (time == 3000) {
                    r.setAttribute("src", "../uploads/EBarCode/barcode2.png");

                } else {
                    r.setAttribute("src", "../uploads/EBarCode/barcode.png");

                }

            }
        }


        Date.prototype.addDays = function (d) {
            this.setDate(this.getDate() + parseInt(d));
            return this;
        };

        // Shows a warning or message in the page's message area.
        function ShowError(title, message) {
            var divMessage = document.getElementById("divMessage");
            divMessage.innerHTML = title + ": " + message;
            divMessage.style.display = "block";
        }

        function ValidationWindow(message, title) {
            ShowError(title, message);
        }

        // After a saved issue is shown: the issue date box picks its date from a calendar.
        function dateload() {
            $("#txtissudate").datepicker({ dateFormat: "dd/mm/yy" });
        }

        // A date as the server writes it, dd/MM/yyyy.
        function ToServerDate(date) {
            return ("0" + date.getDate()).slice(-2) + "/" + ("0" + (date.getMonth() + 1)).slice(-2) + "/" + date.getFullYear();
        }

        function IsExpDate(txtbox) {

            var object = new Date();
            var rightnow = ToServerDate(object);

            var stf = txtbox;
             
            var argType = typeof (txtbox);
            if (argType == "object")
                stf = new Date(txtbox.value);
            if (argType == "number")
                stf = new Date(txtbox);


            if (new Date(rightnow) > new Date(stf)) {
                ValidationWindow(lblItemName.innerHTML + " Batch #" + txtbatch.value + "has Expired on " + txtexpiry.value, "Message");
                if (argType == "object")
                    txtbox.value = "";
                return false;
            }
            else
                return true;
        }
       
    </script>
</head>
<body>
    <div id="head">
    </div>
    <div id="form">
    </div>
    <form id="form1" runat="server">
    <asp:ScriptManager ID="ScriptManager1" runat="server">
    </asp:ScriptManager>
   
    <asp:UpdateProgress ID="divLoadMessage" runat="server">
            <ProgressTemplate>
                <div class="divNormalMessage">
                    Processing.. Please Wait...</div>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <div id="divMessage" class="divNormalMessage" style="display: none">
        </div>
           <asp:UpdatePanel ID="UpdatePanel1" runat="server">
            <ContentTemplate>
   
    <div>
       <div style="text-align: center;" class="LGHead">
            
          <div style="color:red;">Store Issue</div> 
                                </div><div>
                    <label id="lblissueno" class="HighlightValue" runat="server" style="margin-right: 5%;">000165 </label>
                <input type="hidden" id="hdnratetype" runat="server" value="" />
                   <input type="hidden" id="hdnoucstock" runat="server" value="" />
                    Issue Date :
                    <label id="lblissuedate" class="HValue" runat="server">22/1/2015</label>
                     Outlet :
                    <label id="lbloutlet" class="HValue" runat="server" visible="false"></label>
                     <input type="hidden" id="hdnoucode" runat="server" value="" />
                      <input type="hidden" id="hdnfinyear" runat="server" value="" />
                      <input type="hidden" id="hdnreqfull" runat="server" value="" />
                      <input type="hidden" id="hdnsislno" runat="server" value="" />
                    </div>

                      <!-- Patient Informations !--->
                <div id="PatientDataDiv" runat="server" class="LGShadow LGBorder">
               <label style="margin-left: 3%;margin-right: 1%;">  Req#</label>
                  <input type= "text" name="txtreqno" type = "text" id="txtreqno" runat="server"  
                           style="width: 12%;margin-right: 1%;margin-left: 1%;" autocomplete="off" class="Mandatory" />
                   <input type="hidden" id="hdnsrslno" runat="server" value="" />
                 Req.date
                                <input type="text" name="txtreqdate" runat="server" type="text" id="txtreqdate" style="width: 8%;margin: 1% 7% 1% 0%;"
                                    autocomplete="off" disabled="disabled" />
                                    Manual Indent#
                                 <input type="text" name="txtindent" runat="server" type="text" id="txtindent" style="width: 19%;margin: 1% 2% 1% 1%;"
                                    autocomplete="off"/>
                               
                                    <div id="dvNetRefundable" >
                                        <asp:Label ID="lblcancel" Style="color: red;font-size: 16px;" Text="Cancelled" Visible="false" runat="server"></asp:Label>
        <table style="width:100%;border:none;" align="left">
            <tr>
                <td>
               Issued Qty
                    <label id="lbltotissue" runat="server" class="lblRefundSumaryHdr" style="font-size: 25px;color: red;font-weight: bold;">0</label>
                </td>
                <td id="NetPatientRefundable">
               Amount
                    <label id="lblamount" runat="server" class="lblRefundSumaryHdr" style="font-size: 25px;color: red;font-weight: bold;">0.0</label>
                </td>
            </tr>

            </table> 

                
                </div>
                                <br />
                                Recieved By
                                 <input type="text" name="txtrecieve" runat="server" type="text" id="txtrecieve" style="width: 26%;margin: 0% 5% 1% 2%;"
                                    autocomplete="off" class="Mandatory " />
                                     <label style="margin-left: 2%;">Issued By</label> 
                                      <input type="text" name="txtissuedby" runat="server" type="text" id="txtissuedby" style="width: 13%;margin-left: 3.5%;"
                                    autocomplete="off" class="Mandatory " />
                                  
                </div>
            
                <div class="LGShadow LGBorder">
                    <table style="width: 100%;">
                    <tr>
                     <td style ="width :5%;">
                    barcode
                    </td>
                     <td>
                     <input type="text" name="txtbarcode" runat="server" id="txtbarcode" style="width: 85%;"
                        autocomplete="off" />
                    </td>
                     <td style ="width :5%;">
                    item
                    </td>
                     <td>
                     <input type="text" name="txtitems" runat="server" id="txtitems" style="width: 66%;"
                        autocomplete="off" disabled="disabled" />
                    </td>
                    </tr>
                    </table>
                </div>
              
                <!-- Billing Grid Information !--->
                <div id="BillingGridDiv" runat="server" class="LGShadow LGBorder">
                <h1>Requested Items  <span class ="spItemqty " style ="margin-left :32%;">Prev.Issued Qty:<span id="spprevqty" runat="server"></span></span><span class ="spItemqty ">Balance Qty:<span id="spbalqty" runat="server"></span></span><span class ="spItemqty ">Qty in Pack:<span id="spqtpack" runat="server"></span></span><span class ="spItemqty ">Qty in Box:<span id="spqtbox" runat="server"></span></span></h1>
                 

                    <asp:GridView ID="gvStoreitem" Width="100%" CssClass="CommonTable dataTable" runat="server"
                        AllowSorting="True" AutoGenerateColumns="False" CellPadding="4" GridLines="None">
                        <Columns>
                         <asp:TemplateField HeaderText="Slno#"  ItemStyle-HorizontalAlign="Center" >
                                <ItemTemplate>
                 <%#Convert.ToString(Container.DataItemIndex + 1, CultureInfo.CurrentCulture)%>
                </ItemTemplate>
                         </asp:TemplateField>
                             
                            <asp:BoundField DataField="barcode" HeaderText="Barcode" />
                            <asp:BoundField DataField="ITC_DESC" HeaderText="Item"   HtmlEncode="false" HtmlEncodeFormatString = "false" />
                            <asp:BoundField DataField="batch" HeaderText="Batch#" HeaderStyle-CssClass="itemalign " ItemStyle-CssClass="itemalign " />
                            <asp:BoundField DataField="expiry" HeaderText="Expiry Date"
                                HeaderStyle-CssClass="itemalign " ItemStyle-CssClass="itemalign " />
                            <asp:BoundField DataField="qoh" HeaderText="QOH" HeaderStyle-CssClass="itemalign " ItemStyle-CssClass="itemalign " />
                            <asp:BoundField DataField="pqoh" HeaderText="P QOH" HeaderStyle-CssClass="itemalign " ItemStyle-CssClass="itemalign " />
                              <asp:BoundField DataField="SRN_QTY" HeaderText="Req.Qty" HeaderStyle-CssClass="itemalign " ItemStyle-CssClass="itemalign " />
                            <asp:TemplateField HeaderText="Iss Qty" HeaderStyle-CssClass="itemalign " ItemStyle-CssClass="itemalign ">
                                <ItemTemplate>
                 <asp:TextBox ID="txtrefundqty" runat="server" CssClass="itemalign " AutoPostBack="true"
                                        Text='<%#Convert.ToString(Container.DataItem("issueqty"), CultureInfo.CurrentCulture)%>'
                                        OnTextChanged="txtrefundqty_TextChanged"></asp:TextBox>
                <input type="hidden" id="hdnitemcode" type="hidden" runat="server"
                                        value='<%#Convert.ToString(Container.DataItem("IT_CODE"), CultureInfo.CurrentCulture)%>' />
                 <input type="hidden" id="hdnsupqty" type="hidden" runat="server"
                                        value='<%#Convert.ToString(Container.DataItem("SRN_SUPQTY"), CultureInfo.CurrentCulture)%>'
                                        data-supqty='<%#Convert.ToString(Eval("SRN_SUPQTY"),CultureInfo.CurrentCulture)%>' />
                   <input type="hidden" id="hdndoctype" type="hidden" runat="server"
                                        value='<%#Convert.ToString(Container.DataItem("ITC_DOCTYPE"), CultureInfo.CurrentCulture)%>' />
                     <input type="hidden" id="hdndocdt" type="hidden" runat="server"
                                        value='<%#Convert.ToString(Container.DataItem("ITD_DOCDT"), CultureInfo.CurrentCulture)%>' />
                      <input type="hidden" id="hdnitnstrip" type="hidden" runat="server"
                                        value='<%#Convert.ToString(Container.DataItem("ITN_STRIP"), CultureInfo.CurrentCulture)%>'
                                        data-qtstrip='<%#Convert.ToString(Eval("ITN_STRIP"),CultureInfo.CurrentCulture)%>' />
                       <input type="hidden" id="hdnitcslno" type="hidden" runat="server"
                                        value='<%#Convert.ToString(Container.DataItem("ITC_SLNO"), CultureInfo.CurrentCulture)%>' />

                        <input type="hidden" id="hdnitcdocno" type="hidden" runat="server"
                                        value='<%#Convert.ToString(Container.DataItem("ITC_DOCNO"), CultureInfo.CurrentCulture)%>' />
                         <input type="hidden" id="hdnsucode" type="hidden" runat="server"
                                        value='<%#Convert.ToString(Container.DataItem("SU_CODE"), CultureInfo.CurrentCulture)%>' />
                          <input type="hidden" id="hdnitnpack" type="hidden" runat="server"
                                        value='<%#Convert.ToString(Container.DataItem("ITN_PACK"), CultureInfo.CurrentCulture)%>'
                                        data-qtpack='<%#Convert.ToString(Eval("ITN_PACK"),CultureInfo.CurrentCulture)%>' />
                           <input type="hidden" id="hdntxcode" type="hidden" runat="server"
                                        value='<%#Convert.ToString(Container.DataItem("TX_CODE"), CultureInfo.CurrentCulture)%>' />
                             <input type="hidden" id="hdnitcpurtype" type="hidden" runat="server"
                                        value='<%#Convert.ToString(Container.DataItem("ITC_PURTYPE"), CultureInfo.CurrentCulture)%>' 
                                        data-itpurtype='<%#Convert.ToString(Eval("ITC_PURTYPE"),CultureInfo.CurrentCulture)%>' />
                             <input type="hidden" id="hdnitcmrptype" type="hidden" runat="server"
                                        value='<%#Convert.ToString(Container.DataItem("ITC_MRPTYPE"), CultureInfo.CurrentCulture)%>' 
                                        data-itmrptype='<%#Convert.ToString(Eval("ITC_MRPTYPE"),CultureInfo.CurrentCulture)%>' />
                </ItemTemplate>
                            </asp:TemplateField>
                            <asp:BoundField DataField="RKC_DESC" HeaderText="Rack" HeaderStyle-CssClass="itemalign " ItemStyle-CssClass="itemalign " />
                            <asp:BoundField DataField="mrp" HeaderText="MRP" HeaderStyle-CssClass="itemalign " ItemStyle-CssClass="itemalign " />
                            <asp:BoundField DataField="pmrp" HeaderText="Pur.Rate" HeaderStyle-CssClass="itemalign " ItemStyle-CssClass="itemalign " />
                            <asp:BoundField DataField="orgmrp" HeaderText="Org MRP" HeaderStyle-CssClass="itemalign " ItemStyle-CssClass="itemalign " /> 
                        </Columns>
                    </asp:GridView>
                </div>
                 <input type="button" id="btnsearch" runat="server" type="button" value="button" style="display :none ;" />
            Issue Date
             <asp:TextBox runat="server" ID="txtissudate"  style="margin :2%;" Text=""></asp:TextBox>
            Issue # 
            <asp:TextBox runat="server" ID="txtissueno"  style="margin :2%;" Text=""></asp:TextBox>
           
           
             <input type="button" id="btnshow" runat="server"  type="button" value="Show" style="margin: 2%;width: 9%;" />
              <input type="button" id="btnView" runat="server" type="button" value="Show" style=" display :none ;" />
              <asp:Button ID="btCancel" CssClass="NewButton" runat="server" Text=" Cancel "  ToolTip="Cancel StoreIssue" Style="margin-right: 1%;"/>
                   

                        <div id="divSearch" class="AddButton SmallButton FLR MT10">Search</div>
                   
                        <asp:Button ID="btnPrint" CssClass="NewButton" runat="server" Text=" Print " ToolTip="Print [Alt+P]"
                            style=" margin-right: 61%; margin-top: 1px;" />
                    <asp:Button ID="btSave" CssClass="NewButton" runat="server" Text=" Save "
                        ToolTip="Save [Alt+S]" Style="margin-right: 5px; width: 100px;" />
                        <input type="button" id="btnadvsav" runat="server" type="button" value="button" style="display :none ;" />
                         
                    
                    <asp:Button ID="CloseButton" CssClass="NewButton" runat="server" Text=" Close "
                        ToolTip="Save [Alt+S]" Style="margin-right: 40px" />
                   
                </div>
            </ContentTemplate>
           <Triggers>

                <asp:AsyncPostBackTrigger ControlID="btnadvsav" EventName="ServerClick" />
                    <asp:AsyncPostBackTrigger ControlID="btnsearch" EventName="ServerClick" />
                       <asp:AsyncPostBackTrigger ControlID="btnView" EventName="ServerClick" />
        </Triggers>
        </asp:UpdatePanel>
   
    </form>
</body>
</html>
