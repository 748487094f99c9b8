<%@ Control Language="VB" AutoEventWireup="false" CodeFile="AuditViewer.ascx.vb" Inherits="controls_AuditViewer_AuditViewer" %>

<%-- error control --%>
<%@ Register src="~/controls/error/error.ascx" tagname="error" TagPrefix="uc1" %>

<!-- Master Content Wrapper -->
<asp:Panel ID="panelWrapper" runat="server" style="height: 60%">
    <div style="padding:10px;">
        <strong>Audit Filename </strong> &nbsp;
        <table>
        <tr>
            <td style="height: 38px; width: 38px; vertical-align: middle;" >
                    <asp:Panel ID="panelImageWrapper" runat="server">
                    <asp:Image ID="imgFolder" runat="server" ImageUrl="~/images/common/folder.png" ToolTip="Folder Icon" align="absMiddle" style="padding-right: 5px;" />
                </asp:Panel>
            </td>
            <td>
                User Account<br />
                <asp:DropDownList ID="cboUserAccount" runat="server" AutoPostBack="True"></asp:DropDownList> &nbsp; 
            </td>
            <td>
                Audit File<br />
                <asp:DropDownList ID="cboAuditFile" runat="server" AutoPostBack="True"></asp:DropDownList> &nbsp;    
                <asp:ImageButton ID="imgbRefresh" runat="server" ImageUrl="~/images/common/refresh.gif" AlternateText="Reload the View" CausesValidation="False" />
            </td>
        </tr>
        </table>
    </div>

    <asp:Panel ID="panelAuditOutput" runat="server" Width="95%" style="padding: 10px;">
    
        <h3>XIA Server Audit File</h3>
        <table class="xiatable" style="width: 80% !Important;">
            <tr><th style="text-align: left; width: 200px;">User Account</th><td><asp:Label ID="lblUserAccount" runat="server" Text=""></asp:Label></td></tr>
            <tr><th style="text-align: left; width: 200px;">Automation Count</th><td><asp:Label ID="lblAutomationCount" runat="server" Text=""></asp:Label></td></tr>
            <tr><th style="text-align: left; width: 200px;">Summary</th><td><asp:Label ID="lblAutomationSummary" runat="server" Text=""></asp:Label></td></tr>
        </table>
        <br />
        
        <asp:Label ID="lblAuditLogError" runat="server" Text="" CssClass="errortext"></asp:Label>
        <asp:Panel ID="panelAuditData" runat="server">
        </asp:Panel>
        
    </asp:Panel>
    
    
</asp:Panel>


<!-- Error Display Control -->
<uc1:error ID="XIAError" runat="server" Visible="false" />
