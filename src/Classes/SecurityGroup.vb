Imports System.Data.OleDb

Namespace Passwordstate

    Public Class SecurityGroup

        ' The group's members; UsersName, the name column's sort field, is the first name and surname.
        Public Shared Function QuerySecurityGroupMembership(SecurityGroupID As String) As DataTable
            ' One row for each membership, joined to the user's account, so a membership with no
            ' matching account row is dropped by the inner join. Rows come sorted by first name,
            ' then surname.
            Dim sSQL As String = "SELECT UserAccounts.UserID, UserAccounts.FirstName, UserAccounts.Surname, UserAccounts.EmailAddress "
            sSQL = sSQL + "FROM [SecurityGroupsMembership] "
            sSQL = sSQL + "INNER JOIN [UserAccounts] ON UserAccounts.UserID = SecurityGroupsMembership.UserID "
            sSQL = sSQL + "WHERE (SecurityGroupsMembership.SecurityGroupID = ?) ORDER BY UserAccounts.FirstName, UserAccounts.Surname"
            Dim MyConn As OleDbConnection = Common.OpenConnection()
            Dim MyCommand As OleDbCommand = New OleDbCommand(sSQL, MyConn)
            MyCommand.Parameters.AddWithValue("SecurityGroupID", SecurityGroupID)
            Dim Members As New DataTable()
            Dim MyAdapter As New OleDbDataAdapter(MyCommand)
            ' Fill loads the selected columns into the table, and the computed column below
            ' extends that table.
            MyAdapter.Fill(Members)
            ' An expression column, worked out from the other two columns when it is read:
            ' FirstName 'Ann' and Surname 'Lee' give 'Ann Lee'.
            Members.Columns.Add("UsersName", GetType(String), "FirstName + ' ' + Surname")
            MyCommand.Dispose()
            MyConn.Dispose()
            Return Members
        End Function

        ' Deletes the membership and records the removal.
        Public Shared Sub RemoveUserFromSecurityGroup(SecurityGroupID As String, SecurityGroupName As String, UsersName As String, UserID As String)
            ' Deletes by group and user only, and nothing checks that such a row existed. A
            ' repeated call deletes nothing but still writes the audit entry below.
            Dim MyConn As OleDbConnection = Common.OpenConnection()
            Dim MyCommand As OleDbCommand = New OleDbCommand("DELETE FROM [SecurityGroupsMembership] WHERE (SecurityGroupID = ?) AND (UserID = ?)", MyConn)
            MyCommand.Parameters.AddWithValue("SecurityGroupID", SecurityGroupID)
            MyCommand.Parameters.AddWithValue("UserID", UserID)
            MyCommand.ExecuteNonQuery()
            MyCommand.Dispose()
            MyConn.Dispose()
            ' The audit row goes through a connection of its own after the delete's connection is
            ' disposed, so if logging fails, the membership is already gone. UsersName and
            ' SecurityGroupName are used only in this message.
            Common.AddDebugInfoData("Security Group Membership", "The user " & UsersName & " (" & UserID & ") was removed from the Local Security Group '" & SecurityGroupName & "'.", "Audit")
        End Sub

    End Class

End Namespace
