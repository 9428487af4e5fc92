<%@ Page Language="VB" MasterPageFile="~/Proforma.Master" AutoEventWireup="false"
    CodeFile="IncidentEntry.aspx.vb" Inherits="Quality_IncidentEntry" Title="Incident Report"
    EnableEventValidation="false" %>

<asp:Content ID="Content2" ContentPlaceHolderID="cphHead" runat="Server">
    <title>Incident Report</title>
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.min.css" rel="stylesheet" />
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/jquery.datetimepicker.css" rel="stylesheet" type="text/css" />
    <link href="../ckeditor/contents.css" rel="stylesheet" type="text/css" />
</asp:Content>
<asp:Content ID="Content1" ContentPlaceHolderID="cphBody" runat="Server">
    <asp:ScriptManager ID="ScriptManager1" runat="server">
    </asp:ScriptManager>
    <asp:UpdateProgress ID="updateProgress1" runat="server">
        <ProgressTemplate>
            <div class="divLoadStatus" style="top: 40px">
                Working...Please Wait...
            </div>
        </ProgressTemplate>
    </asp:UpdateProgress>
    <input type="hidden" id="hdnCategoryCode" runat="server" value="" />
    <input type="hidden" id="hdnTypeCode" runat="server" value="" />
    <div style="width: 98%; float: left; height: 99%; margin-left: 0.2%; font-size: 12px;">
        <div style="font-size: 12px; width: 100%; margin-top: 1%;">
            <div style="width: 10%; float: left; margin-left: 0.5%;">
                Report No :
            </div>
            <div style="width: 7%; float: left; margin-left: 0.5%;">
                <input type="text" style="width: 80%;" runat="server" id="txtIncdNo" maxlength="10"
                    readonly="readonly" />
                <input type="hidden" runat="server" id="hdnIncdSlno" />
            </div>
            <div style="width: 6%; float: left; margin-left: 1%;">
                Date and Time :
            </div>
            <div style="width: 19%; float: left; margin-left: 0.5%;">
                <input type="text" runat="server" id="txtIncdDate" maxlength="20" readonly="readonly"
                    placeholder="DD/MM/YYYY HH:MM AM/PM" class="PickDate Mandatory" style="width: 95%;" />
            </div>
            <div style="width: 4%; float: left; margin-left: 1%;">
                Location :
            </div>
            <div style="width: 20%; float: left;">
                <input type="text" runat="server" class="LocationList" style="width: 90%;" id="txtIncdLocation"
                    maxlength="250" />
                <input type="hidden" runat="server" id="hdntxtIncdLocation" />
            </div>
        </div>
        <div style="font-size: 12px; width: 100%">
            <div style="width: 11%; float: left; margin-left: 0.5%;">
                <input type="checkbox" runat="server" id="chkIncdPatient" style="top: -2px; vertical-align: middle;" />
                Patient Involved :
            </div>
            <div style="float: left; width: 5%;">
                <input type="text" runat="server" style="width: 50%;" id="txtPatNo" maxlength="10" />
            </div>
            <div style="width: 44%; float: left;">
                <input type="text" runat="server" id="txtPtname" readonly="readonly" style="width: 94%;"
                    maxlength="200" />
            </div>
        </div>
        <div style="font-size: 12px; width: 100%; margin-top: 12px;">
            <div style="float: left; width: 13%; margin-left: 0.5%;">
                <input type="checkbox" runat="server" id="chkIncdEmp" style="vertical-align: middle;" />
                Employe Involved :
            </div>
            <div style="float: left; width: 13%;">
                <input type="hidden" runat="server" id="txtIncEmployeCode" />
                <input type="text" runat="server" id="txtIncEmployeid" style="width: 50%;" maxlength="10" />
            </div>
            <div style="float: left; width: 30%;">
                <input type="text" runat="server" id="txtIncEmploye" class="EmpList" maxlength="200" />
            </div>
            <div style="float: left; width: 30%;">
                <input type="text" runat="server" readonly="readonly" id="txtIncEmployeDsg" maxlength="100" />
                <input type="hidden" runat="server" id="hdnIncEmployeDsg" />
            </div>
        </div>
        <div style="font-size: 12px; width: 100%; margin-top: 12px;">
            <div style="width: 6%; margin-left: 0.5%; float: left">
                <input type="checkbox" runat="server" id="chkIncdOther" style="vertical-align: middle;" />
                Other :
            </div>
            <div style="width: 86%; float: left; margin-right: 0.5%;">
                <textarea runat="server" id="txtPersonDetl" disabled="true" style="width: 94%; min-height: 50px;
                                                            margin-left: 1px; resize: none;"></textarea>
            </div>
        </div>
        <div id="divEncounter_type" style="font-size: 12px; width: 100%; margin-top: 12px;">
            <div style="float: left; width: 20%; margin-left: 0.5%;">
                Incident Category :
            </div>
            <div style="float: left; width: 24%;">
                <input type="text" runat="server" id="txtIncidentCategory" style="width: 43%" placeholder="Incident category" />
                <input type="text" runat="server" id="txtIncidentType" style="width: 45%" placeholder="Incident Type" />
                <input type="Button" runat="server" id="btnIncidentType" class="NewButton" value="Add"
                    style="width: 36px" />
            </div>
            <div style="float: left; width: 49%; height: 65px; overflow: auto; margin: -2px;">
                <asp:Repeater ID="repIncidentTypeList" runat="server">
                    <HeaderTemplate>
                        <table id="tblChargeList" width="99%" class="GridTable">
                            <tr>
                                <th style="width: 5%">
                                    #
                                </th>
                                <th style="width: 30%">
                                    Category
                                </th>
                                <th style="width: 50%">
                                    Incident Type
                                </th>
                                <th style="width: 5%">
                                </th>
                            </tr>
                    </HeaderTemplate>
                    <ItemTemplate>
                        <tr>
                            <td style="width: 5%;">
                                <%# Container.ItemIndex + 1 %>
                            </td>
                            <td style="white-space: normal; word-break: break-word;width: 40%;">
                                <asp:Label ID="lblCategory" runat="server" Text='<%# Container.DataItem("Category") %>'></asp:Label>
                                <input type="hidden" id="hdnCategoryCode" runat="server" value='<%# Container.DataItem("CategoryCode") %>' />
                            </td>
                            <td style="white-space: normal; word-break: break-word;max-width: 450px; min-width: 450px;">
                                <asp:Label ID="lblType" runat="server" Text='<%# Container.DataItem("Type") %>'></asp:Label>
                                <input type="hidden" id="hdnTypeCode" runat="server" value='<%# Container.DataItem("Code") %>' />
                            </td>
                            <td style="width: 5%; text-align: center">
                                <img id="ImgDeleteType" align="middle" src="../Image/Del_Inact.png" alt="Edit"
                                    title="Click here to delete" style="height: 18px; width: 18px; cursor: pointer;" />
                            </td>
                        </tr>
                    </ItemTemplate>
                    <FooterTemplate>
                        </table>
                    </FooterTemplate>
                </asp:Repeater>
            </div>
        </div>
        <div runat="server" id="divCategory" style="width: 100%; height: 1px; display: none">
            <ul id="incdntCatgy0uterul">
                <%=sCategory%>
            </ul>
        </div>
        <div runat="server" id="divType" style="width: 100%; height: 1px; display: none">
            <ul id="incdnttype0uterul">
                <%=sType%>
            </ul>
        </div>
        <div style="font-size: 12px; padding-top: 8px; width: 100%;">
            <div style="float: left; width: 12%; margin-left: 0.5%;">
                Incident Description :
            </div>
            <div style="float: left; width: 85%;">
                <textarea name="txtDescription" id="txtNewDesc" runat="server" rows="4" style="width: 100%;
                    resize: none;"></textarea>
            </div>
        </div>
        <div style="font-size: 12px; padding-top: 10px; width: 99%; clear: both;">
            <div style="float: left; width: 12%; margin-left: 0.5%;">
                Action Taken :
            </div>
            <div style="width: 99%; float: left; clear: both;">
                <textarea name="txtAction" id="txtNewAction" runat="server" rows="3" style="width: 99.5%;
                    min-height: 50px; resize: none;"></textarea>
            </div>
        </div>
        <div style="font-size: 12px; padding-top: 10px; width: 99%; clear: both;">
            <div style="float: left; width: 12%; margin-left: 0.5%;">
                RCA :
            </div>
            <div style="width: 99%; float: left; clear: both;">
                <textarea name="txtRca" id="txtNewRca" runat="server" rows="5" style="width: 99.5%;
                    min-height: 50px; resize: none;"></textarea>
            </div>
        </div>
        <div id="divNewEvents_Left" style="font-size: 12px; width: 100%; margin-top: 12px;
            top: 100%;">
            <input type="button" name="RelationShip" id="RelationShipnew" class="NewButton" value="Add Attachment"
                style="float: right; margin-top: 0px; height: 25px; padding-bottom: 4px; margin-right: 36%;" />
            <iframe id="ifrAdmission" src="" runat="server" style="position: fixed; width: 95%;
                height: 500px; margin-top: 0px;"></iframe>
        </div>
    </div>
    <script type="text/javascript" src="../Scripts/jquery-2.0.2.min.js"></script>
    <script type="text/javascript" src="../Scripts/jquery-ui-1.10.0.custom.min.js"></script>
    <script type="text/javascript" src="../Scripts/jquery.validate.js"></script>
    <script type="text/javascript" src="../Scripts/jquery.ui.datepicker.js"></script>
    <script type="text/javascript" src="../ckeditor/ckeditor.js"></script>
    <script type="text/javascript" src="../Scripts/Quality/IncidentEntry.js"></script>
    <script type="text/javascript">
        var Count = 0, Count = 0;
        var sAmPmDefaultVal = "<%=sAmPmDefaultVal%>";
        var sAllowedTypes = "<%=sAllowedTypes%>";
        var RelationShipBinded = false;
        var bChartGeneric = false;
        var OldBed = '', NewBed_ = '';
        var Cnt = 0, AllowOnlyNumbers_ = "";
        var EventName = "";
        var FormName = "";
        var allowupper = "";
        var GType, GCode, GStr, GDesc;
        var AllDate = "";
        var Index1 = 0;
        var Ipdatepicker = 1;
        var EmpLists = "";
        var AutoFillForEmp = "";
        var allowreddy = "";
        var AllowContUs_ = "";
        var AllowNumeric = "";
        var FFsfrom = "";
        function CallOnChange() {
        }
        var OnChangeConcat = "";
        var Bodypartscode = "";
        var Bodypartstype = "";
    </script>
    <%=sAdvanceIntakeOutputChangeValue%>
</asp:Content>
