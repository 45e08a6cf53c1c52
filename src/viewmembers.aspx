<%@ Page Language="VB" AutoEventWireup="false" CodeFile="viewmembers.aspx.vb" Inherits="admin_securitygroups_viewmembers" ViewStateEncryptionMode="Always" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
  <link rel="stylesheet" href="~/App_Themes/stylesheet-8000.css" type="text/css" />
<link rel="stylesheet" href="~/App_Themes/Menu.Metro.css" type="text/css" />
<script type="text/javascript" src="/App_JScript/jquery-3.3.1.min.js"></script>
<script type="text/javascript" src="/App_JScript/cs_library-8397.min.js"></script>
<title></title>
<asp:Literal ID="litHead" runat="server" />
<telerik:RadCodeBlock runat="server">
        <script type="text/javascript">
            function pageLoad() {
                $('.ob i').remove();

                $(".filter").change(function (sender, args) {
                    $('.ob i').remove();
                });

                $(".filter").keyup(function (sender, args) {
                    $('.ob i').remove();
                })
            }
        </script>
        <style type="text/css">
            .rgDataDiv {
                height: auto !important;
            }

            .rgActionButton {
                background-image: url('<%= Telerik.Web.SkinRegistrar.GetWebResourceUrl(Page, GetType(Telerik.Web.UI.RadGrid), "Telerik.Web.UI.Skins.Metro.Common.radActionsSprite.png") %>');
            }
        </style>
</telerik:RadCodeBlock>
<telerik:RadCodeBlock ID="RadCodeBlock1" runat="server">
<script type="text/javascript">

    function onGridMenuClicked(sender, eventArgs) {
        var item = eventArgs.get_item();

        if (item.get_text() == 'Delete') {
            var proceed = confirm("Are you sure you want to remove the selected user from the Security Group?");
            if (!proceed)
                eventArgs.set_cancel(true);
            else
                displayPopupMessage("User Successfully Removed from Security Group");
        }
    }
</script>
</telerik:RadCodeBlock>
</head>
<body>
    <form id="form1" runat="server">
    <telerik:RadScriptManager ID="RadScriptManager1" runat="server" AsyncPostBackTimeout="3600"></telerik:RadScriptManager>
    <telerik:RadAjaxManager ID="RadAjaxManager1" runat="server" AsyncPostBackTimeout="3600">
<AjaxSettings>
<telerik:AjaxSetting AjaxControlID="RadGrid1">
<UpdatedControls>
<telerik:AjaxUpdatedControl ControlID="RadGrid1"/>
</UpdatedControls>
</telerik:AjaxSetting>
</AjaxSettings>
</telerik:RadAjaxManager>

<div id="outerPageContainer" class="outerPageContainer">
        <telerik:RadAjaxPanel ID="MainPanel" runat="server" Height="100%" Width="100%" CssClass="mainPanel">
        <div id="innerPageContainer" class="innerPageContainer" style="overflow: visible;">
            <div id="paddingContainer" class="paddingContainer">
         <div class="title"><asp:Image ID="Image2" runat="server" ImageUrl="~/images/black-user-accounts-16.png" ImageAlign="Baseline" />&nbsp;View Local Security Group Members</div> 
    <div class="line" style="width: 330px;"></div> 
    <telerik:RadCodeBlock ID="RadCodeBlock2" runat="server">
        Listed below are all the users who have been assigned to the Local Security Group <strong>'<%= HttpUtility.HtmlEncode(Session("SecurityGroupName")) %>'</strong>.
    </telerik:RadCodeBlock>
    
    <br /><br /><br />
    
    <table cellpadding="0" cellspacing="0" width="100%;">
    <tr>
    <td><h3 class="passwordList" style="padding-bottom: 2px;"><asp:Label ID="SecurityGroupLabel" runat="server" Text=""/></h3></td>
    <td style="text-align:right; padding-top: 9px;">
        <asp:Image ID="Image1" runat="server" ImageUrl="~/images/useraccount.png" ImageAlign="TextTop" Height="12px" Width="12px"/> User Account
    </td>
    </tr>
    </table>
    
     <telerik:RadGrid ID="RadGrid1" runat="server" 
                AllowPaging="true" AllowSorting="true" Skin="Metro" AutoGenerateColumns="false" AllowColumnResize="True" 
                ShowStatusBar="true" EnableLinqExpressions="false" PageSize="10" PagerStyle-Mode="Advanced" >
                <MasterTableView DataKeyNames="UserID,FirstName,Surname" ClientDataKeyNames="UserID,FirstName,Surname">
                    <Columns>
                        <telerik:GridTemplateColumn HeaderText="Actions" UniqueName="ActionsColumn" AllowFiltering="false" HeaderStyle-HorizontalAlign="Center" ItemStyle-Width="60px" ItemStyle-HorizontalAlign="Left">
                            <ItemTemplate>
        <telerik:RadMenu ID="RadMenu1" runat="server" Skin="Metro" style="padding-left: 15px; z-index: 10;" OnClientItemClicking="onGridMenuClicked" BorderColor="Transparent" BackColor="Transparent" ForeColor="Transparent" ClickToOpen="True" ExpandAnimation-Duration="1" CollapseAnimation-Duration="1" OnItemClick="RadMenu1_ItemClick">
                                    <Items>
                                        <telerik:RadMenuItem ImageUrl="~/images/action3.png" HoveredImageUrl="~/images/action3_hover.png" ExpandedImageUrl="~/images/action3_expanded.png" GroupSettings-OffsetY="2" GroupSettings-OffsetX="1" PostBack="false" style="height:18px; margin-top: -2px; cursor: pointer;">
                                            <Items>
                                                <telerik:RadMenuItem FocusedCssClass="BaseColor" Text="Delete" ImageUrl="~/images/black-delete-16.png" style="cursor: pointer;"/>
                                            </Items>
                                        </telerik:RadMenuItem>
                                    </Items>
                                </telerik:RadMenu>
                    </ItemTemplate>
                        </telerik:GridTemplateColumn>
                        <telerik:GridTemplateColumn HeaderText="User's Name" DataField="UsersName" UniqueName="UsersName" SortExpression="UsersName" HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left">
                            <ItemTemplate>
            <asp:Image ID="SecurityGroupImage" runat="server" BorderWidth="0px" ImageUrl="~/images/useraccount.png" Style="vertical-align: middle; width: 12px; height: 12px;" />
            <%# IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "FirstName").ToString() = ""), "&nbsp;", HttpUtility.HtmlEncode(Eval("FirstName").ToString()))%>
            <%# IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "Surname").ToString() = ""), "&nbsp;", HttpUtility.HtmlEncode(Eval("Surname").ToString()))%>
            </ItemTemplate>
                        </telerik:GridTemplateColumn>
                        <telerik:GridTemplateColumn HeaderText="UserID" DataField="UserID" UniqueName="UserID" SortExpression="UserID" DataType="System.String">
                            <ItemTemplate>
             <%# IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "UserID").ToString()) = "", "&nbsp;", HttpUtility.HtmlEncode(Eval("UserID").ToString()))%>
             </ItemTemplate>
                            <ItemStyle />
                        </telerik:GridTemplateColumn>
                        <telerik:GridTemplateColumn HeaderText="Email Address" DataField="EmailAddress" UniqueName="EmailAddress" SortExpression="EmailAddress" DataType="System.String">
                            <ItemTemplate>
             <%# IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "EmailAddress").ToString()) = "", "&nbsp;", HttpUtility.HtmlEncode(Eval("EmailAddress").ToString()))%>
             </ItemTemplate>
                            <ItemStyle />
                        </telerik:GridTemplateColumn>
                     </Columns>
                </MasterTableView>
                <GroupingSettings CaseSensitive="false"/>
                <ClientSettings AllowColumnsReorder="true" ReorderColumnsOnClient="false" ColumnsReorderMethod="Reorder" EnableRowHoverStyle="true">
                    <Selecting AllowRowSelect="false" />
                    <Resizing AllowResizeToFit="true" AllowColumnResize="true" AllowRowResize="false" ResizeGridOnColumnResize="false" ClipCellContentOnResize="false" EnableRealTimeResize="false"></Resizing>
                </ClientSettings>
                <FilterMenu Skin="Metro" EnableTheming="true">
                    <CollapseAnimation Duration="200" Type="OutQuint"></CollapseAnimation>
                </FilterMenu>
            </telerik:RadGrid>

    <div style="margin-top: 8px;">
    <asp:LinkButton ID="ReturnButton" runat="server" CssClass="stLink" 
        CausesValidation="false" ToolTip="Return to the list of Security Groups">Return to Security Groups</asp:LinkButton>&nbsp;|&nbsp;
    <asp:LinkButton ID="AddMemberButton" runat="server" CssClass="stLink" 
        CausesValidation="false" ToolTip="Add new members to the Local Security Group">Add Members</asp:LinkButton>&nbsp;|&nbsp;
    <div id="GridActions" runat="server" style="display:inline;">
        <telerik:RadComboBox ID="GridActionsComboBox" runat="server" Skin="Metro" Width="160px" AutoPostBack="true" OnClientSelectedIndexChanging="GridActionsIndexChanging">
            <Items>
                <telerik:RadComboBoxItem Text="Grid Layout Actions..." Font-Italic="true"/>
                <telerik:RadComboBoxItem Text="Save Grid Layout" Value="Save" ImageUrl="/images/black-save-16.png"/>
                <telerik:RadComboBoxItem Text="Reset to 10 Records" Value="10" ImageUrl="/images/black-bars-10-16.png"/>
                <telerik:RadComboBoxItem Text="Reset to 20 Records" Value="20" ImageUrl="/images/black-bars-20-16.png"/>
                <telerik:RadComboBoxItem Text="Reset to 30 Records" Value="30" ImageUrl="/images/black-bars-30-16.png"/>
                <telerik:RadComboBoxItem Text="Reset to 40 Records" Value="40" ImageUrl="/images/black-bars-40-16.png"/>
                <telerik:RadComboBoxItem Text="Reset to 50 Records" Value="50" ImageUrl="/images/black-bars-50-16.png"/>
                <telerik:RadComboBoxItem Text="Reset to All Records" Value="0" ImageUrl="/images/black-bars-all-16.png"/>
            </Items>
        </telerik:RadComboBox>
    </div>
 
    </div>
</div>
            </div>
        </telerik:RadAjaxPanel>
        <!-- popupmessage is used to display a message from the bottom of the screen informing the user of certain progress to their actions -->
        
    </div>
    </form>
</body>
</html>
