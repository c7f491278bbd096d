<%@ Page Language="vb" AutoEventWireup="false" CodeFile="passwordreset.aspx.vb" Inherits="admin_passwordreset" ViewStateEncryptionMode="Always" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
  <link href="~/App_Themes/stylesheet-8000.css" rel="stylesheet" type="text/css" />
<script type="text/javascript" src="/App_JScript/jquery-1.9.1.min.js"></script>
<script type="text/javascript" src="/App_JScript/cs_library-8136.min.js"></script>
<title></title>
<asp:Literal ID="litHead" runat="server" />
<style type="text/css">
    .rdContent:hover
    {
        background-color: #f0f8ff;
        cursor: pointer;
    }

    .rdLeft, .rdRight, .rdBottom
    {
        display: none !important;
    }
    .RadDock
    {
        border: 1px solid #b7d2e6;
        border-top: 0px;
    }
    
    .rdTitleBar
    {
         display: block;
         padding-left: 10px; 
    }

    .style3
    {
        width: 111px;
        height: 10px;
    }
    .style4
    {
        width: 570px;
    }
    .style5
    {
        width: 5px;
    }
    .style7
    {
        text-align: left;
        width: 12px;
    }
    .style8
    {
        text-align: left;
        width: 10px;
    }
    .style9
    {
        width: 179px;
        height: 10px;
    }
    .style10
    {
        width: 229px;
        height: 10px;
        font-weight: bold;
    }
    .style12
    {
        text-align: left;
        width: 12px;
        height: 10px;
    }
    .style13
    {
        height: 10px;
    }
    .style14
    {
        width: 179px;
        height: 10px;
    }
    .style15
    {
        width: 100%;
    }
    .style16
    {
        width: 108%;
        vertical-align: top;
    }
    .style17
    {
        width: 555px;
    }
</style>

<telerik:RadCodeBlock ID="RadCodeBlock1" runat="server">
<script type="text/javascript">

    function DownloadPortalInstaller() {
        document.location.href = '/downloads/PasswordstateResetPortal.exe';
    }

    function DownloadInstallGuide() {
        var win = window.open('/help/passwordresetportal/Password_Reset_Portal_Install_Guide.pdf', '_blank');
        win.focus();
    }
</script> 
</telerik:RadCodeBlock>
</head>
<body>
    <form id="form1" runat="server">
        <telerik:RadStyleSheetManager ID="RadStyleSheetManager1" runat="server"></telerik:RadStyleSheetManager>
        <telerik:RadScriptManager ID="RadScriptManager1" runat="server" AsyncPostBackTimeout="3600"></telerik:RadScriptManager>
    <telerik:RadAjaxManager ID="RadAjaxManager1" runat="server" AsyncPostBackTimeout="3600">
        </telerik:RadAjaxManager>
       <div id="outerPageContainer" class="outerPageContainer">
         <telerik:RadAjaxPanel ID="MainPanel" runat="server" Width="100%" Height="100%" CssClass="mainPanel">
        <div id="innerPageContainer" class="innerPageContainer" style="overflow: visible;">
            <div id="paddingContainer" class="paddingContainer">
    <div class="title"><asp:Image ID="Image1" runat="server" ImageUrl="~/images/black-system-settings-16.png" ImageAlign="Baseline" />&nbsp;Password Reset Portal Administration</div> 
    <div class="line" style="width: 335px;"></div>   
        <div style="padding-bottom: 30px;">
            Welcome to the 'Password Reset Portal Administration' area of Passwordstate.
        </div>
        <table cellpadding="0" cellspacing="0">
            <tr>
                <td class="style17">
                    <div class="title"><asp:Image ID="Image2" runat="server" ImageUrl="~/images/black-reporting-16.png" ImageAlign="Baseline" />&nbsp;Statistics</div>
                        <div class="line" style="width: 330px;">                            
                    </div> 
                </td>
            </tr>
            <tr>
                <td class="style17" style="vertical-align: top;">
                    <table style="width: 550px">
                        <tr>
                            <td class="style10">
                                User Stats</td>
                            <td class="style7">
                                &nbsp;</td>
                            <td>
                                &nbsp;</td>
                        </tr>
                        <tr>
                            <td class="style14">
                                &nbsp;&nbsp;&nbsp;Total User Count</td>
                            <td class="style12">
                                :</td>
                            <td class="style13">
                                <asp:Label ID="UsersLabel" runat="server" Text=""></asp:Label>
                            </td>
                        </tr>
                        <tr>
                            <td class="style9">
                                &nbsp;&nbsp;&nbsp;Total Enrolled Users</td>
                            <td class="style7">
                                :</td>
                            <td>
                                <asp:Label ID="EnrolledUsers" runat="server" Text=""></asp:Label>
                            </td>
                        </tr>
                        <tr>
                            <td class="style9">
                                &nbsp;</td>
                            <td class="style7">
                                &nbsp;</td>
                            <td>
                                &nbsp;</td>
                        </tr>
                        <tr>
                            <td class="style10">
                                This Months Unlock and Reset Stats</td>
                            <td class="style7">
                                &nbsp;</td>
                            <td>
                                &nbsp;</td>
                        </tr>
                        <tr>
                            <td class="style9">
                                &nbsp;&nbsp;&nbsp;Unlocks via the Portal</td>
                            <td class="style7">
                                :</td>
                            <td>
                                <asp:Label ID="PortalUnlocks" runat="server" Text=""></asp:Label>
                            </td>
                        </tr>
                        <tr>
                            <td class="style9">
                                &nbsp;&nbsp;&nbsp;Unlocks by Admins</td>
                            <td class="style7">
                                :</td>
                            <td>
                                <asp:Label ID="AdminUnlocks" runat="server" Text=""></asp:Label>
                            </td>
                        </tr>
                        <tr>
                            <td class="style9">
                                &nbsp;&nbsp;&nbsp;Resets via the Portal</td>
                            <td class="style7">
                                :</td>
                            <td>
                                <asp:Label ID="PortalResets" runat="server" Text=""></asp:Label>
                            </td>
                        </tr>
                        <tr>
                            <td class="style9">
                                &nbsp;&nbsp;&nbsp;Resets by Admins</td>
                            <td class="style7">
                                :</td>
                            <td>
                                <asp:Label ID="AdminResets" runat="server" Text=""></asp:Label>
                            </td>
                        </tr>
                        <tr>
                            <td class="style9">
                                &nbsp;</td>
                            <td class="style7">
                                &nbsp;</td>
                            <td>
                                &nbsp;</td>
                        </tr>
                        <tr>
                            <td class="style10">
                                Miscellaneous Stats</td>
                            <td class="style7">
                                &nbsp;</td>
                            <td>
                                &nbsp;</td>
                        </tr>
                        <tr>
                            <td class="style9">
                                &nbsp;&nbsp;&nbsp;Audit Events</td>
                            <td class="style7">
                                :</td>
                            <td>
                                <asp:Label ID="AuditEventsLabel" runat="server" Text=""></asp:Label>
                            </td>
                        </tr>
                    </table>

                    <br />
                    <div class="line" style="width: 330px;"></div>
                    <div style="width: 330px; text-align: right; padding-top: 10px;">
                        <asp:LinkButton ID="DownloadButton" runat="server" CssClass="stLink2" OnClientClick="DownloadPortalInstaller();">Download Portal Installer</asp:LinkButton>
                        <asp:LinkButton ID="InstallGuideButton" runat="server" CssClass="stLink2" OnClientClick="DownloadInstallGuide();">Portal Install Guide</asp:LinkButton>
                    </div>
                </td>
            </tr>
        </table>
        </div>
            </div>
        </telerik:RadAjaxPanel>
        </div>
    </form>
</body>
</html>
