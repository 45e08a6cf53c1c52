' Shows the members of the security group whose ID and name are held in session, and lets the user
' remove members and save the grid's layout. First-request setup in Page_Load locks the add and
' grid-action controls for directory-synchronized groups or on a passive node. The grid reads its
' rows through NeedDataSource, and ItemDataBound packs each row's user ID, first name and surname
' into its Delete menu item. RadMenu1_ItemClick unpacks those values, recommends password resets
' for the group's password lists, then removes the user and rebinds.
Imports System.Configuration
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI
Imports System.IO
Imports Passwordstate

Partial Class admin_securitygroups_viewmembers
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Setup runs only on the first request, not on postbacks from the grid, menu or buttons.
        If Not Page.IsPostBack Then

            Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = Environment.NewLine & Common.ReturnCSSStyling()

            ' if this is an AD Group, then make the ability to add members disabled
            GridSetting.LoadGridSettings("ViewMembers", Session("ScreenResolution"), RadGrid1)

            ' Directory-synchronized groups get their members from the directory, so manual adding
            ' is switched off.
            If Session("ADSecurityGroup") = True Then
                AddMemberButton.Enabled = False
                AddMemberButton.ToolTip = "Members are automatically synchronized with Active Directory Security Groups"
            End If

            ' The group name is HTML-encoded so any markup in it shows as text rather than being
            ' rendered.
            SecurityGroupLabel.Text = System.Web.HttpUtility.HtmlEncode(Session("SecurityGroupName").ToString())

            ' If we are on a Passive Node, disabled a number of fields
            If Session("PassiveNode") = True Then
                GridActionsComboBox.Enabled = False
                AddMemberButton.Enabled = False
                ' Clearing the client-side handler stops its script from running even though the
                ' button still renders; the CSS class gives it the disabled look.
                AddMemberButton.OnClientClick = Nothing
                AddMemberButton.CssClass = "stLink_Disabled"
            End If

        End If


    End Sub


    Protected Sub AddMemberButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddMemberButton.Click
        ' The target page gets its group context from the same session values this page uses.
        Response.Redirect("addmember.aspx")
    End Sub


    Protected Sub RadMenu1_ItemClick(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadMenuEventArgs)

        ' The value is built in RadGrid1_ItemDataBound as UserID¿FirstName¿Surname, so "7¿A¿B"
        ' gives parms(0) = "7" and the display name "A B" passed at removal.
        Dim parms As String() = e.Item.Value.ToString.Split(New Char() {"¿"c})
        Dim menuText As String = e.Item.Text

        ' Menu items with any other text do nothing here.
        If menuText = "Delete" Then
            ' This runs before the removal, so the query still joins the removed user; if that user
            ' is the last member, the group's lists are found and resets are still recommended.
            SendPasswordResetReminder(Session("SecurityGroupID"))
            SecurityGroup.RemoveUserFromSecurityGroup(Session("SecurityGroupID"), Session("SecurityGroupName"), parms(1) & " " & parms(2), parms(0))
            ' Rebind raises NeedDataSource, so the grid reloads membership without the removed
            ' user.
            RadGrid1.Rebind()
        End If

    End Sub


    ''' <summary>
    ''' Finds each password list the group can access and asks Email.RecommendPasswordReset to
    ''' recommend resets for it. Errors are logged and stored in session instead of being thrown, so
    ''' the caller goes on to remove the user either way.
    ''' </summary>
    Sub SendPasswordResetReminder(SecurityGroupID As String)
        Dim Returnval As String = ""
        Dim sSQL As String = ""
        Dim sAction As String = ""
        Dim iRecordsAffected As Integer = 0
        Dim MyConn As OleDbConnection = Nothing
        Dim MyCommand As OleDbCommand = Nothing
        Dim MyReader As OleDbDataReader = Nothing

        Try

            ' The OLE DB provider name is put in front of the configured connection string.
            MyConn = New OleDbConnection("Provider=SQLNCLI11;" & ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
            MyCommand = New OleDbCommand(sSQL, MyConn)
            MyConn.Open()

            'Initialize SQL Statement
            sSQL = "SELECT DISTINCT PasswordListsACL.PasswordListID, PasswordLists.PasswordList "
            sSQL = sSQL + "FROM [SecurityGroupsMembership] "
            ' Joining through membership makes each list repeat once per member, and DISTINCT
            ' collapses those repeats; a group with no members returns no lists.
            sSQL = sSQL + "INNER JOIN [PasswordListsACL] ON SecurityGroupsMembership.SecurityGroupID = PasswordListsACL.SecurityGroupID "
            sSQL = sSQL + "INNER JOIN [PasswordLists] ON PasswordLists.PasswordListID = PasswordListsACL.PasswordListID "
            ' OLE DB binds "?" placeholders by position, so the parameter name given on the next
            ' lines is not used for matching.
            sSQL = sSQL + "WHERE (SecurityGroupsMembership.SecurityGroupID = ?) "
            MyCommand = New OleDbCommand(sSQL, MyConn)
            MyCommand.Parameters.AddWithValue("SecurityGroupID", SecurityGroupID)
            MyReader = MyCommand.ExecuteReader()
            ' With no rows, no reset recommendations are sent.
            If MyReader.HasRows Then
                While MyReader.Read()
                    Email.RecommendPasswordReset(CType(MyReader.Item("PasswordListID"), String), "", CType(MyReader.Item("PasswordList"), String), "", "")
                End While
            End If

        Catch ex As Exception
            If ex.Message = "RedirectException" Then
                HttpContext.Current.Response.Redirect(Returnval, True)
            Else
                ' These session entries keep the error text and stack trace after the method
                ' returns.
                HttpContext.Current.Session.Item("ErrorCode") = ex.Message.ToString()
                HttpContext.Current.Session.Item("stacktrace") = ex.StackTrace.ToString()
                Common.AddDebugInfoData("General Error", "Error Code = " + ex.Message.ToString() + ", StackTrace = " + ex.StackTrace.ToString(), "Error")
            End If
        Finally
            ' The reader is disposed before its connection.
            If MyReader IsNot Nothing Then MyReader.Dispose()
            If MyCommand IsNot Nothing Then MyCommand.Dispose()
            If MyConn IsNot Nothing Then MyConn.Dispose()
        End Try

    End Sub


    Protected Sub GridActionsComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadComboBoxSelectedIndexChangedEventArgs) Handles GridActionsComboBox.SelectedIndexChanged
        Dim newPageSize As String = GridActionsComboBox.SelectedValue

        ' "0" turns paging off, "Save" keeps the current page size, and any other value is used as
        ' the new page size.
        Select Case newPageSize
            Case "0"
                RadGrid1.AllowPaging = False
            Case "Save"
                ' If PageSize is 20, newPageSize becomes "20", so the saved settings keep the size
                ' already in use.
                newPageSize = RadGrid1.PageSize
            Case Else
                RadGrid1.AllowPaging = True
                RadGrid1.PageSize = newPageSize
        End Select

        GridSetting.SaveGridSettings("ViewMembers", Session("ScreenResolution"), RadGrid1, newPageSize)

        ' Going back to the first page avoids a page index that no longer exists under the new
        ' page size.
        RadGrid1.CurrentPageIndex = 0
        RadGrid1.Rebind()

        ' Reset ComboBox Value, so we can track changes again
        GridActionsComboBox.SelectedValue = "Grid Layout Actions..."

        Dim script As String = "displayPopupMessage('Grid Settings Successfully Saved.');"
        ' Registering under a fixed key adds the popup script once per response.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "runJavaScript", script.ToString, True)
    End Sub


    Protected Sub RadGrid1_ItemDataBound(ByVal sender As Object, ByVal e As Telerik.Web.UI.GridItemEventArgs) Handles RadGrid1.ItemDataBound
        ' The Delete item carries the row's data keys, which RadMenu1_ItemClick splits on "¿".
        If TypeOf e.Item Is GridDataItem Then
            Dim item As GridDataItem = e.Item
            ' Items(0).Items(0) is the first child of the menu's first root item. For UserID 7,
            ' first name A and surname B, the value becomes "7¿A¿B".
            CType(item.FindControl("RadMenu1"), RadMenu).Items(0).Items(0).Value = item.GetDataKeyValue("UserID") & "¿" & item.GetDataKeyValue("FirstName") & "¿" & item.GetDataKeyValue("Surname")
        End If
    End Sub


    Protected Sub RadGrid1_NeedDataSource(ByVal source As Object, ByVal e As Telerik.Web.UI.GridNeedDataSourceEventArgs) Handles RadGrid1.NeedDataSource
        ' The grid calls this whenever it needs data, including after each Rebind.
        RadGrid1.DataSource = SecurityGroup.QuerySecurityGroupMembership(Session("SecurityGroupID"))
    End Sub


    Private Sub RadGrid1_Init(sender As Object, e As System.EventArgs) Handles RadGrid1.Init

        ' Necessary code to remove Standard Filtering options
        Dim menu As GridFilterMenu = RadGrid1.FilterMenu
        Dim i As Integer = 0
        ' Every filter menu item whose text is not in the list below is removed.
        While i < menu.Items.Count
            If menu.Items(i).Text = "NoFilter" Or menu.Items(i).Text = "Contains" Or menu.Items(i).Text = "DoesNotContain" Or menu.Items(i).Text = "StartsWith" Or menu.Items(i).Text = "EndsWith" Or menu.Items(i).Text = "EqualTo" Or menu.Items(i).Text = "NotEqualTo" Or menu.Items(i).Text = "GreaterThan" Or menu.Items(i).Text = "LessThan" Or menu.Items(i).Text = "GreaterThanOrEqualTo" Or menu.Items(i).Text = "LessThanOrEqualTo" Then

                ' do nothing

            Else
                menu.Items.RemoveAt(i)
                ' RemoveAt shifts later items down, so i steps back and the item now at i is
                ' checked next. For [NoFilter, Between, Contains], removing Between at 1 leaves
                ' Contains at 1, which is then checked.
                i = i - 1
            End If
            i = i + 1
        End While

    End Sub


    Protected Sub ReturnButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReturnButton.Click
        Response.Redirect("default.aspx")
    End Sub


End Class
