' The page's jobs, through HTTP against the site that ./start serves, as a browser uses it.
Public Class ViewMembersTests
    ''' <summary>
    ''' The exact script the page emits after a grid layout action succeeds; checked after choosing
    ''' a page size.
    ''' </summary>
    Const PopupScript As String = "displayPopupMessage('Grid Settings Successfully Saved.');"

    Private Shared Function Scenario25(Optional pageSize As String = Nothing) As Scenario
        Dim scenario As New Scenario()
        For i As Integer = 1 To 25
            scenario.AddMember($"u{i:00}", $"First{i:00}", "Last", $"{26 - i:00}@example.com")
        Next
        If pageSize IsNot Nothing Then scenario.SaveGridSetting(pageSize)
        Return scenario
    End Function

    ''' <summary>
    ''' Ann has an email and Bob has none, so Bob's email cell renders as &amp;nbsp;. Passing an
    ''' empty admin email makes the reset reminder fail when a member is removed.
    ''' </summary>
    Private Shared Function AnnAndBob(Optional adminEmail As String = "@example.com") As Scenario
        Dim scenario As New Scenario(adminEmail)
        scenario.AddMember("ann", "Ann", "Lee", "ann@example.com")
        scenario.AddMember("bob", "Bob", "Ray")
        Return scenario
    End Function

    <Fact>
    Public Sub ViewMembers_ListsEachMemberAndTheEncodedGroupName()
        Dim scenario As Scenario = AnnAndBob()
        Dim browser As New Browser()
        ' The group name arrives URL-encoded as <b>Ops</b>, and the page must show it HTML-encoded
        ' in both the label and the heading.
        browser.Open($"/signin.aspx?UserID={scenario.Admin}&SecurityGroupID={scenario.GroupID}&SecurityGroupName=%3Cb%3EOps%3C%2Fb%3E")
        Dim page As String = browser.Open()

        Assert.Contains("<span id=""SecurityGroupLabel"">&lt;b&gt;Ops&lt;/b&gt;</span>", page)
        Assert.Contains("Local Security Group <strong>'&lt;b&gt;Ops&lt;/b&gt;'</strong>", page)
        ' Each row is read as a user ID carrying the scenario's Tag prefix; the \w+ in the
        ' patterns below matches that prefix.
        Assert.Equal({scenario.Tag & "ann", scenario.Tag & "bob"}, browser.Rows())
        Assert.Matches("Ann\s+Lee\s+</td><td>\s+\w+ann\s+</td><td>\s+ann@example.com\s+</td>", page)
        Assert.Matches("Bob\s+Ray\s+</td><td>\s+\w+bob\s+</td><td>\s+&nbsp;\s+</td>", page)
    End Sub

    <Fact>
    Public Sub ViewMembers_PagesByThePageSizeSavedForThisUserGridAndResolution()
        Dim scenario As Scenario = Scenario25("20")
        ' The saved size of 20 applies at the default resolution. Signing in with 1280x1024 falls
        ' back to 10 rows, because the setting is matched to the screen resolution as well as the
        ' user and grid.
        Assert.Equal(20, scenario.SignIn().Rows().Count)
        Assert.Equal(10, scenario.SignIn("&ScreenResolution=1280x1024").Rows().Count)

        ' A saved page size of '0' turns paging off: all 25 rows show and no Page$ pager links are
        ' rendered.
        Scenario.Sql($"UPDATE GridSettings SET PageSize = '0' WHERE UserID = '{scenario.Admin}';")
        Dim browser As Browser = scenario.SignIn()
        Assert.Equal(25, browser.Rows().Count)
        Assert.DoesNotContain("Page$", browser.Page)
    End Sub

    <Fact>
    Public Sub SessionCheck_SendsAVisitorWithNoSignedInUserToSignIn()
        Dim browser As New Browser()
        browser.Open()
        ' A visitor with no signed-in user gets a 302 whose ReturnUrl points back at the view
        ' members page.
        Assert.Equal(HttpStatusCode.Found, browser.Status)
        Assert.Equal("/signin.aspx?ReturnUrl=%2fadmin%2fsecuritygroups%2fviewmembers.aspx", browser.Location)
    End Sub

    <Fact>
    Public Sub ADGroup_DisablesAddMembers()
        ' For an Active Directory group, Add Members loses its href and gains an explanatory
        ' tooltip, but the grid actions list stays enabled.
        Dim page As String = New Scenario().SignIn("&ADSecurityGroup=True").Page
        Dim addMembers As String = Regex.Match(page, "<a id=""AddMemberButton""[^>]*>").Value
        Assert.Contains("title=""Members are automatically synchronized with Active Directory Security Groups""", addMembers)
        Assert.DoesNotContain("href", addMembers)
        Assert.DoesNotContain("disabled", Regex.Match(page, "<select[^>]*GridActionsComboBox[^>]*>").Value)
    End Sub

    <Fact>
    Public Sub PassiveNode_DisablesGridLayoutActionsAndAddMembers()
        ' On a passive node, both Add Members and the grid actions list are disabled.
        Dim page As String = New Scenario().SignIn("&PassiveNode=True").Page
        Dim addMembers As String = Regex.Match(page, "<a id=""AddMemberButton""[^>]*>").Value
        Assert.Contains("stLink_Disabled", addMembers)
        Assert.DoesNotContain("href", addMembers)
        Assert.Contains("disabled=""disabled""", Regex.Match(page, "<select[^>]*GridActionsComboBox[^>]*>").Value)
    End Sub

    <Fact>
    Public Sub ReturnAndAddMembers_RedirectBesideThePage()
        Dim browser As Browser = New Scenario().SignIn()
        ' The page is kept so that the second postback is built from the view members page again,
        ' not from the first postback's redirect response.
        Dim page As String = browser.Page
        browser.PostBack("ReturnButton")
        Assert.Equal("/admin/securitygroups/default.aspx", browser.Location)
        browser.Page = page
        browser.PostBack("AddMemberButton")
        Assert.Equal("/admin/securitygroups/addmember.aspx", browser.Location)
    End Sub

    <Fact>
    Public Sub RemoveMember_DeletesTheRowRecordsItAndRecommendsResetsForEachList()
        Dim scenario As Scenario = AnnAndBob()
        scenario.AddPasswordList("Servers")
        scenario.AddPasswordList("Routers")
        Dim browser As Browser = scenario.SignIn()
        browser.Delete(scenario.Tag & "bob")

        Assert.Equal({scenario.Tag & "ann"}, browser.Rows())
        Assert.Equal(scenario.Tag & "ann", Scenario.Sql($"SELECT UserID FROM SecurityGroupsMembership WHERE SecurityGroupID = {scenario.GroupID};"))
        ' Exactly one log entry must name the removed member and the tagged group name.
        Assert.Equal("1", Scenario.Sql($"SELECT COUNT(*) FROM DebugInfo WHERE Details LIKE '%Bob Ray ({scenario.Tag}bob)%Ops{scenario.Tag}%';"))
        ' One reset recommendation is mailed for each password list, here two.
        Assert.Equal({$"Password Reset Recommended - {scenario.Tag}Routers", $"Password Reset Recommended - {scenario.Tag}Servers"}, scenario.Mail())
    End Sub

    <Fact>
    Public Sub RemoveMember_OfTheLastMemberStillRecommendsResets()
        Dim scenario As New Scenario()
        scenario.AddMember("ann", "Ann", "Lee")
        scenario.AddPasswordList("Servers")
        scenario.AddPasswordList("Routers")
        Dim browser As Browser = scenario.SignIn()
        browser.Delete(scenario.Tag & "ann")

        Assert.Empty(browser.Rows())
        ' Removing the only member still sends one mail for each of the two lists.
        Assert.Equal(2, scenario.Mail().Count)
    End Sub

    <Fact>
    Public Sub RemoveMember_WithAFailedReminderLogsItAndStillRebinds()
        ' The failed reminder must not break the request: the page still returns 200, the member
        ' is still removed, and an error is logged.
        Dim scenario As Scenario = AnnAndBob(adminEmail:="")
        scenario.AddPasswordList("Servers")
        Dim browser As Browser = scenario.SignIn()
        browser.Delete(scenario.Tag & "bob")

        Assert.Equal(HttpStatusCode.OK, browser.Status)
        Assert.Equal({scenario.Tag & "ann"}, browser.Rows())
        Assert.Equal("1", Scenario.Sql($"SELECT COUNT(*) FROM SecurityGroupsMembership WHERE SecurityGroupID = {scenario.GroupID};"))
        Assert.NotEqual("0", Scenario.Sql("SELECT COUNT(*) FROM DebugInfo WHERE Title = 'General Error' AND DebugType = 'Error';"))
    End Sub

    <Fact>
    Public Sub GridLayoutActions_ResizeOrUnpageTheGridSaveItAndComeBackToTheFirstPage()
        Dim scenario As Scenario = Scenario25()
        Dim browser As Browser = scenario.SignIn()
        ' The layout action is taken from page 2 to show that it returns to page 1, with u01
        ' first.
        browser.PostBack("RadGrid1", "Page$2")
        browser.PostBack("GridActionsComboBox", "", "GridActionsComboBox", "20")
        Assert.Equal(scenario.Tag & "u01", browser.Rows().First())
        Assert.Equal(20, browser.Rows().Count)
        Assert.Equal("20", scenario.SavedGridSetting())
        ' After the action, the combo returns to its placeholder option.
        Assert.Contains("<option selected=""selected"" value=""Grid Layout Actions..."">", browser.Page)
        Assert.Contains(PopupScript, browser.Page)
        ' A fresh sign-in reads back the saved size of 20.
        Assert.Equal(20, scenario.SignIn().Rows().Count)

        browser.PostBack("GridActionsComboBox", "", "GridActionsComboBox", "0")
        Assert.Equal(25, browser.Rows().Count)
        Assert.DoesNotContain("Page$", browser.Page)
        Assert.Equal("0", scenario.SavedGridSetting())

        ' Save writes the size the page currently holds, 30, even after the stored row has been
        ' deleted.
        browser.PostBack("GridActionsComboBox", "", "GridActionsComboBox", "30")
        Scenario.Sql($"DELETE FROM GridSettings WHERE UserID = '{scenario.Admin}';")
        browser.PostBack("GridActionsComboBox", "", "GridActionsComboBox", "Save")
        Assert.Equal("30", scenario.SavedGridSetting())
    End Sub

    <Fact>
    Public Sub PagingAndSorting_ShowTheNextPageAndOrderByTheClickedColumn()
        Dim scenario As Scenario = Scenario25()
        Dim browser As Browser = scenario.SignIn()
        browser.PostBack("RadGrid1", "Page$2")
        ' With the default size of 10, page 2 holds u11 to u20, which need no zero padding.
        Assert.Equal(Enumerable.Range(11, 10).Select(Function(i) $"{scenario.Tag}u{i}"), browser.Rows())

        browser.PostBack("RadGrid1", "Page$1")
        ' The first sort on EmailAddress is ascending: 01@ to 10@ maps to u25 down to u16. The
        ' second click reverses the order, giving 25@ to 16@, which is u01 to u10.
        browser.PostBack("RadGrid1", "Sort$EmailAddress")
        Assert.Equal(Enumerable.Range(16, 10).Reverse().Select(Function(i) $"{scenario.Tag}u{i}"), browser.Rows())
        browser.PostBack("RadGrid1", "Sort$EmailAddress")
        Assert.Equal(Enumerable.Range(1, 10).Select(Function(i) $"{scenario.Tag}u{i:00}"), browser.Rows())
    End Sub

End Class
