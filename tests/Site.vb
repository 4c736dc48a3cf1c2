Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql

''' <summary>The running site (./run.sh start), its database reset to the seed, and a user signed in through the sign-in stand-in.</summary>
Public MustInherit Class SiteTest
    Public Const Root As String = "http://127.0.0.1:8080"
    Public Shared ReadOnly SiteFolder As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "src"))
    Protected ReadOnly Cookies As New CookieContainer

    Protected Sub New()
        Query(File.ReadAllText(Path.Combine(SiteFolder, "App_Data", "ERAssessment.sql")))
        Read("/Login.aspx?ReturnUrl=%2f", "UserCode=U01")
    End Sub

    Protected Shared Function Query(ByVal Sql As String) As DataTable
        Dim Table As New DataTable
        Using Connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("ERAssessment").ConnectionString), Adapter As New NpgsqlDataAdapter(Sql, Connection)
            Adapter.Fill(Table)
        End Using
        Return Table
    End Function

    Public Shared Function PageUrl(ByVal VisitNo As String, Optional ByVal DoCode As String = "D001") As String
        Return "/EMR/ERAssessment.aspx?VisitNo=" & VisitNo & "&PT_No=P0001&DoCode=" & DoCode & "&Page=ERAssessment"
    End Function

    ''' <summary>GET, or POST of a form body; redirects are not followed.</summary>
    Public Function Send(ByVal Url As String, Optional ByVal Body As String = Nothing, Optional ByVal Async As Boolean = False) As HttpWebResponse
        Dim Request = CType(WebRequest.Create(Root & Url), HttpWebRequest)
        Request.CookieContainer = Cookies
        Request.AllowAutoRedirect = False
        If Async Then Request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        If Body IsNot Nothing Then
            Request.Method = "POST"
            Request.ContentType = "application/x-www-form-urlencoded"
            Dim Bytes = Encoding.UTF8.GetBytes(Body)
            Request.GetRequestStream().Write(Bytes, 0, Bytes.Length)
        End If
        Try
            Return CType(Request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            Return CType(ex.Response, HttpWebResponse)
        End Try
    End Function

    Public Function Read(ByVal Url As String, Optional ByVal Body As String = Nothing, Optional ByVal Async As Boolean = False) As String
        Using Response = Send(Url, Body, Async), Reader As New StreamReader(Response.GetResponseStream())
            Return Reader.ReadToEnd()
        End Using
    End Function

    Public Function Open(ByVal VisitNo As String) As Form
        Return New Form(PageUrl(VisitNo), Read(PageUrl(VisitNo)))
    End Function

    ''' <summary>Posts the form back as the browser does: a full postback, or a partial one of the UpdatePanel.</summary>
    Public Function Submit(ByVal Form As Form, Optional ByVal AsyncTarget As String = Nothing) As Form
        Dim Body As New StringBuilder
        For Each Field In Form.Fields
            Body.Append(WebUtility.UrlEncode(Field.Key)).Append("="c).Append(WebUtility.UrlEncode(Field.Value)).Append("&"c)
        Next
        If AsyncTarget IsNot Nothing Then Body.Append("__ASYNCPOST=true&ScriptManager1=updPanel1%7c" & WebUtility.UrlEncode(AsyncTarget))
        Return New Form(Form.Url, Read(Form.Url, Body.ToString(), AsyncTarget IsNot Nothing))
    End Function

    ''' <summary>Fills the grid's footer as the look-ups ("CODE Name") and the user do, and presses OK.</summary>
    Public Function Add(ByVal Page As Form, ByVal Generic As String, ByVal Medicine As String, ByVal Dosage As String, ByVal Route As String, ByVal Remarks As String) As Form
        For Each Box In {"txtGeneric|txtFootGenericCode|" & Generic, "txtMedicine|txtFootItemCode|" & Medicine, "txtRoute|txtFootRouteCode|" & Route}
            Dim Parts = Box.Split("|"c)
            Page.Fields(Page.Footer(Parts(1))) = Parts(2).Split(" "c)(0)
            Page.Fields(Page.Footer(Parts(0))) = Parts(2).Substring(Parts(2).IndexOf(" "c) + 1)
        Next
        Page.Fields(Page.Footer("txtDosage")) = Dosage
        Page.Fields(Page.Footer("txtRemarks")) = Remarks
        Return Ok(Page)
    End Function

    ''' <summary>Presses OK in the grid's footer.</summary>
    Public Function Ok(ByVal Page As Form) As Form
        Page.Press(Page.Footer("txtGeneric").Replace("txtGeneric", "imgAdd"))
        Return Submit(Page)
    End Function

    ''' <summary>Clicks an image button of a row of the grid.</summary>
    Public Function Click(ByVal Page As Form, ByVal Button As String, ByVal Row As Integer) As Form
        Page.Press(Page.Buttons(Button)(Row))
        Return Submit(Page)
    End Function
End Class

''' <summary>The fields of a page's form, as a browser would post them.</summary>
Public Class Form
    Public ReadOnly Url, Html As String
    Public ReadOnly Fields As New Dictionary(Of String, String)

    Public Sub New(ByVal Url As String, ByVal Html As String)
        Me.Url = Url
        Me.Html = Html
        For Each Input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim Attributes = Regex.Matches(Input.Value, "([\w-]+)=""([^""]*)""").Cast(Of Match).ToDictionary(Function(A) A.Groups(1).Value.ToLower(), Function(A) WebUtility.HtmlDecode(A.Groups(2).Value))
            Dim Type = If(Attributes.ContainsKey("type"), Attributes("type"), "text")
            If Not Attributes.ContainsKey("name") OrElse Type = "submit" OrElse Type = "image" Then Continue For
            If Type = "checkbox" AndAlso Not Attributes.ContainsKey("checked") Then Continue For
            Fields(Attributes("name")) = If(Attributes.ContainsKey("value"), Attributes("value"), If(Type = "checkbox", "on", ""))
        Next
        For Each Area As Match In Regex.Matches(Html, "<textarea[^>]*name=""([^""]+)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            Fields(Area.Groups(1).Value) = WebUtility.HtmlDecode(Area.Groups(2).Value)
        Next
    End Sub

    ''' <summary>The full name of a field of the medication grid's footer (rptItemSelection$ctlNN$Name).</summary>
    Public Function Footer(ByVal Name As String) As String
        Return Fields.Keys.Single(Function(Key) Key.StartsWith("rptItemSelection$") AndAlso Key.EndsWith("$" & Name))
    End Function

    ''' <summary>The values of a hidden field of the grid's rows that are shown, from the top.</summary>
    Public Function Column(ByVal Name As String) As List(Of String)
        Return Fields.Where(Function(Field) Field.Key.StartsWith("rptItemSelection$") AndAlso Field.Key.EndsWith("$" & Name)).Select(Function(Field) Field.Value).ToList()
    End Function

    ''' <summary>The names of the grid's image buttons with this ID, from the top.</summary>
    Public Function Buttons(ByVal ID As String) As List(Of String)
        Return Regex.Matches(Html, "type=""image"" name=""(rptItemSelection\$\w+\$" & ID & ")""").Cast(Of Match).Select(Function(M) M.Groups(1).Value).ToList()
    End Function

    ''' <summary>Clicks an image button.</summary>
    Public Sub Press(ByVal Button As String)
        Fields(Button & ".x") = "5"
        Fields(Button & ".y") = "5"
    End Sub

    Public Sub Check(ByVal Name As String, ByVal Checked As Boolean)
        If Checked Then Fields(Name) = "on" Else Fields.Remove(Name)
    End Sub
End Class
