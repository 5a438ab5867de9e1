Imports System.Web
Imports System.Web.SessionState

'STAND-IN for the larger program's sign-in, which is not here. It checks no password: it puts the user code,
'hospital code and store that a tester enters into the session keys the pharmacy pages read
'(UserCode, HoCode, StoreCounter) and sends the browser to the Indent Authorization page.
Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        If context.Request.HttpMethod = "POST" Then
            context.Session("UserCode") = context.Request.Form("UserCode")
            context.Session("HoCode") = context.Request.Form("HoCode")
            context.Session("StoreCounter") = context.Request.Form("StoreCounter")
            context.Response.Redirect("~/PharmacyStore/IndentAuthorize.aspx", False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body>" &
            "<h3>Sign in (stand-in: no password is checked)</h3><form method=""post"">" &
            "<p>User code <input name=""UserCode"" value=""US01"" /></p>" &
            "<p>Hospital code <input name=""HoCode"" value=""H01"" /></p>" &
            "<p>Store <input name=""StoreCounter"" value=""PS01"" /></p>" &
            "<p><input type=""submit"" id=""signIn"" value=""Sign in"" /></p></form></body></html>")
    End Sub
End Class
