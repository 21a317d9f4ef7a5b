<%@ Page Language="VB" MasterPageFile="~/P80.master" AutoEventWireup="false" CodeFile="Config.aspx.vb" Inherits="Config" enableSessionState="True" Title="" %>

<asp:Content ID="Content1" ContentPlaceHolderID="head" Runat="Server">
</asp:Content>

<asp:Content id="Content2" contentplaceholderid="cphRefresh" runat="server">
</asp:Content>

<asp:Content id="Content4" contentplaceholderid="title" runat="server">
    <asp:localize ID="Localize11" runat="server" text="<%$ Resources: PageTitle.Text %>"></asp:localize>
</asp:Content>

<asp:Content id="Content3" contentplaceholderid="cphBody" runat="server">
    
    <div ID="WelcomeText" runat="server">
        <div class="ConfigHeader">
            <asp:localize id="Localize14" runat="server" text="<%$ Resources: Header.Text %>"></asp:localize>
        </div>
        <div class="ConfigWelcome"> 
            <asp:localize id="Localize15" runat="server" text="<%$ Resources: Welcome.Text %>"></asp:localize>
        </div>
    </div>
    <div class="itemHeader">
         <asp:localize id="Localize16" runat="server" text="<%$ Resources: ConfigurationSettings.text %>"></asp:localize>
    </div>
         
    <table width="100%" border="0">
        <tr>
            <td class="ConfigText">&nbsp;</td>
            <td class="ConfigTitles" width="110px"><asp:localize text="<%$ Resources: Language.Text %>"  runat="server" /></td>
            <td class="ConfigText" width="120px"> 
                <asp:DropDownList ID="lstLanguage" runat="server" 
                    AutoPostBack="True" 
                    OnSelectedIndexChanged="lstLanguage_SelectedIndexChanged">
                    <asp:ListItem Value="English" Text="English" 
                        text="<%$ Resources: English.Text %>"></asp:ListItem>
                    <asp:ListItem Value="French" Text="French" 
                        text="<%$ Resources: French.Text %>"></asp:ListItem>
                    <asp:ListItem Value="German" Text="German" 
                        text="<%$ Resources: German.Text %>"></asp:ListItem>
                    <asp:ListItem Value="Japanese" Text="Japanese" 
                        text="<%$ Resources: Japanese.Text %>"></asp:ListItem>
                </asp:DropDownList>
            </td>
            <td class="ConfigDescriptions"><asp:localize text="<%$ Resources: LanguageDescription.Text %>" runat="server" /></td>
        </tr>
        <tr>
            <td class="ConfigText">&nbsp;</td>
            <td class="ConfigTitles"><asp:localize ID="Localize1"  runat="server" text="<%$ Resources: Appearance.Text %>"></asp:localize></td>
            <td class="ConfigText">
                <asp:DropDownList ID="lstGUI" runat="server">
                    <asp:ListItem Value="~/css/thin.css">Thin (Default)</asp:ListItem>
                    <asp:ListItem Value="~/css/expanded.css">Expanded</asp:ListItem>
                    <asp:ListItem Value="~/css/test.css">test</asp:ListItem>
                </asp:DropDownList>
            </td>
            <td class="ConfigDescriptions">
                <asp:localize  ID="Localize2" runat="server" text="<%$ Resources: AppearanceDescription.Text %>"></asp:localize>
            </td>
        </tr>
        <tr><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td></tr>
        <tr>
            <td class="ConfigText">&nbsp;</td>
            <td class="ConfigTitles"><asp:localize ID="Localize3" runat="server" text="<%$ Resources: Refresh.Text %>"></asp:localize></td>
            <td class="ConfigText">
                <asp:DropDownList ID="lstRefresh" runat="server">
                    <asp:ListItem Value="False" Selected="true" Text="Disabled" 
                        text="<%$ Resources: Disabled.Text %>"></asp:ListItem>
                    <asp:ListItem Value="True" Text="Enabled" 
                        text="<%$ Resources: Enabled.Text %>"></asp:ListItem>
                </asp:DropDownList>
            </td>
            <td class="ConfigDescriptions">
                <asp:localize ID="Localize4" runat="server" text="<%$ Resources: RefreshDescription.Text %>"></asp:localize>
            </td>
        </tr>
        <tr>
            <td class="ConfigText">&nbsp;</td>
            <td class="ConfigTitles" width="100px"><asp:localize id="Localize5" runat="server" text="<%$ Resources: RefreshRate.Text %>"></asp:localize></td>
            <td class="ConfigText">
                <asp:TextBox ID="txtRate" Width="60" Text="30" runat="server"></asp:TextBox>
            </td>
            <td class="ConfigDescriptions">
            <asp:localize id="Localize6" runat="server" text="<%$ Resources: RefreshRateDescription.Text %>"></asp:localize>
            </td>
        </tr>
        <tr><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td></tr>
        <tr>
            <td class="ConfigText">&nbsp;</td>
            <td class="ConfigTitles"><asp:localize id="Localize7" runat="server" text="<%$ Resources: ShareSize.Text %>"></asp:localize></td>
            <td class="ConfigText">
                <asp:DropDownList ID="lstShareSize" runat="server">
                    <asp:ListItem Value="False" Selected="true" Text="Disabled" 
                        text="<%$ Resources: Disabled.Text %>"></asp:ListItem>
                    <asp:ListItem Value="True" Text="Enabled" 
                        text="<%$ Resources: Enabled.Text %>"></asp:ListItem>
                </asp:DropDownList>
            </td>
            <td class="ConfigDescriptions">
            <asp:localize id="Localize8" runat="server" text="<%$ Resources: ShareSizeDescription.Text %>"></asp:localize>
            </td>
        </tr>
        <tr><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td></tr>
             <tr>
                <td class="ConfigText">&nbsp;</td>
                <td class="ConfigTitles"><asp:localize ID="Localize17" runat="server" 
                        text="<%$ Resources: Torrent.Text %>"></asp:localize></td>
                <td class="ConfigText">
                    <asp:DropDownList ID="lstTorrent" runat="server" 
                        AutoPostBack="True">
                        <asp:ListItem Value="Disabled" Text="Disabled" 
                            text="<%$ Resources: Disabled.Text %>"></asp:ListItem>
                        <asp:ListItem Value="Enabled" Text="Enabled" 
                            text="<%$ Resources: Enabled.Text %>"></asp:ListItem>
                    </asp:DropDownList>
                </td>
                <td class="ConfigDescriptions"><asp:localize id="Localize18" runat="server" text="<%$ Resources: TorrentDescription.Text %>"></asp:localize></td>
            </tr>
            <asp:Panel ID="pnlTorrentLocation" runat="server" 
                Visible="False">
                <tr>
                    <td class="ConfigText">&nbsp;</td>
                    <td class="ConfigText">
                        <table style="width:265px" cellpadding="0" cellspacing="0">
                            <tr>
                                <td class="ConfigTitles" width="100px"><asp:localize ID="Localize19" runat="server" 
                                    text="<%$ Resources: TorrentLocation.Text %>"></asp:localize></td>
                                <td class="ConfigDescriptions"><asp:localize id="Localize20" runat="server" 
                                    text="<%$ Resources: TorrentLocationDescription.Text %>"></asp:localize>
                                <br />
                                <asp:textbox ID="txtTorrentLocation" Width="250" 
                                    runat="server"></asp:textbox></td>
                            </tr>
                        </table>
                    </td>
                </tr>
            </asp:Panel>
            <tr><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td></tr>
    </table>
        
    <asp:Panel ID="pnlAddins" runat="server" Visible="True">
        <table width="100%" border="0">
            <tr>
                <td class="ConfigText">&nbsp;</td>
                <td class="ConfigTitles" width="110px">
                    <asp:localize ID="Localize9" runat="server" 
                        text="<%$ Resources: AutoExit.Text %>"></asp:localize></td>
                <td class="ConfigText" width="120px">
                    <asp:DropDownList ID="lstAutoExit" runat="server">
                        <asp:ListItem Value="Disabled" Text="Disabled" 
                            text="<%$ Resources: Disabled.Text %>"></asp:ListItem>
                        <asp:ListItem Value="Enabled" Text="Enabled" 
                            text="<%$ Resources: Enabled.Text %>"></asp:ListItem>
                    </asp:DropDownList>
                </td>
                <td class="ConfigDescriptions">
                    <asp:localize ID="Localize10" runat="server" 
                        text="<%$ Resources: AutoExitDescription.Text %>"></asp:localize>
                </td>
            </tr>
            <tr><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td></tr>
            <tr>
                <td class="ConfigText">&nbsp;</td>
                <td class="ConfigTitles"><asp:localize ID="Localize12" runat="server" text="<%$ Resources: CloudberryOnlineBackup.Text %>"></asp:localize></td>
                <td class="ConfigText">
                    <asp:DropDownList ID="lstCloudberry" runat="server">
                        <asp:ListItem Value="Disabled" Text="Disabled" text="<%$ Resources: Disabled.Text %>"></asp:ListItem>
                        <asp:ListItem Value="Enabled" Text="Enabled" text="<%$ Resources: Enabled.Text %>"></asp:ListItem>
                    </asp:DropDownList>
                </td>
                <td class="ConfigDescriptions"><asp:localize id="Localize13" runat="server" text="<%$ Resources: CloudberryDescription.Text %>"></asp:localize>
                <asp:Button ID="btnConfigSave" runat="server" CssClass="button" 
                        Text="<%$ Resources: Save.Text %>" />
                </td>
            </tr>
        </table>
   </asp:Panel>
</asp:Content>
