<%@ Page Language="VB" AutoEventWireup="false" CodeFile="RadiologyAppointmentList.aspx.vb" Inherits="Radiology_RadiologyAppointmentList" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title></title>
    <link rel="shortcut icon" href="../Img/favicon.ico" />
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../css/NSStyle.css" rel="stylesheet" type="text/css" />
    <script type="text/javascript" src="../jqueryui/js/jquery-1.9.0.js"></script>
    <script type="text/javascript" src="../jqueryui/js/jquery-ui-1.10.0.custom.js"></script>
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />
    <script type="text/javascript" src="../jqueryui/js/jquery.dataTables.js"></script>
    <script type="text/javascript" src="../jqueryui/js/date.js"></script>
    <link href="../css/basic.css" type="text/css" rel="stylesheet" media="screen" />
    <link href="../CSS/bluestyle.css" type="text/css" rel="Stylesheet" />
    <link href="../CSS/StyleForms.css" rel="stylesheet" type="text/css" />
    <script type="text/javascript" src="RadiologyAppointmentList.js"></script>
</head>
<body>
    <form id="form1" runat="server">
    <asp:ScriptManager runat="server" ID="scripmanager1">
    </asp:ScriptManager>
    
    <asp:UpdateProgress ID="divLoadMessage" runat="server">
        <ProgressTemplate>
            <div class="divLoadStatus">
                Processing.. Please Wait...</div>
        </ProgressTemplate>
    </asp:UpdateProgress>
    
    <asp:UpdatePanel ID="UpdParameter" runat="server" style="margin-top: 0px!important;">
        <ContentTemplate>
            <div id="ResultScreen" style="margin-left: 3px">
                <div style="padding: 2px; height: 30px; width: 60%; float: left; display: none;">
                        <asp:DropDownList ID="cmbMachine" runat="server" Style="width: 40%;" AutoPostBack="true">
                        </asp:DropDownList>
                        Radiologist
                        <asp:DropDownList ID="cmbRadiologist" runat="server" Style="width: 40%;" AutoPostBack="true">
                        </asp:DropDownList>
                        <input type="button" id="btnShowDate" runat="server" class="NewButton"
                        style="font-size: 12px; width: 50%;
                            color: #2779aa; vertical-align: bottom;" />
                        <img class="NewButton" id="btnNextDate" title="Next" src="../img/Right.png" style="vertical-align: bottom;">
                        <input id="txtSelectedDate" runat="server" type="hidden" />
                </div>
                <div style="float: left; width: 49%">
                    <div class="PanelCaption">
                        Waiting
                    </div>
                    <div style="height: 350px; overflow-y: scroll; border: 1px solid blue">
                        <asp:Repeater ID="rptWaitingList" runat="server">
                            <HeaderTemplate>
                                <table border="0" cellpadding="0" cellspacing="0" style="margin-top: 3px; background: #ffffff;"
                                    class="ContentTable3-Linematrix" width="100%">
                                    <thead>
                                        <tr>
                                            <th style="width: 3%;">
                                                SNo
                                            </th>
                                            <th style="width: 5%;">
                                            </th>
                                            <th style="width: 10%;">
                                                PT.NO
                                            </th>
                                            <th style="width: 10%;">
                                                Patient Name
                                            </th>
                                            <th style="width: 10%;">
                                                Mobile
                                            </th>
                                            <th style="width: 25%;">
                                                Procedure
                                            </th>
                                            <th style="width: 10%;">
                                                Machines
                                            </th>
                                            <th style="width: 12%;">
                                                Radiologist
                                            </th>
                                            <th style="width: 10%;">
                                                Time
                                            </th>
                                            
                                            <th style="width: 5%;">
                                            </th>
                                            <th style="width: 5%;">
                                            </th>
                                        </tr>
                                    </thead>
                            </HeaderTemplate>
                            <ItemTemplate>
                                <tr>
                                    <td style="width: 3%;">
                                        <%# Container.ItemIndex + 1 %>
                                        <input type="hidden" id="hidbkslno" runat="server" value='<%# Container.DataItem("BK_SLNO") %>' />
                                        <input type="hidden" id="hidTime" runat="server" value='<%# New GenFunction().GetDateString(Container.DataItem("BOOK_FRMTIME"), "HH:mm") %>' />
                                        <input type="hidden" id="hidEqup" runat="server" value='<%# Container.DataItem("EQ_NAME") %>' />
                                        <input type="hidden" id="hidPriority" runat="server" value='<%# Container.DataItem("Rbc_Priority") %>' />
                                    </td>
                                    <td style="width: 10%;">
                                        <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PT_NO"))) %>
                                    </td>
                                    <td style="width: 10%;">
                                        <%# IIf(IsDBNull(Container.DataItem("PTC_PATIENTIMAGENAME")), "<img src='../img/nophoto.png'  style='width:20px;vertical-align: bottom;' />", "<img src='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(Container.DataItem("PtImgPAth"))) & "/PatientPhoto/" & HttpUtility.HtmlAttributeEncode(Convert.ToString(Container.DataItem("PTC_PATIENTIMAGENAME"))) & "' style='width:20px;vertical-align: bottom;'/>") %>
                                        <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_NAME"))) %>
                                    </td>
                                    <td style="width: 10%;">
                                        <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_MOBILE"))) %>
                                    </td>
                                    <td style="width: 25%;">
                                        <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PDC_DESC"))) %>
                                    </td>
                                    <td style="width: 10%;">
                                        <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("EQ_NAME"))) %>
                                    </td>
                                    <td style="width: 12%;">
                                        <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("DOC_NAME"))) %>
                                    </td>
                                    <td style="width: 10%;">
                                        <%# New GenFunction().GetDateString(Container.DataItem("BOOK_FRMTIME"), "HH:mm") %>
                                    </td>
                                    
                                    <td style="width: 5%;">
                                        <%# IIf(Container.DataItem("BilledStatus") = "N", "", "<img src='../img/Billed.png'  style='width:20px;vertical-align: bottom;'  title='Billed' />") %>
                                    </td>
                                    <td style="width: 5%;">
                                        <div id="btnArrive" class="NewButton" runat="server" style="width: 35%; margin-top: 2px;"
                                            title="Mark as Arrived" onclick="MarkArrival(this);">
                                            <img src="../img/Arrived.png" alt="" width="18" style="margin-right: 20px;" />
                                        </div>
                                    </td>
                                    <td style="width: 5%;">
                                        <%# IIf(Container.DataItem("Rbc_Priority") = "H", "<img src='../img/Priority03.png'  style='width:20px;vertical-align: bottom;'  title='High Priority' />", "") %>
                                    </td>
                                </tr>
                            </ItemTemplate>
                            <FooterTemplate>
                                </tbody> </table>
                            </FooterTemplate>
                        </asp:Repeater>
                    </div>
                </div>
                <div style="float: left; width: 49%">
                    <div class="PanelCaption">
                        Arrived
                    </div>
                    <div style="height: 350px; overflow-y: scroll; border: 1px solid blue">
                        <asp:Repeater ID="rptArrived" runat="server">
                            <HeaderTemplate>
                                <table border="0" cellpadding="0" cellspacing="0" style="margin-top: 3px; background: #ffffff;"
                                    class="ContentTable3-Linematrix" width="100%">
                                    <thead>
                                        <tr>
                                            <th style="width: 5%;">
                                            </th>
                                            <th th style="width: 5%;">
                                            </th>
                                            <th style="width: 10%;">
                                                PT.NO
                                            </th>
                                            <th style="width: 10%;">
                                                Patient Name
                                            </th>
                                            <th style="width: 10%;">
                                                Mobile
                                            </th>
                                            <th style="width: 20%">
                                                Procedure
                                            </th>
                                            <th style="width: 10%;">
                                                Machines
                                            </th>
                                            <th style="width: 10%;">
                                                Radiologist
                                            </th>
                                            <th style="width: 10%;">
                                                Time
                                            </th>
                                            <th style="width: 7%;">
                                            </th>
                                            <th style="width: 5%;" id="tdheadBtn" runat="server" class="Tdcallpatient">
                                            </th>
                                            <th style="width: 5%;">
                                            </th>
                                        </tr>
                                    </thead>
                            </HeaderTemplate>
                            <ItemTemplate>
                                <tr>
                                    <td style="width: 3%;">
                                        <%# Container.ItemIndex + 1 %>
                                        <input type="hidden" id="hidAbkslno" runat="server" value='<%# Container.DataItem("BK_SLNO") %>' />
                                    </td>
                                    <td style="width: 10%;">
                                        <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PT_NO"))) %>
                                        <input type="hidden" id="hidPtno" runat="server" value='<%# Container.DataItem("PT_NO") %>' />
                                        <input type="hidden" id="HidEqCode" runat="server" value='<%# Container.DataItem("EQ_CODE") %>' />
                                        <input type="hidden" id="hidPtName" runat="server" value='<%# Container.DataItem("PTC_NAME") %>' />
                                    </td>
                                    <td style="width: 10%;">
                                        <%# IIf(IsDBNull(Container.DataItem("PTC_PATIENTIMAGENAME")), "<img src='../img/nophoto.png'  style='width:20px;vertical-align: bottom;' />", "<img src='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(Container.DataItem("PtImgPAth"))) & "/PatientPhoto/" & HttpUtility.HtmlAttributeEncode(Convert.ToString(Container.DataItem("PTC_PATIENTIMAGENAME"))) & "' style='width:20px;vertical-align: bottom;'/>") %>
                                        <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_NAME"))) %>
                                    </td>
                                    <td style="width: 10%;">
                                        <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_MOBILE"))) %>
                                    </td>
                                    <td style="width: 20%">
                                        <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PDC_DESC"))) %>
                                    </td>
                                    <td style="width: 10%;">
                                        <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("EQ_NAME"))) %>
                                    </td>
                                    <td style="width: 10%;">
                                        <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("DOC_NAME"))) %>
                                    </td>
                                    <td style="width: 10%;">
                                        <%# New GenFunction().GetDateString(Container.DataItem("BOOK_FRMTIME"), "HH:mm") %>
                                    </td>
                                    <td style="width: 7%;">
                                        <%# IIf(Container.DataItem("BOOK_STATUS") = "A", "<div class='Legend' title='Arrived'><img src='../img/Arrived.png' border='0' class='Arrived' title='Patient Arrived'style='float: none;'></div>", "") %>
                                        <%# IIf(Container.DataItem("BOOK_STATUS") = "C", "<div class='Legend Completed' title='Completed'>Completed</div>", "") %>
                                        <%# IIf(Container.DataItem("EMERGENCY_MARK") = "Y", "<div class='Legend' title='Emergency'><img src='../img/emergency.png' border='0' class='' title='Emergency 'style='float: none;'></div>", "") %>
                                        <%# IIf(Container.DataItem("PTC_CONFIRM") = "Y", "<div class='Legend' title='Confirmed'><img src='../img/confirm.png' border='0' class='Confirmed' title='Confirmed'style='float: none;'></div>", "") %>
                                    </td>
                                    <td style="width: 5%;">
                                        <div class="NewButton" id="btnUnmarkarrive" runat="server" style="width: 30%; padding: 5px; margin: 2px;
                                            margin-left: 9px;" title="Unmark Arrived" onclick="UnMarkArrival(this);" visible='<%# IIf(Container.DataItem("BOOK_STATUS") = "C", "false", "true") %>'>
                                            X</div>
                                    </td>
                                    <td id="tdItemBtn" runat="server" style="width: 5%;" class="Tdcallpatient">
                                        
                                        <input type="hidden" id="hidToken" runat="server" value='<%# Container.DataItem("RDN_TOKEN") %>' />
                                        <div class="NewButton" id="btnCallPat" runat="server" style="width: 30%; padding: 5px; margin: 2px;
                                            margin-left: 9px;" title="Call Patient" onclick="CallPatient(this);">
                                            Call</div>
                                    </td>
                                    <td style="width: 5%;">
                                        <%# IIf(Container.DataItem("Rbc_Priority") = "H", "<img src='../img/Priority03.png'  style='width:20px;vertical-align: bottom;'  title='High Priority' />", "") %>
                                    </td>
                                </tr>
                            </ItemTemplate>
                            <FooterTemplate>
                                </table>
                            </FooterTemplate>
                        </asp:Repeater>
                    </div>
                </div>
                <input type="hidden" id="hidimgpath" runat="server" />
                <input type="hidden" id="hidcallpatient" runat="server" />
                <input type="button" id="btnrefresh" runat="server" value="btndummy" style="display: none;" />
                <input type="button" id="btnunmarkArrival" runat="server" value="btndummy" style="display: none;" />
                <input type="hidden" id="hidMbkslno" runat="server" />
                <input type="hidden" id="hidCurDay" runat="server" />
                <div id="divConfirmation" title="Confirm" style="display: none">
                    <p>
                        <b>Are You Sure to Cancel?</b>
                    </p>
                </div>
            </div>
        </ContentTemplate>
    </asp:UpdatePanel>
    </form>
</body>
</html>
