<%@ Page Language="VB"  AutoEventWireup="false" CodeFile="configuration.aspx.vb" Inherits="configuration" %>
<%@ Register src="controls/error/error.ascx" tagname="error" tagprefix="uc1" %>
<%@ Register src="controls/header/header.ascx" tagname="header" tagprefix="uc2" %>
<%@ Register assembly="ComponentArt.Web.UI" namespace="ComponentArt.Web.UI" tagprefix="ComponentArt" %>
<%@ Register src="controls/menu/menu.ascx" tagname="menu" tagprefix="uc3" %>
<%@ OutputCache Location="None" %>


<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">

<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server">
    <meta http-equiv="X-UA-Compatible" content="IE=EmulateIE7" />
    <title>XIA Server Configuration</title>
	<link href="css/calsanex.css" rel="stylesheet" type="text/css"> 
    <link href="css/tab.css" rel="stylesheet" type="text/css" />

</head>
<body id="XIABody" runat="server">
    
    <!-- Used to show that the system is transitioning -->
    <div id="transitionDiv" class="modalBackground" style="display: none;">
    </div>

    <form id="frmMaster" runat="server">
   
    <!-- Header Controls -->
    <uc2:header id="XIAHeader" ShowMenu="false" CustomInfo="XIA Configuration" runat="server"/>

    <!-- Busy Dialog -->
    <ComponentArt:Dialog Width="200" id="BusyDialog" runat="server" 
		ModalMaskImage="images/common/alpha.png" 
		ContentClientTemplateId="content"	
		Modal="true" 
		RenderOverWindowedObjects="true" 
		Alignment="MiddleCentre"			
		HeaderCssClass="BusyHeader">            
		<ClientEvents>
        </ClientEvents>
		<ClientTemplates>
			<ComponentArt:ClientTemplate ID="content">	
            <div class="busyContent">
                XIA is updating its configuration <br />Please wait...
            </div>
            </ComponentArt:ClientTemplate>
        </ClientTemplates>	
	</ComponentArt:Dialog>
    
    <!-- The Command Menu -->
    <div style="background-image: url(images/menu/menubackground.gif); height: 20px; overflow: hidden; margin-bottom: 7px; padding-left: 10px; border-bottom: solid 1px #777777;"> 
         <asp:image ID="imgConfig" align="absmiddle" ImageUrl="~/images/menu/options.gif" runat="server"/> XIA Server Configuration
    </div>

    
    <!-- Main Content Starts -->
    <asp:Panel ID="panelWrapper" runat="server">
        <div style="margin-left: 5px; margin-bottom: 10px;">
              <!-- Start Configuration Tabs -->
            <ComponentArt:TabStrip id="tabStrip_config" DefaultGroupTabSpacing="1" runat="server" CssClass="TopGroup_Tab"
				DefaultItemLookID="DefaultTabLook" 
				DefaultSelectedItemLookID="SelectedTabLook" 
				DefaultDisabledItemLookID="DisabledTabLook"               
                ImagesBaseUrl="images/tabstrip"
				MultiPageId="mpage_Config" ClientTarget="Downlevel" ScrollDownLookID="DefaultTabLook" ScrollLeftLookId="DefaultTabLook" ScrollRightLookId="DefaultTabLook" ScrollUpLookId="DefaultTabLook"    
                TopGroupTabSpacing="1"                        
				>
				<Tabs>
					<ComponentArt:TabStripTab ID="tabServerConfig" DefaultSubGroupTabSpacing="1" SubGroupTabSpacing="1" Text="General"></ComponentArt:TabStripTab>
                    <ComponentArt:TabStripTab ID="tabLicensing" DefaultSubGroupTabSpacing="1" SubGroupTabSpacing="1" Text="Licensing"></ComponentArt:TabStripTab>
                    <ComponentArt:TabStripTab ID="tabMailSettings" DefaultSubGroupTabSpacing="1" SubGroupTabSpacing="1" Text="SMTP Settings"></ComponentArt:TabStripTab>
                    <ComponentArt:TabStripTab ID="tabDebug" DefaultSubGroupTabSpacing="1" SubGroupTabSpacing="1" Text="Troubleshooting"></ComponentArt:TabStripTab>
                </Tabs>
				<ItemLooks>
					<ComponentArt:ItemLook LookId="DefaultTabLook" 			
						LabelPaddingLeft="10"
						LabelPaddingRight="10"
						LabelPaddingTop="5"
						LabelPaddingBottom="4"
						LeftIconUrl="tab_left_icon.gif"
						RightIconUrl="tab_right_icon.gif" HoverLeftIconUrl="hover_tab_left_icon.gif" CssClass="DefaultTab" HoverCssClass="DefaultTabHover" HoverRightIconUrl="hover_tab_right_icon.gif" RightIconHeight="21" LeftIconWidth="3" LeftIconHeight="21" RightIconWidth="3"/>
					<ComponentArt:ItemLook LookId="SelectedTabLook" 			
						CssClass="SelectedTab"
						LabelPaddingLeft="10"
						LabelPaddingRight="10"
						LabelPaddingTop="4"
						LabelPaddingBottom="4"
						LeftIconUrl="selected_tab_left_icon.gif"
						RightIconUrl="selected_tab_right_icon.gif" LeftIconWidth="3" LeftIconHeight="21" RightIconWidth="3" RightIconHeight="21"/>
				</ItemLooks>
			</ComponentArt:TabStrip>
        
            <ComponentArt:MultiPage id="mpage_Config"  runat="server">

                <!-- General Tab -->
                <ComponentArt:PageView id="pgGeneral" runat="server">
                        XIA Server Description<br />
                        <asp:TextBox width="700px" Height="100px" TextMode="MultiLine" ID="txtXIADescription" runat="server"></asp:TextBox>
                    </ComponentArt:PageView>
                
                <!-- Licensing Tab -->
                <ComponentArt:PageView id="pgLicences" runat="server">
                        <br />
                        <asp:Image ID="imgLicenceStatus" ImageAlign="AbsMiddle" runat="server" /> Product Licenced: <asp:Label ID="lblLicenceStatus" Text="" runat="server" /><p />
                        <strong>Customer Name: </strong>  <asp:Label ID="lblCustomerName" Text="Not Licensed" runat="server" /><p />
                        
                        Upload New Licence File 
                         <br />
                        <asp:FileUpload ID="UploadLicence" runat="server" size="60" style="font-family: arial; font-size: 11;" />
                        <asp:Button ID="btnUploadLicence" Text="Upload" style="height: 20px; font-size: 12px;" runat="server" OnClientClick="return confirm('Would you like to upload this Licence?\nThis will overwrite any existing Licence file.');"/><br />
                        <asp:Label ID="lblUploadLicenceError" Text="" runat="server" CssClass="errortext"></asp:Label><p />
                        Installed Licences
                        <asp:Panel id="panelLicences" runat="server" style="display:block;">
                        </asp:Panel>
                        <p />
            
                        
                        
                    </ComponentArt:PageView>
                
                
                <!-- Mail Settings Tab -->
                <ComponentArt:PageView id="pgMailSettings" runat="server">
                        
                        
                    
                        SMTP Server Name or IP Address<br />
                        <asp:TextBox width="400px" ID="txtMailServer" runat="server"></asp:TextBox><p />
                        
                        SMTP Server Port<br />
                        <asp:TextBox width="50px" ID="txtMailServerPort" Text="25" MaxLength="5" runat="server"></asp:TextBox><p />
                        
                        Email From<br />
                        <asp:TextBox width="400px" ID="txtMailFrom" runat="server"></asp:TextBox>
                        
                        
                    </ComponentArt:PageView>
                
                <!-- Trouble Shooting Tab -->
                <ComponentArt:PageView id="pgDebug" runat="server">
                        XIA Server Trouble Shooting Configuration <p />

                        <asp:Panel id="panelSupportOptions" GroupingText="Trace Options" style="margin-top: 10px;" runat="server">
                            <div style="padding: 10px;">
                                <asp:Label ID="lblTraceStatus" Text="-" runat="server" />
                                <br />
                            </div>
                        </asp:Panel>
                        

                        
                    </ComponentArt:PageView>
                
            </ComponentArt:MultiPage> 
            </div> 

            <!-- Control Buttons -->
            <div style="width: 95%; text-align: right; padding-right: 20px; padding-top: 5px;">
                <asp:Button ID="btnCancel" Text="Cancel" runat="server" OnClientClick="BusyDialog.show();"/>                
                <asp:Button ID="btnSave" Text=" Save "  runat="server" OnClientClick="BusyDialog.show();"/>
            </div> 

        </div>
    </asp:Panel>
    
    <!-- Error Control -->
    <uc1:error ID="XIAError" runat="server" Visible="false"/>

    </form>
</body>
</html>
