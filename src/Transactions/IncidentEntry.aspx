<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/Master/CylazaFx40.Master"
    UICulture="auto" CodeBehind="IncidentEntry.aspx.vb" Inherits="Quality_IncidentEntry" %>

<%@ Register TagPrefix="TALDELIX" TagName="MediFrame" Src="~/Controls/MediFrame.ascx" %>
<asp:Content ID="NavTree" ContentPlaceHolderID="CPHnStatusStrip" runat="Server">
    <TALDELIX:MediFrame ID="medNav" runat="Server" />
</asp:Content>
<asp:Content ID="PageContent" ContentPlaceHolderID="CPHMasterBody" runat="Server">
    <TALDELIX:MediFrame ID="mediFrm" runat="Server" />
</asp:Content>
<asp:Content ID="NavContent" ContentPlaceHolderID="MainNavigation" runat="Server">
</asp:Content>
