Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope>
    Public Class admin_securitygroups_viewmembers_aspx
        Inherits Global.admin_securitygroups_viewmembers
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/admin/securitygroups/viewmembers.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/admin/securitygroups/viewmembers.aspx"
                dependencies(1) = "~/admin/securitygroups/viewmembers.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode>
        Private Function __BuildControl__control2() As LiteralControl
            Return New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control3() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "~/App_Themes/stylesheet-8000.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "~/App_Themes/Menu.Metro.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control5() As LiteralControl
            Return New LiteralControl(vbCrLf &
                "<script type=""text/javascript"" src=""/App_JScript/jquery-3.3.1.min.js""></script>" & vbCrLf &
                "<script type=""text/javascript"" src=""/App_JScript/cs_library-8397.min.js""></script>" & vbCrLf)
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control6() As HtmlTitle
            Return New HtmlTitle()
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllitHead() As WebControls.Literal
            Dim headLiteral As New WebControls.Literal()
            Me.litHead = headLiteral
            headLiteral.ID = "litHead"
            Return headLiteral
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control7() As RadCodeBlock
            Dim codeBlock As New RadCodeBlock()
            codeBlock.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control7))
            Return codeBlock
        End Function

        Private Sub __Render__control7(__w As HtmlTextWriter, parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 0, 572, True)
            __w.Write(Telerik.Web.SkinRegistrar.GetWebResourceUrl(Me.Page, GetType(RadGrid), "Telerik.Web.UI.Skins.Metro.Common.radActionsSprite.png"))
            Me.WriteUTF8ResourceString(__w, 572, 35, True)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control8() As LiteralControl
            Return New LiteralControl(vbCrLf &
                "<script type=""text/javascript"">" & vbCrLf & vbCrLf &
                "    function onGridMenuClicked(sender, eventArgs) {" & vbCrLf &
                "        var item = eventArgs.get_item();" & vbCrLf & vbCrLf &
                "        if (item.get_text() == 'Delete') {" & vbCrLf &
                "            var proceed = confirm(""Are you sure you want to remove the selected user from the Security Group?"");" & vbCrLf &
                "            if (!proceed)" & vbCrLf &
                "                eventArgs.set_cancel(true);" & vbCrLf &
                "            else" & vbCrLf &
                "                displayPopupMessage(""User Successfully Removed from Security Group"");" & vbCrLf &
                "        }" & vbCrLf &
                "    }" & vbCrLf &
                "</script>" & vbCrLf)
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlRadCodeBlock1() As RadCodeBlock
            Dim codeBlock As New RadCodeBlock()
            Me.RadCodeBlock1 = codeBlock
            codeBlock.ID = "RadCodeBlock1"
            Dim parser As IParserAccessor = codeBlock
            parser.AddParsedSubObject(Me.__BuildControl__control8())
            Return codeBlock
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlHead1() As HtmlHead
            Dim head As New HtmlHead("head")
            Me.Head1 = head
            head.ID = "Head1"
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(Me.__BuildControl__control3())
            parser.AddParsedSubObject(Me.__BuildControl__control4())
            parser.AddParsedSubObject(Me.__BuildControl__control5())
            parser.AddParsedSubObject(Me.__BuildControl__control6())
            parser.AddParsedSubObject(Me.__BuildControllitHead())
            parser.AddParsedSubObject(Me.__BuildControl__control7())
            parser.AddParsedSubObject(Me.__BuildControlRadCodeBlock1())
            Return head
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control9() As LiteralControl
            Return New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control10() As LiteralControl
            Return New LiteralControl(vbCrLf & "    ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlRadScriptManager1() As RadScriptManager
            Dim scriptManager As New RadScriptManager()
            Me.RadScriptManager1 = scriptManager
            scriptManager.ID = "RadScriptManager1"
            scriptManager.AsyncPostBackTimeout = 3600
            Return scriptManager
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control11() As LiteralControl
            Return New LiteralControl(vbCrLf & "    ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control15() As AjaxUpdatedControl
            Dim updatedControl As New AjaxUpdatedControl()
            updatedControl.ControlID = "RadGrid1"
            Return updatedControl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control14(__ctrl As AjaxUpdatedControlsCollection)
            __ctrl.Add(Me.__BuildControl__control15())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control13() As AjaxSetting
            Dim setting As New AjaxSetting()
            setting.AjaxControlID = "RadGrid1"
            Me.__BuildControl__control14(setting.UpdatedControls)
            Return setting
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control12(__ctrl As AjaxSettingsCollection)
            __ctrl.Add(Me.__BuildControl__control13())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlRadAjaxManager1() As RadAjaxManager
            Dim ajaxManager As New RadAjaxManager()
            Me.RadAjaxManager1 = ajaxManager
            ajaxManager.ApplyStyleSheetSkin(Me)
            ajaxManager.ID = "RadAjaxManager1"
            CType(ajaxManager, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            Me.__BuildControl__control12(ajaxManager.AjaxSettings)
            Return ajaxManager
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control16() As LiteralControl
            Return New LiteralControl(vbCrLf & vbCrLf & "<div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control17() As LiteralControl
            Return New LiteralControl(vbCrLf &
                "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf &
                "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf &
                "         <div class=""title"">")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlImage2() As WebControls.Image
            Dim imageControl As New WebControls.Image()
            Me.Image2 = imageControl
            imageControl.ApplyStyleSheetSkin(Me)
            imageControl.ID = "Image2"
            imageControl.ImageUrl = "~/images/black-user-accounts-16.png"
            imageControl.ImageAlign = ImageAlign.Baseline
            Return imageControl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control18() As LiteralControl
            Return New LiteralControl("&nbsp;View Local Security Group Members</div> " & vbCrLf &
                "    <div class=""line"" style=""width: 330px;""></div> " & vbCrLf &
                "    ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlRadCodeBlock2() As RadCodeBlock
            Dim codeBlock As New RadCodeBlock()
            Me.RadCodeBlock2 = codeBlock
            codeBlock.ID = "RadCodeBlock2"
            codeBlock.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderRadCodeBlock2))
            Return codeBlock
        End Function

        Private Sub __RenderRadCodeBlock2(__w As HtmlTextWriter, parameterContainer As Control)
            __w.Write(vbCrLf & "        Listed below are all the users who have been assigned to the Local Security Group <strong>'")
            __w.Write(HttpUtility.HtmlEncode(Session("SecurityGroupName")))
            __w.Write("'</strong>." & vbCrLf & "    ")
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control19() As LiteralControl
            Return New LiteralControl(vbCrLf &
                "    " & vbCrLf &
                "    <br /><br /><br />" & vbCrLf &
                "    " & vbCrLf &
                "    <table cellpadding=""0"" cellspacing=""0"" width=""100%;"">" & vbCrLf &
                "    <tr>" & vbCrLf &
                "    <td><h3 class=""passwordList"" style=""padding-bottom: 2px;"">")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlSecurityGroupLabel() As WebControls.Label
            Dim groupLabel As New WebControls.Label()
            Me.SecurityGroupLabel = groupLabel
            groupLabel.ApplyStyleSheetSkin(Me)
            groupLabel.ID = "SecurityGroupLabel"
            groupLabel.Text = ""
            Return groupLabel
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control20() As LiteralControl
            Return New LiteralControl("</h3></td>" & vbCrLf &
                "    <td style=""text-align:right; padding-top: 9px;"">" & vbCrLf &
                "        ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlImage1() As WebControls.Image
            Dim imageControl As New WebControls.Image()
            Me.Image1 = imageControl
            imageControl.ApplyStyleSheetSkin(Me)
            imageControl.ID = "Image1"
            imageControl.ImageUrl = "~/images/useraccount.png"
            imageControl.ImageAlign = ImageAlign.TextTop
            imageControl.Height = New Unit(12.0R, UnitType.Pixel)
            imageControl.Width = New Unit(12.0R, UnitType.Pixel)
            Return imageControl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control21() As LiteralControl
            Return New LiteralControl(" User Account" & vbCrLf &
                "    </td>" & vbCrLf &
                "    </tr>" & vbCrLf &
                "    </table>" & vbCrLf &
                "    " & vbCrLf &
                "     ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control26() As LiteralControl
            Dim literalControl As New LiteralControl(vbCrLf & "        ")
            literalControl.TemplateControl = Me
            Return literalControl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control31() As RadMenuItem
            Dim menuItem As New RadMenuItem()
            menuItem.ApplyStyleSheetSkin(Me)
            menuItem.FocusedCssClass = "BaseColor"
            menuItem.Text = "Delete"
            menuItem.ImageUrl = "~/images/black-delete-16.png"
            CType(menuItem, IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
            Return menuItem
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control30(__ctrl As RadMenuItemCollection)
            __ctrl.Add(Me.__BuildControl__control31())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control29() As RadMenuItem
            Dim menuItem As New RadMenuItem()
            menuItem.ApplyStyleSheetSkin(Me)
            menuItem.GroupSettings.OffsetY = 2
            menuItem.GroupSettings.OffsetX = 1
            menuItem.PostBack = False
            CType(menuItem, IAttributeAccessor).SetAttribute("style", "height:18px; margin-top: -2px; cursor: pointer;")
            menuItem.ImageUrl = "~/images/action3.png"
            menuItem.HoveredImageUrl = "~/images/action3_hover.png"
            menuItem.ExpandedImageUrl = "~/images/action3_expanded.png"
            Me.__BuildControl__control30(menuItem.Items)
            Return menuItem
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control28(__ctrl As RadMenuItemCollection)
            __ctrl.Add(Me.__BuildControl__control29())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control27() As RadMenu
            Dim menu As New RadMenu()
            menu.TemplateControl = Me
            menu.ApplyStyleSheetSkin(Me)
            menu.ID = "RadMenu1"
            menu.Skin = "Metro"
            CType(menu, IAttributeAccessor).SetAttribute("style", "padding-left: 15px; z-index: 10;")
            menu.OnClientItemClicking = "onGridMenuClicked"
            menu.BorderColor = System.Drawing.Color.Transparent
            menu.BackColor = System.Drawing.Color.Transparent
            menu.ForeColor = System.Drawing.Color.Transparent
            menu.ClickToOpen = True
            menu.ExpandAnimation.Duration = 1
            menu.CollapseAnimation.Duration = 1
            Me.__BuildControl__control28(menu.Items)
            AddHandler menu.ItemClick, AddressOf Me.RadMenu1_ItemClick
            Return menu
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control32() As LiteralControl
            Dim literalControl As New LiteralControl(vbCrLf & "                    ")
            literalControl.TemplateControl = Me
            Return literalControl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control25(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.__BuildControl__control26())
            parser.AddParsedSubObject(Me.__BuildControl__control27())
            parser.AddParsedSubObject(Me.__BuildControl__control32())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control24() As GridTemplateColumn
            Dim column As New GridTemplateColumn()
            column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control25), Nothing)
            column.UniqueName = "ActionsColumn"
            column.HeaderText = "Actions"
            column.AllowFiltering = False
            column.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            column.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            column.ItemStyle.Width = New Unit(60.0R, UnitType.Pixel)
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control35() As LiteralControl
            Dim literalControl As New LiteralControl(vbCrLf & "            ")
            literalControl.TemplateControl = Me
            Return literalControl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control36() As WebControls.Image
            Dim imageControl As New WebControls.Image()
            imageControl.TemplateControl = Me
            imageControl.ApplyStyleSheetSkin(Me)
            imageControl.ID = "SecurityGroupImage"
            imageControl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
            imageControl.ImageUrl = "~/images/useraccount.png"
            CType(imageControl, IAttributeAccessor).SetAttribute("Style", "vertical-align: middle; width: 12px; height: 12px;")
            Return imageControl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control37() As DataBoundLiteralControl
            Dim boundLiteral As New DataBoundLiteralControl(3, 2)
            boundLiteral.TemplateControl = Me
            boundLiteral.SetStaticString(0, vbCrLf & "            ")
            boundLiteral.SetStaticString(1, vbCrLf & "            ")
            boundLiteral.SetStaticString(2, vbCrLf & "            ")
            AddHandler boundLiteral.DataBinding, AddressOf Me.__DataBind__control37
            Return boundLiteral
        End Function

        Public Sub __DataBind__control37(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As GridItem = CType(target.BindingContainer, GridItem)
            target.SetDataBoundString(0, Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(container.DataItem, "FirstName").ToString() = ""), "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("FirstName").ToString())), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(container.DataItem, "Surname").ToString() = ""), "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("Surname").ToString())), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control34(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.__BuildControl__control35())
            parser.AddParsedSubObject(Me.__BuildControl__control36())
            parser.AddParsedSubObject(Me.__BuildControl__control37())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control33() As GridTemplateColumn
            Dim column As New GridTemplateColumn()
            column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control34), Nothing)
            column.UniqueName = "UsersName"
            column.DataField = "UsersName"
            column.SortExpression = "UsersName"
            column.HeaderText = "User's Name"
            column.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            column.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control40() As DataBoundLiteralControl
            Dim boundLiteral As New DataBoundLiteralControl(2, 1)
            boundLiteral.TemplateControl = Me
            boundLiteral.SetStaticString(0, vbCrLf & "             ")
            boundLiteral.SetStaticString(1, vbCrLf & "             ")
            AddHandler boundLiteral.DataBinding, AddressOf Me.__DataBind__control40
            Return boundLiteral
        End Function

        Public Sub __DataBind__control40(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As GridItem = CType(target.BindingContainer, GridItem)
            target.SetDataBoundString(0, Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(container.DataItem, "UserID").ToString()) = "", "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("UserID").ToString())), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control39(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.__BuildControl__control40())
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control41(__ctrl As TableItemStyle)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control38() As GridTemplateColumn
            Dim column As New GridTemplateColumn()
            column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control39), Nothing)
            column.DataField = "UserID"
            column.UniqueName = "UserID"
            column.SortExpression = "UserID"
            column.HeaderText = "UserID"
            column.DataType = GetType(String)
            Me.__BuildControl__control41(column.ItemStyle)
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control44() As DataBoundLiteralControl
            Dim boundLiteral As New DataBoundLiteralControl(2, 1)
            boundLiteral.TemplateControl = Me
            boundLiteral.SetStaticString(0, vbCrLf & "             ")
            boundLiteral.SetStaticString(1, vbCrLf & "             ")
            AddHandler boundLiteral.DataBinding, AddressOf Me.__DataBind__control44
            Return boundLiteral
        End Function

        Public Sub __DataBind__control44(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As GridItem = CType(target.BindingContainer, GridItem)
            target.SetDataBoundString(0, Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(container.DataItem, "EmailAddress").ToString()) = "", "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("EmailAddress").ToString())), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control43(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.__BuildControl__control44())
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control45(__ctrl As TableItemStyle)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control42() As GridTemplateColumn
            Dim column As New GridTemplateColumn()
            column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control43), Nothing)
            column.DataField = "EmailAddress"
            column.UniqueName = "EmailAddress"
            column.SortExpression = "EmailAddress"
            column.HeaderText = "Email Address"
            column.DataType = GetType(String)
            Me.__BuildControl__control45(column.ItemStyle)
            Return column
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control23(__ctrl As GridColumnCollection)
            __ctrl.Add(Me.__BuildControl__control24())
            __ctrl.Add(Me.__BuildControl__control33())
            __ctrl.Add(Me.__BuildControl__control38())
            __ctrl.Add(Me.__BuildControl__control42())
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control22(__ctrl As GridTableView)
            Dim keyNames(2) As String
            keyNames(0) = "UserID"
            keyNames(1) = "FirstName"
            keyNames(2) = "Surname"
            __ctrl.DataKeyNames = keyNames
            Dim clientKeyNames(2) As String
            clientKeyNames(0) = "UserID"
            clientKeyNames(1) = "FirstName"
            clientKeyNames(2) = "Surname"
            __ctrl.ClientDataKeyNames = clientKeyNames
            Me.__BuildControl__control23(__ctrl.Columns)
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control46(__ctrl As GridGroupingSettings)
            __ctrl.CaseSensitive = False
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control48(__ctrl As GridSelecting)
            __ctrl.AllowRowSelect = False
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control49(__ctrl As GridResizing)
            __ctrl.AllowResizeToFit = True
            __ctrl.AllowColumnResize = True
            __ctrl.AllowRowResize = False
            __ctrl.ResizeGridOnColumnResize = False
            __ctrl.ClipCellContentOnResize = False
            __ctrl.EnableRealTimeResize = False
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control47(__ctrl As GridClientSettings)
            __ctrl.AllowColumnsReorder = True
            __ctrl.ReorderColumnsOnClient = False
            __ctrl.ColumnsReorderMethod = GridClientSettings.GridColumnsReorderMethod.Reorder
            __ctrl.EnableRowHoverStyle = True
            Me.__BuildControl__control48(__ctrl.Selecting)
            Me.__BuildControl__control49(__ctrl.Resizing)
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control51(__ctrl As AnimationSettings)
            __ctrl.Type = AnimationType.OutQuint
            __ctrl.Duration = 200
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control50(__ctrl As GridFilterMenu)
            __ctrl.Skin = "Metro"
            __ctrl.EnableTheming = True
            Me.__BuildControl__control51(__ctrl.CollapseAnimation)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlRadGrid1() As RadGrid
            Dim grid As New RadGrid()
            Me.RadGrid1 = grid
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "RadGrid1"
            grid.AllowPaging = True
            grid.AllowSorting = True
            grid.Skin = "Metro"
            grid.AutoGenerateColumns = False
            CType(grid, IAttributeAccessor).SetAttribute("AllowColumnResize", "True")
            grid.ShowStatusBar = True
            grid.EnableLinqExpressions = False
            grid.PageSize = 10
            grid.PagerStyle.Mode = GridPagerMode.Advanced
            Me.__BuildControl__control22(grid.MasterTableView)
            Me.__BuildControl__control46(grid.GroupingSettings)
            Me.__BuildControl__control47(grid.ClientSettings)
            Me.__BuildControl__control50(grid.FilterMenu)
            Return grid
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control52() As LiteralControl
            Return New LiteralControl(vbCrLf & vbCrLf & "    <div style=""margin-top: 8px;"">" & vbCrLf & "    ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control53() As LiteralControl
            Return New LiteralControl("Return to Security Groups")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlReturnButton() As LinkButton
            Dim button As New LinkButton()
            Me.ReturnButton = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "ReturnButton"
            button.CssClass = "stLink"
            button.CausesValidation = False
            button.ToolTip = "Return to the list of Security Groups"
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(Me.__BuildControl__control53())
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control54() As LiteralControl
            Return New LiteralControl("&nbsp;|&nbsp;" & vbCrLf & "    ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control55() As LiteralControl
            Return New LiteralControl("Add Members")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlAddMemberButton() As LinkButton
            Dim button As New LinkButton()
            Me.AddMemberButton = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "AddMemberButton"
            button.CssClass = "stLink"
            button.CausesValidation = False
            button.ToolTip = "Add new members to the Local Security Group"
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(Me.__BuildControl__control55())
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control56() As LiteralControl
            Return New LiteralControl("&nbsp;|&nbsp;" & vbCrLf & "    ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control57() As LiteralControl
            Return New LiteralControl(vbCrLf & "        ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control59() As RadComboBoxItem
            Dim item As New RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "Grid Layout Actions..."
            item.Font.Italic = True
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control60() As RadComboBoxItem
            Dim item As New RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "Save Grid Layout"
            item.Value = "Save"
            item.ImageUrl = "/images/black-save-16.png"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control61() As RadComboBoxItem
            Dim item As New RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "Reset to 10 Records"
            item.Value = "10"
            item.ImageUrl = "/images/black-bars-10-16.png"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control62() As RadComboBoxItem
            Dim item As New RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "Reset to 20 Records"
            item.Value = "20"
            item.ImageUrl = "/images/black-bars-20-16.png"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control63() As RadComboBoxItem
            Dim item As New RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "Reset to 30 Records"
            item.Value = "30"
            item.ImageUrl = "/images/black-bars-30-16.png"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control64() As RadComboBoxItem
            Dim item As New RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "Reset to 40 Records"
            item.Value = "40"
            item.ImageUrl = "/images/black-bars-40-16.png"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control65() As RadComboBoxItem
            Dim item As New RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "Reset to 50 Records"
            item.Value = "50"
            item.ImageUrl = "/images/black-bars-50-16.png"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control66() As RadComboBoxItem
            Dim item As New RadComboBoxItem()
            item.ApplyStyleSheetSkin(Me)
            item.Text = "Reset to All Records"
            item.Value = "0"
            item.ImageUrl = "/images/black-bars-all-16.png"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control58(__ctrl As RadComboBoxItemCollection)
            __ctrl.Add(Me.__BuildControl__control59())
            __ctrl.Add(Me.__BuildControl__control60())
            __ctrl.Add(Me.__BuildControl__control61())
            __ctrl.Add(Me.__BuildControl__control62())
            __ctrl.Add(Me.__BuildControl__control63())
            __ctrl.Add(Me.__BuildControl__control64())
            __ctrl.Add(Me.__BuildControl__control65())
            __ctrl.Add(Me.__BuildControl__control66())
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlGridActionsComboBox() As RadComboBox
            Dim comboBox As New RadComboBox()
            Me.GridActionsComboBox = comboBox
            comboBox.ApplyStyleSheetSkin(Me)
            comboBox.ID = "GridActionsComboBox"
            comboBox.Skin = "Metro"
            comboBox.Width = New Unit(160.0R, UnitType.Pixel)
            comboBox.AutoPostBack = True
            comboBox.OnClientSelectedIndexChanging = "GridActionsIndexChanging"
            Me.__BuildControl__control58(comboBox.Items)
            Return comboBox
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control67() As LiteralControl
            Return New LiteralControl(vbCrLf & "    ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlGridActions() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Me.GridActions = div
            div.ID = "GridActions"
            CType(div, IAttributeAccessor).SetAttribute("style", "display:inline;")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(Me.__BuildControl__control57())
            parser.AddParsedSubObject(Me.__BuildControlGridActionsComboBox())
            parser.AddParsedSubObject(Me.__BuildControl__control67())
            Return div
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control68() As LiteralControl
            Return New LiteralControl(vbCrLf &
                " " & vbCrLf &
                "    </div>" & vbCrLf &
                "</div>" & vbCrLf &
                "            </div>" & vbCrLf &
                "        ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlMainPanel() As RadAjaxPanel
            Dim panel As New RadAjaxPanel()
            Me.MainPanel = panel
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = "MainPanel"
            panel.Width = New Unit(100.0R, UnitType.Percentage)
            panel.Height = New Unit(100.0R, UnitType.Percentage)
            panel.CssClass = "mainPanel"
            Dim parser As IParserAccessor = panel
            parser.AddParsedSubObject(Me.__BuildControl__control17())
            parser.AddParsedSubObject(Me.__BuildControlImage2())
            parser.AddParsedSubObject(Me.__BuildControl__control18())
            parser.AddParsedSubObject(Me.__BuildControlRadCodeBlock2())
            parser.AddParsedSubObject(Me.__BuildControl__control19())
            parser.AddParsedSubObject(Me.__BuildControlSecurityGroupLabel())
            parser.AddParsedSubObject(Me.__BuildControl__control20())
            parser.AddParsedSubObject(Me.__BuildControlImage1())
            parser.AddParsedSubObject(Me.__BuildControl__control21())
            parser.AddParsedSubObject(Me.__BuildControlRadGrid1())
            parser.AddParsedSubObject(Me.__BuildControl__control52())
            parser.AddParsedSubObject(Me.__BuildControlReturnButton())
            parser.AddParsedSubObject(Me.__BuildControl__control54())
            parser.AddParsedSubObject(Me.__BuildControlAddMemberButton())
            parser.AddParsedSubObject(Me.__BuildControl__control56())
            parser.AddParsedSubObject(Me.__BuildControlGridActions())
            parser.AddParsedSubObject(Me.__BuildControl__control68())
            Return panel
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control69() As LiteralControl
            Return New LiteralControl(vbCrLf &
                "        <!-- popupmessage is used to display a message from the bottom of the screen informing the user of certain progress to their actions -->" & vbCrLf &
                "        " & vbCrLf &
                "    </div>" & vbCrLf &
                "    ")
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            Me.form1 = form
            form.ID = "form1"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(Me.__BuildControl__control10())
            parser.AddParsedSubObject(Me.__BuildControlRadScriptManager1())
            parser.AddParsedSubObject(Me.__BuildControl__control11())
            parser.AddParsedSubObject(Me.__BuildControlRadAjaxManager1())
            parser.AddParsedSubObject(Me.__BuildControl__control16())
            parser.AddParsedSubObject(Me.__BuildControlMainPanel())
            parser.AddParsedSubObject(Me.__BuildControl__control69())
            Return form
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control70() As LiteralControl
            Return New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>")
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControlTree(__ctrl As admin_securitygroups_viewmembers_aspx)
            __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
            Me.InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.__BuildControl__control2())
            parser.AddParsedSubObject(Me.__BuildControlHead1())
            parser.AddParsedSubObject(Me.__BuildControl__control9())
            parser.AddParsedSubObject(Me.__BuildControlform1())
            parser.AddParsedSubObject(Me.__BuildControl__control70())
        End Sub

        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1772291777
        End Function

        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
