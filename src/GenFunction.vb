Imports System.IO
Imports System.Web
Imports System.Web.UI

''' <summary>What the pages share: the session check, scripts for the browser and the log file.</summary>
Public Class GenFunction

    ''' <summary>Sends a request whose session holds no user to the sign-in, which brings it back.</summary>
    Public Sub CheckSession()
        Dim Context = HttpContext.Current
        If Context.Session("UserCode") Is Nothing Then
            Context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(Context.Request.RawUrl))
        End If
    End Sub

    ''' <summary>Has the browser run the script after a full or a partial postback; at start-up, once the page is built, or else before it.</summary>
    Public Sub RunScript(ByVal Page As Page, ByVal Script As String, ByVal AtStartup As Boolean)
        If AtStartup Then
            ScriptManager.RegisterStartupScript(Page, Page.GetType(), Guid.NewGuid().ToString(), Script, True)
        Else
            ScriptManager.RegisterClientScriptBlock(Page, Page.GetType(), Guid.NewGuid().ToString(), Script, True)
        End If
    End Sub

    ''' <summary>Appends the message and the exception to the site's log file, App_Data/Error.log.</summary>
    Public Sub AddToLogFile(ByVal Message As String, ByVal Ex As Exception, ByVal UserCode As String, ByVal Source As String)
        File.AppendAllText(HttpContext.Current.Server.MapPath("~/App_Data/Error.log"),
                           String.Join(" | ", Date.Now.ToString("yyyy-MM-dd HH:mm:ss"), Message, UserCode, Source, Ex.ToString()) & Environment.NewLine)
    End Sub

End Class
