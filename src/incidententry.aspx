<%@ Page Language="VB" Async="true" CodeFile="~/Quality/incidententry.aspx.vb" Inherits="Quality_IncidentEntry" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <title>Incident Entry</title>
    <link rel="stylesheet" type="text/css" href="../General/Styles/LayoutM5.css" />
    <link rel="stylesheet" type="text/css" href="../General/Styles/Style.css" />
    <link rel="stylesheet" type="text/css" href="../General/Styles/Style-<%=Session("PrefStyle")%>.css" />
    <link rel="stylesheet" type="text/css" href="../General/Styles/font-awesome.min.css" />
</head>
<body>
    <form id="form1" runat="server">
    <asp:ScriptManager ID="ScriptManager1" runat="server"></asp:ScriptManager>
    <asp:UpdateProgress ID="updateProgress1" runat="server">
        <ProgressTemplate>
            <div style="position: absolute; top: 40%; left: 40%; z-index: 999999999;">
                <div id="processMessage">
                    Working...<br />
                    <br />
                    <img alt="Processing" src="../General/Images/ajax-loader.gif" />
                    <br />
                </div>
            </div>
        </ProgressTemplate>
    </asp:UpdateProgress>
    <asp:UpdatePanel ID="UpdatePanel1" runat="server" UpdateMode="Conditional">
        <ContentTemplate>
        </ContentTemplate>
    </asp:UpdatePanel>
    <div id="CallingPage" style="display: none; z-index: 20000;">
        <iframe id="CallingPageDiv" style="width: 700px; height: 600px; border: 0px; display: none;
            z-index: 200000;"></iframe>
    </div>
    </form>
</body>
</html>
