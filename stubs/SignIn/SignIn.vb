' Stand-in for the larger program's sign-in page and Security Groups list, which put the signed-in user
' and the chosen group into the session. Served at /signin.aspx: each of the values below is taken from
' the query (unvalidated, as a group name may hold markup) and stored under its name in the session;
' then the browser goes on to ReturnUrl or the page.
Imports System.Collections.Specialized

Public Class SignIn
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim query As NameValueCollection = context.Request.Unvalidated.QueryString
        For Each name As String In {"UserID", "SecurityGroupID", "SecurityGroupName", "ADSecurityGroup", "PassiveNode", "ScreenResolution"}
            context.Session(name) = query(name)
        Next
        context.Response.Redirect(If(query("ReturnUrl"), "/admin/securitygroups/viewmembers.aspx"))
    End Sub
End Class
