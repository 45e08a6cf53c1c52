Imports System.Data.OleDb
Imports Telerik.Web.UI

Namespace Passwordstate

    ' A grid's page size, saved for each user, grid and screen resolution; "0" turns paging off.
    Public Class GridSetting

        ''' <summary>
        ''' Builds a command whose first three positional parameters are the session's user, the
        ''' grid and the resolution, matching the first three ? of each statement passed in. Callers
        ''' add any later parameters after this, as SaveGridSettings does with PageSize.
        ''' </summary>
        Private Shared Function SettingCommand(sSQL As String, MyConn As OleDbConnection, GridName As String, ScreenResolution As String) As OleDbCommand
            Dim MyCommand As OleDbCommand = New OleDbCommand(sSQL, MyConn)
            MyCommand.Parameters.AddWithValue("UserID", HttpContext.Current.Session("UserID"))
            MyCommand.Parameters.AddWithValue("GridName", GridName)
            MyCommand.Parameters.AddWithValue("ScreenResolution", ScreenResolution)
            Return MyCommand
        End Function

        ''' <summary>
        ''' Applies the saved page size only when a row exists; with none, the grid keeps the paging
        ''' it already has. A stored "0" turns paging off, and any other value is converted into
        ''' PageSize, so "25" gives 25 rows a page.
        ''' </summary>
        Public Shared Sub LoadGridSettings(GridName As String, ScreenResolution As String, Grid As RadGrid)
            Dim MyConn As OleDbConnection = Common.OpenConnection()
            Dim MyCommand As OleDbCommand = SettingCommand("SELECT PageSize FROM [GridSettings] WHERE (UserID = ?) AND (GridName = ?) AND (ScreenResolution = ?)", MyConn, GridName, ScreenResolution)
            Dim MyReader As OleDbDataReader = MyCommand.ExecuteReader()
            If MyReader.Read() Then
                If MyReader.Item("PageSize") = "0" Then
                    Grid.AllowPaging = False
                Else
                    Grid.PageSize = MyReader.Item("PageSize")
                End If
            End If
            MyReader.Dispose()
            MyCommand.Dispose()
            MyConn.Dispose()
        End Sub

        ''' <summary>
        ''' Replaces rather than updates: the delete and then the insert leave one row for this
        ''' user, grid and resolution, which LoadGridSettings reads back. The two statements share a
        ''' connection but no transaction, so a failure between them leaves no saved setting.
        ''' </summary>
        Public Shared Sub SaveGridSettings(GridName As String, ScreenResolution As String, Grid As RadGrid, PageSize As String)
            Dim MyConn As OleDbConnection = Common.OpenConnection()
            Dim MyCommand As OleDbCommand = SettingCommand("DELETE FROM [GridSettings] WHERE (UserID = ?) AND (GridName = ?) AND (ScreenResolution = ?)", MyConn, GridName, ScreenResolution)
            MyCommand.ExecuteNonQuery()
            MyCommand.Dispose()
            MyCommand = SettingCommand("INSERT INTO [GridSettings] (UserID, GridName, ScreenResolution, PageSize) VALUES (?, ?, ?, ?)", MyConn, GridName, ScreenResolution)
            ' PageSize is added fourth, after the three from SettingCommand, to match the column
            ' order of the INSERT.
            MyCommand.Parameters.AddWithValue("PageSize", PageSize)
            MyCommand.ExecuteNonQuery()
            MyCommand.Dispose()
            MyConn.Dispose()
        End Sub

    End Class

End Namespace
