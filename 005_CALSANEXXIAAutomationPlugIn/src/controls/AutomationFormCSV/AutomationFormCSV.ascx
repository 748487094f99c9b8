<%@ Control Language="VB" AutoEventWireup="false" CodeBehind="AutomationFormCSV.ascx.vb" Inherits="AutomationFormCSV" %>
<%@ Register Src="~/controls/Error/Error.ascx" TagName="Error" TagPrefix="XIA" %>
<%@ Import Namespace="CALSANEX.XIA.Exchange" %>
<%@ Import Namespace="System.Xml" %>
<%@ Import Namespace="System.IO" %>

<!-- Master Content Wrapper -->
<asp:Panel ID="panelWrapper" runat="server" style="height: 60%">

     <!-- Section Header -->
    <div style="border-bottom: 999999; padding: 10px; background-color: #EEEFFF; border-bottom: solid 1px #667788; margin-bottom: 10px;">
        <table>
        <tr>
            <td>
                <asp:Image ID="imgInfo" runat="server" ImageUrl="~/images/common/CSVIcon.gif" ToolTip="CSV Icon" align="absMiddle" style="padding-right: 5px;" />
            </td>
            <td>
                Please select the Automation Profile<br />
                <asp:DropDownList ID="cboAutomationProfiles" runat="server" style="padding-right: 5px;" AutoPostBack="True" OnChange="__doPostBack('cboAutomationProfiles','');" CausesValidation="false" /> 
                <asp:ImageButton ID="imgbRefresh" runat="server" ImageUrl="~/images/common/refresh.gif" AlternateText="Click to clear the form and restart" CausesValidation="false" />
            </td>
        </tr>
        </table>
    </div>
    
    <!-- Displays Automation notes (if configured) to the user -->
    <asp:Panel id="panelAutomationNotes" runat="server" GroupingText="<strong>Notes on this Task</strong>" style="margin-bottom: 10px; width: 80%; padding-left:10px;">
        <div style="padding: 10px; padding-left: 12px;">
            <asp:Label ID="lblAutomationNotes" runat="server" Text="" CssClass="" />
        </div>
    </asp:Panel>
    

    <!-- The CSV Selection Controls -->
    <asp:Panel ID="panelControls" runat="server" style="padding: 10px; padding-top: 0px;">
        
        <!-- Displays provision notes (if configured) to the user -->
        <asp:Panel ID="panelProvisionNotes" runat="server" CssClass="provisionNotes">
            <asp:Label ID="lblProvisionNotes" runat="server" Text="" />
        </asp:Panel>
        
        <!-- File Upload Controls -->        
        
        Please select the CSV File to Upload <asp:Label ID="lblUploadCSVError" runat="server" Text="" CssClass="errortext" /><br />
        <asp:FileUpload ID="UploadCSV" runat="server" style="font-size: 12px;" size="70" />
        <asp:Button ID="btnUploadCSV" runat="server" Text="Upload" OnClientClick="ShowBusy('Uploading and reading CSV File...', false);" style="height: 20px; font-size: 11px;" />
        <br /><br />
        
        <!-- Information about the CSV File -->
        <asp:Panel ID="panelConfigurationInformation" runat="server">
        
            <!-- Output Status -->
            CSV File Status:<br />
            <table class="xiatable" width="400px" style="width: 50%;">
                <tr><th width="140px" style="text-align: left;">CSV File</th><td><asp:Label ID="lblCSVFile" runat="server" Text="No file loaded" EnableViewState="false" /></td></tr>
                <tr><th width="200px" style="text-align: left;">Lines / Errors</th><td><asp:Label ID="lblCSVLinesErrors" runat="server" Text="No file loaded" EnableViewState="false" /></td></tr>
            </table>
            <p />
        
            CSV Contents Preview<br />
            <asp:Panel ID="panelCSVFormat" runat="server" style="overflow: auto; display: block;">
            </asp:Panel>
            
        </asp:Panel>
        
    </asp:Panel>
    <asp:Label ID="lblProfileError" runat="server" Text="" style="padding: 10px;" />

    
    <!-- Next / Cancel Buttons -->
    <asp:Panel ID="panelCommandButtons" runat="server" Width="95%" style="padding: 10px; text-align: right;" Enabled="False">
        <asp:Button ID="btnBack" runat="server" Text="  Back  " Enabled="False" />
        <asp:Button ID="btnNext" runat="server" Text="  Next  " OnClientClick="return confirm('Are you sure you wish to proceed with this Mass Automation?');" />
    </asp:Panel>
    

</asp:Panel>


<!-- Error Display Control -->
<XIA:Error ID="XIAError" runat="server" Visible="false" />
