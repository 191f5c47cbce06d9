' Stand-in for the program's sign-in, which is not part of this project: a handler at ~/Login.aspx that
' asks for the store counter, keeps it in Session("StoreCounter") and returns to the page that sent the browser here.
Imports System.Web
Imports System.Web.SessionState

Public Class Login
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = context.Request.QueryString("ReturnUrl")
        If Not (returnUrl Like "/*") OrElse returnUrl Like "//*" Then returnUrl = "~/PharmacyStore/StoreRequesitionSearch.aspx"
        Dim storeCounter As String = Trim(context.Request.Form("StoreCounter"))
        If storeCounter <> "" Then
            context.Session("StoreCounter") = storeCounter
            context.Response.Redirect(returnUrl)
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<html><body><form method=""post"">")
        If context.Request.HttpMethod = "POST" Then context.Response.Write("<p>Enter the store counter.</p>")
        context.Response.Write("<label>Store counter: <input name=""StoreCounter"" /></label> <input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub
End Class
