Imports System.Configuration
Imports System.Data.OleDb
Imports System.IO
Imports System.Net.Configuration
Imports System.Net.Mail

Namespace Passwordstate

    Public Class Email

        ' One message to the signed-in user, recommending a reset of the passwords in a password list,
        ' sent as web.config's mailSettings say.
        Public Shared Sub RecommendPasswordReset(PasswordListID As String, PasswordID As String, PasswordList As String, Title As String, UserName As String)
            Dim MyConn As OleDbConnection = Common.OpenConnection()
            Dim MyCommand As OleDbCommand = New OleDbCommand("SELECT EmailAddress FROM [UserAccounts] WHERE (UserID = ?)", MyConn)
            MyCommand.Parameters.AddWithValue("UserID", HttpContext.Current.Session("UserID"))
            Dim MyReader As OleDbDataReader = MyCommand.ExecuteReader()
            Dim EmailAddress As String = ""
            If MyReader.Read() Then EmailAddress = MyReader.Item("EmailAddress").ToString()
            MyReader.Dispose()
            MyCommand.Dispose()
            MyConn.Dispose()

            Using Message As New MailMessage()
                Message.To.Add(EmailAddress)
                Message.Subject = "Password Reset Recommended - " & PasswordList
                Message.Body = "The membership of a Security Group with access to the password list '" & PasswordList & "' (ID " & PasswordListID & ") has changed. It is recommended that you reset the passwords in this list."
                ' Mono's SmtpClient takes only the network settings from mailSettings: the delivery method and the
                ' pickup folder, which may be relative to the site, are handed on here.
                Dim Settings As SmtpSection = ConfigurationManager.GetSection("system.net/mailSettings/smtp")
                Dim Client As New SmtpClient()
                Client.DeliveryMethod = Settings.DeliveryMethod
                Client.PickupDirectoryLocation = Path.Combine(HttpRuntime.AppDomainAppPath, Settings.SpecifiedPickupDirectory.PickupDirectoryLocation)
                Client.Send(Message)
            End Using
        End Sub

    End Class

End Namespace
