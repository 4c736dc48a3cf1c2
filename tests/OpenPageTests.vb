Imports System.Net
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

''' <summary>
''' Opens the page for seeded visits and checks what it renders: the EMR lists, stored assessment
''' values, the case with no consultation, and the redirect without a session.
''' </summary>
Public Class OpenPageTests
    Inherits SiteTest

    <Fact>
    Public Sub SeededVisitShowsTheThreeEmrLists()
        ' V0001 has a consultation with OpnKey 1, so the grid is shown. V0002 has none.
        Dim Page = Open("V0001")
        Assert.Matches("<label for=""chkCADRisk_0"">Smoking</label>", Page.Html)
        Assert.Matches("<label for=""chklab_1"">Troponin I</label>", Page.Html)
        ' Repeater rows are reached through their ctlNN names. Each row carries its item's
        ' description in a hidden field.
        Assert.Equal("Central nervous system", Page.Fields("rpdphysicalexam$ctl06$hdEDCDESC"))
        Assert.Equal("1", Page.Fields("hidOpnKey"))
        Assert.Contains("tblMedication", Page.Html)
    End Sub

    <Fact>
    Public Sub StoredAssessmentComesBackOnThePage()
        ' Includes one item of each type 80, 81 and 82, plus a type-81 item that is not ticked, to
        ' show that remarks are kept apart from the tick.
        Dim Items As New List(Of PhysicianAssesmentDetlDto) From {
            New PhysicianAssesmentDetlDto With {.EDNType = 80, .EDNSlNo = 3, .EDCDesc = "Hypertension", .EDCChecked = True},
            New PhysicianAssesmentDetlDto With {.EDNType = 81, .EDNSlNo = 12, .EDCDesc = "Pulse", .EDCChecked = True, .Remarks = "Regular, 88/min"},
            New PhysicianAssesmentDetlDto With {.EDNType = 81, .EDNSlNo = 13, .EDCDesc = "Blood pressure", .EDCChecked = False, .Remarks = "160/100"},
            New PhysicianAssesmentDetlDto With {.EDNType = 82, .EDNSlNo = 22, .EDCDesc = "Troponin I", .EDCChecked = True}}
        Dim Saved = New PhysicianAssesmentBLL().InsertPhysicianAssessmentDetails(New PhysicianAssesmentDto With {
            .OpnKey = 1, .PatientNo = "P0001", .DocCode = "D001", .OtherCADRisk = "Sedentary", .ECG = True, .ECGInterpret = "ST elevation",
            .XRAY = False, .XRayInterpret = "Not done", .LabOther = "D-dimer", .ExamTime = 10.3, .PhysicianAssesmentList = Items})
        Assert.True(Saved)

        Dim Page = Open("V0001")
        ' A checkbox list posts the EDN_SLNO of its ticked entries only. Exactly one value
        ' therefore means only slot 3 came back ticked.
        Assert.Equal({"3"}, Page.Fields.Where(Function(F) F.Key.StartsWith("chkCADRisk$")).Select(Function(F) F.Value))
        Assert.Equal({"22"}, Page.Fields.Where(Function(F) F.Key.StartsWith("chklab$")).Select(Function(F) F.Value))
        ' The first physical-examination row was stored with EDCChecked True, so it is ticked. An
        ' unticked box posts nothing, so the second row's key is absent.
        Assert.Equal("on", Page.Fields("rpdphysicalexam$ctl01$chkNormal"))
        Assert.False(Page.Fields.ContainsKey("rpdphysicalexam$ctl02$chkNormal"))
        Assert.Equal("Regular, 88/min", Page.Fields("rpdphysicalexam$ctl01$txtremarks"))
        Assert.Equal("160/100", Page.Fields("rpdphysicalexam$ctl02$txtremarks"))
        ' ECG True ticks the yes box. XRAY False ticks the no box. In each pair only one box is
        ' ticked.
        Assert.True(Page.Fields.ContainsKey("chkecgyes") And Not Page.Fields.ContainsKey("chkEcgNo"))
        Assert.True(Page.Fields.ContainsKey("chkXRayNo") And Not Page.Fields.ContainsKey("chkXRayYes"))
        Assert.Equal("ST elevation", Page.Fields("txtEcgInter"))
        Assert.Equal("Not done", Page.Fields("txtXRayinter"))
        Assert.Equal("Sedentary", Page.Fields("txtCADOthers"))
        Assert.Equal("D-dimer", Page.Fields("txtLabOthers"))
        ' The stored 10.3 comes back shown with two decimals.
        Assert.Equal("10.30", Page.Fields("txtExamTime"))
    End Sub

    <Fact>
    Public Sub VisitWithoutConsultationShowsTheMessageAndNoMedication()
        ' With no consultation, OpnKey stays 0. The page shows the message instead of the
        ' medication grid.
        Dim Page = Open("V0002")
        Assert.Contains("Need to give Complaints or Diagnosis before ER Medicines Entry", Page.Html)
        Assert.Equal("0", Page.Fields("hidOpnKey"))
        Assert.DoesNotContain("tblMedication", Page.Html)
    End Sub

    <Fact>
    Public Sub RequestWithoutSessionGoesToTheSignIn()
        ' An unknown session id gives an empty session, so CheckSession answers 302. The RawUrl is
        ' encoded into ReturnUrl with lowercase hex, as HttpUtility.UrlEncode writes it.
        Cookies.SetCookies(New Uri(Root), "ASP.NET_SessionId=none")
        Using Response = Send(PageUrl("V0001"))
            Assert.Equal(HttpStatusCode.Found, Response.StatusCode)
            Assert.StartsWith("/Login.aspx?ReturnUrl=%2fEMR%2fERAssessment.aspx%3fVisitNo%3dV0001", Response.Headers("Location"))
        End Using
    End Sub
End Class
