' Stand-in for the hospital's sign-in service, which is not part of this project: it asks for a user code and no
' password, keeps the code in the session as "UserCode" and returns to the page that sent the user here (ReturnUrl).
Imports System.Web
Imports System.Web.SessionState

Public Class Login
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal Context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim UserCode As String = Context.Request.Form("UserCode")
        If UserCode <> "" Then
            Context.Session("UserCode") = UserCode
            Context.Response.Redirect(Context.Request.QueryString("ReturnUrl"))
        Else
            Context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" &
                                   "<label>User code <input name=""UserCode"" autofocus></label> <input type=""submit"" value=""Sign in""></form></body></html>")
        End If
    End Sub

End Class
