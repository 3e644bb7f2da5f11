' Stand-in for the product's sign-in and for the list page that hands the edit page its record:
' it puts the signed-on user and the chosen record, given in the query string, into session, then
' returns to ReturnUrl.
Imports System.Collections.Specialized
Imports System.Web
Imports System.Web.SessionState

Public Class LogonHandler
    Implements IHttpHandler, IRequiresSessionState

    Private Shared ReadOnly SessionKeys() As String = {"UserID", "SecurityAdminID", "UserSGType", "UserSGID", "UserOrSecurityGroupName", "PassiveNode"}

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim query As NameValueCollection = context.Request.QueryString
        If String.IsNullOrEmpty(query("UserID")) Then
            context.Response.ContentType = "text/html"
            context.Response.Write("<p>Sign in with the query-string values " + String.Join(", ", SessionKeys) + " and ReturnUrl, the local path to return to.</p>")
            Return
        End If
        For Each key As String In SessionKeys
            If query(key) IsNot Nothing Then context.Session(key) = query(key)
        Next
        context.Response.Redirect(If(query("ReturnUrl"), "/admin/securityadmins/edit.aspx"), False)
    End Sub

End Class
