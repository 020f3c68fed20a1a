' Stand-in for the hospital system's sign-in page, which is not part of this project.
' It takes a hospital code, keeps it as Session("HoCode") and goes back to ReturnUrl. It checks nothing else.
Imports System.Web
Imports System.Web.SessionState

Public Class LoginStub
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = If(context.Request("ReturnUrl"), "~/OP/RefundSearch.aspx?Module=OP")
        If context.Request.HttpMethod = "POST" Then
            context.Session("HoCode") = context.Request.Form("HoCode")
            context.Response.Redirect(returnUrl)
        Else
            context.Response.Write("<!DOCTYPE html><html><body><form method=""post"">Hospital code <input name=""HoCode"" />" &
                "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """ />" &
                "<button type=""submit"">Sign in</button></form></body></html>")
        End If
    End Sub
End Class
