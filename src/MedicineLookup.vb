Imports System.Data
Imports System.Web
Imports System.Web.Script.Serialization
Imports Cylaza.Mediware.CAS.Domain

''' <summary>Answers the look-ups of the ER medication grid's footer in JSON, [{"code", "label", "value"}, ...]:
''' List=Generic or Medicine (with Generic, DoCode and All) or Route, and the Term typed.</summary>
Public Class MedicineLookup
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal Context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim Query = Context.Request.QueryString
        Dim Bll As New PrescriptionBLL
        Dim Entries As DataTable
        Select Case Query("List")
            Case "Generic"
                Entries = Bll.GetGenerics(Query("Term"), Query("DoCode"), Query("All") = "true")
            Case "Medicine"
                Entries = Bll.GetMedicines(Query("Term"), Query("Generic"), Query("DoCode"), Query("All") = "true")
            Case Else
                Entries = Bll.GetRoutes(Query("Term"))
        End Select
        Context.Response.ContentType = "application/json"
        Context.Response.Write(New JavaScriptSerializer().Serialize(
            Entries.Rows.Cast(Of DataRow).Select(Function(Row) New With {.code = Row("CODE"), .label = Row("NAME"), .value = Row("NAME")}).ToList()))
    End Sub

End Class
