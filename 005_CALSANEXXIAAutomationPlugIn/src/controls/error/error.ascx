<%@ Control Language="VB" AutoEventWireup="false" Inherits="ErrorControl" %>

 <!-- Section Header -->
<div style="border-bottom: 999999; padding: 10px; background-color: #EEEFFF; border-bottom: solid 1px #667788; margin-bottom: 10px;">
    <table>
    <tr>
        <td>
            <asp:Panel ID="panelImageWrapper" runat="server">
                <asp:Image ID="imgError" runat="server" ImageUrl="~/images/common/errorlarge.png" align="absMiddle" />
            </asp:Panel>
        </td>
        <td style="vertical-align: middle;">
            <h3><asp:Label ID="lblErrorTitle" EnableViewState="false" runat="server" Text="" /></h3>
            XIA Master Error Control
        </td>
    </tr>
    </table>
</div>

<div style="padding: 20px;">
    <strong>Error Message:</strong><br />
    <asp:Label ID="lblErrorMessage" runat="server" Text="" /><p />
    <table class="xiatable" style="width: 400px;">
        <tr><th>Date / Time:</th><td><asp:Label EnableViewState="false" ID="lblNow" runat="server" Text="" /></td></tr>
        <tr><th>User Account:</th><td><asp:Label EnableViewState="false" ID="lblUserAccount" runat="server" Text="" /></td></tr>
    </table>
</div>
