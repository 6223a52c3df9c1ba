'Stand-in for the hospital's sign-in, which is not part of this project: a plain page at ~/Login.aspx
'that takes a user code and an HO code into Session("UserCode") and Session("HoCode") and sends the visitor on
'to the damage page. It checks nothing.
Imports System.Web

Public Class SignIn
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable() As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        If context.Request.HttpMethod = "POST" Then
            context.Session("UserCode") = context.Request.Form("UserCode")
            context.Session("HoCode") = context.Request.Form("HoCode")
            context.Response.Redirect("~/Laundry/LaundryItemDamage.aspx")
        Else
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body>" &
                "<form method=""post""><p>Sign-in stand-in</p>" &
                "<label>User code <input name=""UserCode"" value=""admin"" /></label> " &
                "<label>HO code <input name=""HoCode"" value=""1"" /></label> " &
                "<input type=""submit"" value=""Sign in"" /></form></body></html>")
        End If
    End Sub
End Class
