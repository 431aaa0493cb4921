<%@ Page Language="VB" AutoEventWireup="false" CodeFile="MRDPatientAnalysisEntry.aspx.vb" Inherits="MRD_MRDPatientAnalysisEntry" EnableEventValidation="true" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title></title>
    <link rel="shortcut icon" href="../Img/favicon.ico" />
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <script type="text/javascript" src="../jqueryui/js/date.js"></script>
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />
    <link href="../CSS/bluestyle.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/StyleForms.css" type="text/css" rel="stylesheet" />
    <link href="../jqueryui/css/ClockStyle.css" rel="stylesheet" type="text/css" />
    <script src="../jqueryui/js/Clock_Plug_in.min.js" type="text/javascript"></script>
    <link href="../jqueryui/css/listbox.css" rel="stylesheet" />
    <link href="../CSS/jquery.datetimepicker.css" rel="stylesheet" type="text/css" />
    <script src="../jqueryui/js/jquery.min.js" type="text/javascript"></script>
    <script src="../jqueryui/js/jquery-ui.min.js" type="text/javascript"></script>
    <script src="../jqueryui/js/php-date-formatter.min.js" type="text/javascript"></script>
    <script src="../jqueryui/js/jquery.mousewheel.min.js" type="text/javascript"></script>
    <script src="../jqueryui/js/jquery.datetimepicker.min.js" type="text/javascript"></script>

    <script type="text/javascript">
        $(document).ready(function () {
            $("#txtFDate").val('<%=System.DateTime.Now.ToString("dd/MM/yyyy",System.Globalization.CultureInfo.InvariantCulture)%>');
            $('#txtTDate').val('<%=System.DateTime.Now.ToString("dd/MM/yyyy",System.Globalization.CultureInfo.InvariantCulture)%>');
            $("#txtFDate").datepicker({
                dateFormat: 'dd/mm/yy',
                changeMonth: true,
                changeYear: true,
                yearRange: '1900:2100'
            });
            $('#txtTDate').datepicker({
                dateFormat: 'dd/mm/yy',
                changeMonth: true,
                changeYear: true,
                yearRange: '1900:2100'
            });
            $(window).resize(scrolltbl);
        });

        // The grid's rows are replaced by each postback, so these handlers are attached to the document.
        $(document).on('click', '#grdCharout img.track', function () {
            $(this).closest('tr').find('[name$=txtReport], [name$=hidReport], [name$=txtConsulted], [name$=hidConsult]').val('');
        });
        $(document).on('click', '#CloseButton', function () {
            window.close();
        });

        function NumbersOnly(e) {
            var key = e.which || e.keyCode;
            return key >= 48 && key <= 57;
        }

        // kind: Info, Warning or Error.
        function ShowError(kind, text) {
            $(function () {
                $('<div class="message"></div>').text(text).dialog({
                    title: kind,
                    modal: true,
                    buttons: { OK: function () { $(this).dialog('destroy').remove(); } }
                });
            });
        }

        // Keeps the grid within the window: it scrolls in a box of its own, its header in view.
        function scrolltbl() {
            $(function () {
                var grid = $('#grdCharout');
                if (!grid.length) return;
                if (!grid.parent().hasClass('gridScroll')) grid.wrap('<div class="gridScroll" style="overflow-y: auto;"></div>');
                var box = grid.parent();
                box.css('max-height', Math.max(150, $(window).height() - box.offset().top - 60) + 'px');
                grid.find('thead th').css({ position: 'sticky', top: 0, background: '#fff' });
            });
        }

        // Date pickers on From and To; a date-and-time picker on each row's Reported and Consulted
        // boxes, which also writes the time into the row's hidden field that the server reads on Save.
        function Getdate() {
            $(function () {
                $('#txtFDate, #txtTDate').datepicker({ dateFormat: 'dd/mm/yy', changeMonth: true, changeYear: true, yearRange: '1900:2100' });
                $('#grdCharout tbody tr').each(function () {
                    timePicker($(this).find('[name$=txtReport]'), $(this).find('[name$=hidReport]'));
                    timePicker($(this).find('[name$=txtConsulted]'), $(this).find('[name$=hidConsult]'));
                });
            });
        }

        function timePicker(box, hidden) {
            box.datetimepicker({
                format: 'd/m/Y h:i:s A',
                onChangeDateTime: function (time, input) { hidden.val(input.val()); }
            });
        }

    </script>

    <style type="text/css">
        #lblhelpdesk {
            margin-left: 60%;
            color: crimson;
        }

        .numberDiv {
            -moz-user-select: none;
            -webkit-user-select: none;
            -ms-user-select: none;
            user-select: none;
        }
    </style>

</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="script1" runat="server"></asp:ScriptManager>
        <asp:UpdateProgress ID="UpdateProgress1" AssociatedUpdatePanelID="UpdatePanel1" runat="Server">
            <ProgressTemplate>
                <div style="width: 61%; margin-top: 5%; margin-left: 20%; display:none;" class="divNormalMessage">
                    Processing.. Please Wait...
                </div>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <div class="TitleDisplay">
            Chart Out List For Analysis
        <label style="margin-left: 60%; color: crimson;" id="lblhelpdesk" runat="server"></label>
        </div>

    <asp:UpdatePanel ID="UpdatePanel1" runat="server" style="width: 100%; box-sizing:border-box;">
        <ContentTemplate>
                <input type="hidden" id="hidOpnKey" runat="server" />
                <input type="hidden" id="hidMode" runat="server" />
            <div id="divFilter" style="width: 100%; float: left;">
                <asp:UpdatePanel ID="UpdatePanel2" runat="server" style="margin-top: 4px;">
                    <ContentTemplate>
                        <table style="width: 100%;">
                            <tr>
                                <td>
                                    <table style="width: 100%;">
                                        <tr>
                                            <td style="width: 10%;">
                                                <span id="Span3" runat="server" class="" style="cursor: default; font-weight: bold; ">From Date</span>
                                                        </td>
                                                        <td style="width: 10%;">
                                                            <input type="text" id="txtFDate" runat="server" class="TextMask" style="height: 16px; width: 80px" onkeypress="return NumbersOnly(event);" readonly="readonly"/>
                                                        </td>
                                                        <td style="width: 5%">
                                                            <span id="Span4" runat="server" class="" style="margin-right: 6%; cursor: default; font-weight: bold; ">To Date</span>
                                                        </td>
                                                        <td style="width: 10%;">
                                                            <input type="text" id="txtTDate" runat="server" class="TextMask" style="height: 16px; width: 80px" onkeypress="return NumbersOnly(event);" readonly="readonly"/>
                                            </td>
                                             <td style="width: 10%;">
                                                <span id="Span5" runat="server" class="" style="width: 100%; cursor: default; font-weight: bold; ">Doctor</span>
                                                                    </td>
                                                                    <td style="width: 1%;">
                                                                        <asp:DropDownList ID="ddlSearch" runat="server" AutoPostBack="true" 
                                                    Width="170px" TabIndex="3">
                                                   
                                                </asp:DropDownList>
                                                </td>
                                                <td>
                                                <asp:Button ID="btnSearch" runat="server" CssClass="NewButton" Text="Show" 
                                                    Style="width: 90px; float: left; left: 15%; " 
                                                    UseSubmitBehavior="false" />
                                        </tr>
                                    </table>
                                </td>
                            </tr>
                        </table>
                    </ContentTemplate>
                </asp:UpdatePanel>
            </div>
            <br />
            <br />
            <div style="width: 100%">
                <asp:GridView ID="grdCharout" runat="server" CssClass="CommonTable dataTable"
                    AllowSorting="true" AutoGenerateColumns="false" Width="100%" BorderStyle="None"
                    CellPadding="4" AllowPaging="false" GridLines="None">
                    <PagerSettings Mode="NumericFirstLast" FirstPageText="First" NextPageText="Next"
                        PreviousPageText="Prev." LastPageText="Last" />
                    <PagerStyle CssClass="pgr"></PagerStyle>
                    <Columns>
                        <asp:TemplateField HeaderText="Sl#">
                            <ItemTemplate>
                                                                    <%#Container.DataItemIndex+1%>
                                                                </ItemTemplate>
                            <HeaderStyle Font-Names="Arial" Font-Size="13px" HorizontalAlign="Left" 
                                Height="3.83ex" Width="10px" />
                            <ItemStyle Font-Names="Arial" Font-Size="11px" HorizontalAlign="Left" 
                                Height="2.83ex" Width="10px" />
                        </asp:TemplateField>
                        <asp:BoundField DataField="chd_out" HeaderText="Date"
                            HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left">
                            <HeaderStyle Font-Names="Arial" Font-Size="13px" HorizontalAlign="Left" 
                                Height="3.83ex" Width="15px" />
                            <ItemStyle Font-Names="Arial" Font-Size="11px" HorizontalAlign="Left" 
                                Height="2.83ex" Width="15px" />
                        </asp:BoundField>
                    
                        <asp:BoundField DataField="PTNO" HeaderText="Patient ID"
                            HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left">
                            <HeaderStyle Font-Names="Arial" Font-Size="13px" HorizontalAlign="Left" 
                                Height="3.83ex" Width="15px" />
                            <ItemStyle Font-Names="Arial" Font-Size="11px" HorizontalAlign="Left" 
                                Height="2.83ex" Width="15px" />
                        </asp:BoundField>
                        <asp:TemplateField HeaderText="Patient Name">
                            <ItemTemplate>
                                                                    <input type="hidden" id="hidCharout" runat="server" value='<%#Container.DataItem("CHD_OUT")%>' />
                                                                    <input type="hidden" id="hidVscSlno" runat="server" value='<%#Container.DataItem("VSC_SLNO")%>' />
                                                                    <input type="hidden" id="hidPtno" runat="server" value='<%#Container.DataItem("PTNO")%>' />
                                                                    <input type="hidden" id="hidChcType" runat="server" value='<%#Container.DataItem("CHC_TYPE")%>' />
                                                                    <input type="hidden" id="hidDocCode" runat="server" value='<%#Container.DataItem("DO_CODE")%>' />
                                                                    <input type="hidden" id="hidEdit" runat="server" value='<%#Container.DataItem("Saved")%>' />
                                                                    <asp:Label ID="lblPatientName" runat="server" Text='<%#Container.DataItem("PTNAME")%>'></asp:Label>
                                                                </ItemTemplate>
                            <HeaderStyle Font-Names="Arial" Font-Size="13px" HorizontalAlign="Left" 
                                Height="3.83ex" Width="30px" />
                            <ItemStyle CssClass="PInfoTd" Font-Names="Arial" Font-Size="11px" 
                                HorizontalAlign="Left" Height="2.83ex" Width="25px" />
                        </asp:TemplateField>
                        <asp:BoundField DataField="PTC_DESC" HeaderText="Type"
                            HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left">
                            <HeaderStyle Font-Names="Arial" Font-Size="13px" HorizontalAlign="Left" 
                                Height="3.83ex" Width="15px" />
                            <ItemStyle Font-Names="Arial" Font-Size="11px" HorizontalAlign="Left" 
                                Height="2.83ex" Width="15px" />
                        </asp:BoundField>
                        <asp:TemplateField HeaderText="Requested by" HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left">
                            <ItemTemplate>
                                                                       Dr. <%#Eval("REQBY")%> 
                                                         </ItemTemplate>
                            <HeaderStyle Font-Names="Arial" Font-Size="13px" HorizontalAlign="Left" 
                                Height="3.83ex" Width="15px" />
                            <ItemStyle Font-Names="Arial" Font-Size="11px" HorizontalAlign="Left" 
                                Height="2.83ex" Width="15px" />
                        </asp:TemplateField>
                        <asp:BoundField DataField="SESION" HeaderText="Session"
                            HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left">
                            <HeaderStyle Font-Names="Arial" Font-Size="13px" HorizontalAlign="Left" 
                                Height="3.83ex" Width="15px" />
                            <ItemStyle Font-Names="Arial" Font-Size="11px" HorizontalAlign="Left" 
                                Height="2.83ex" Width="15px" />
                        </asp:BoundField>
                        <asp:TemplateField HeaderText="Reported Time">
                            <ItemTemplate>

                                                                    <input type="text" id="txtReport" runat="server" readonly="readonly" onkeypress="return NumbersOnly(event);" value='<%#If(IsDBNull(Container.DataItem("CHD_PTREPORTEDTIME")), "", Container.DataItem("CHD_PTREPORTEDTIME"))%>' />
                                                                    <input type="hidden" id="hidReport" runat="server" value='<%#Container.DataItem("CHD_PTREPORTEDTIME")%>' />
                                                                </ItemTemplate>
                            <HeaderStyle Font-Names="Arial" Font-Size="13px" HorizontalAlign="Left" 
                                Height="3.83ex" Width="30px" />
                            <ItemStyle CssClass="PInfoTd" Font-Names="Arial" Font-Size="11px" 
                                HorizontalAlign="Left" Height="2.83ex" Width="25px" />
                        </asp:TemplateField>
                        <asp:TemplateField HeaderText="Consulted Time">
                            <ItemTemplate>
                                                                    <input type="text" id="txtConsulted" runat="server" readonly="readonly" onkeypress="return NumbersOnly(event);" value='<%#If(IsDBNull(Container.DataItem("CHD_PTCONSULTTIME")), "", Container.DataItem("CHD_PTCONSULTTIME"))%>' />
                                                                    <input type="hidden" id="hidConsult" runat="server" value='<%#Container.DataItem("CHD_PTCONSULTTIME")%>' />
                                                                </ItemTemplate>
                            <HeaderStyle Font-Names="Arial" Font-Size="13px" HorizontalAlign="Left" 
                                Height="3.83ex" Width="30px" />
                            <ItemStyle CssClass="PInfoTd" Font-Names="Arial" Font-Size="11px" 
                                HorizontalAlign="Left" Height="2.83ex" Width="25px" />
                        </asp:TemplateField>
                        <asp:TemplateField HeaderText="">
                            <ItemTemplate>
                                                                    <img id='imgClear' class='track' src='../Img/Clear.png' title='Clear' style='cursor: pointer; margin-right: 5px;' />
                                                                </ItemTemplate>
                            <HeaderStyle Font-Names="Arial" Font-Size="13px" HorizontalAlign="Left" 
                                Height="3.83ex" Width="30px" />
                            <ItemStyle CssClass="PInfoTd" Font-Names="Arial" Font-Size="11px" 
                                HorizontalAlign="Left" Height="2.83ex" Width="25px" />
                        </asp:TemplateField>
                    </Columns>
                </asp:GridView>
                    <input type="button" id="btSave" runat="server" class="NewButton" value="Save[Alt+S]" accesskey="s"
                    style="width: 100px; height:30px;" title="Save" />
                    <input type="button" id="CloseButton" runat="server" class="NewButton" value="Close[Alt+O]"
                    style="width: 100px; height:30px;" title="Close" />
                </div>
            </ContentTemplate>
    </asp:UpdatePanel>
    </form>
</body>
</html>
