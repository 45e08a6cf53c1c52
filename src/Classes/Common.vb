Imports System.Configuration
Imports System.Data.OleDb

Namespace Passwordstate

    Public Class Common

        ''' <summary>
        ''' Opens a new connection on each call, with the SQLNCLI11 provider put in front of the
        ''' configured connection string. The caller owns the connection and must dispose it, as the
        ''' other methods here do once their commands are done.
        ''' </summary>
        Friend Shared Function OpenConnection() As OleDbConnection
            Dim MyConn As OleDbConnection = New OleDbConnection("Provider=SQLNCLI11;" & ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
            MyConn.Open()
            Return MyConn
        End Function

        ' With no signed-in user in the session, the browser goes to the sign-in page, which comes back to Path.
        Public Shared Sub QuerySessionStatus(Path As String)
            ' Only the session's UserID is checked, so any value counts as signed in, even one
            ' with no account behind it.
            If HttpContext.Current.Session("UserID") Is Nothing Then
                ' Passing True ends the response here, so nothing after this call runs for a
                ' signed-out user. Path is URL-encoded so that its own query string comes back as
                ' one ReturnUrl value.
                HttpContext.Current.Response.Redirect("~/signin.aspx?ReturnUrl=" & HttpUtility.UrlEncode(Path), True)
            End If
        End Sub

        ' The head markup that gives the BaseColor class the colour that web.config names.
        Public Shared Function ReturnCSSStyling() As String
            ' The setting goes into the markup as it stands, with no encoding. A missing setting
            ' concatenates as an empty string, which leaves an empty colour value.
            Return "<style type=""text/css"">.BaseColor { background-color: " & ConfigurationManager.AppSettings("BaseColor") & " !important; }</style>"
        End Function

        ''' <summary>
        ''' Writes one row stamped with the server's local time. The four ? placeholders bind by
        ''' position, so the parameters must be added in the order of the column list.
        ''' </summary>
        Public Shared Sub AddDebugInfoData(Title As String, Details As String, DebugType As String)
            Dim MyConn As OleDbConnection = OpenConnection()
            Dim MyCommand As OleDbCommand = New OleDbCommand("INSERT INTO [DebugInfo] (DebugDate, Title, Details, DebugType) VALUES (?, ?, ?, ?)", MyConn)
            MyCommand.Parameters.AddWithValue("DebugDate", DateTime.Now)
            MyCommand.Parameters.AddWithValue("Title", Title)
            MyCommand.Parameters.AddWithValue("Details", Details)
            MyCommand.Parameters.AddWithValue("DebugType", DebugType)
            MyCommand.ExecuteNonQuery()
            MyCommand.Dispose()
            MyConn.Dispose()
        End Sub

    End Class

End Namespace
