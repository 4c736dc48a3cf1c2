Imports System.IO
Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

''' <summary>
''' Each test fills the assessment of V0001 (OpnKey 1), presses Save, then checks the script
''' returned and what ER_ASSESSMENT and ER_MEDICATION hold.
''' </summary>
Public Class SaveTests
    Inherits SiteTest

    ''' <summary>Presses Save &amp; Continue: a partial postback of the UpdatePanel, as the browser sends it.</summary>
    Private Function Save(ByVal Page As Form) As String
        ' The button's own value has to be posted, otherwise the server cannot tell that Save was
        ' pressed.
        Page.Fields("btSave") = "Save & Continue [Alt+S]"
        Return Submit(Page, "btSave").Html
    End Function

    ''' <summary>
    ''' Ticks CAD risk 3, ECG yes, X-ray no, lab 22 and the first physical-examination row, and
    ''' fills the interpretations and the second row's remarks. Only the exam time varies.
    ''' </summary>
    Private Function Filled(ByVal ExamTime As String) As Form
        Dim Page = Open("V0001")
        Page.Fields("txtExamTime") = ExamTime
        Page.Fields("chkCADRisk$2") = "3"
        Page.Fields("txtCADOthers") = "Sedentary"
        Page.Check("chkecgyes", True)
        Page.Fields("txtEcgInter") = "ST elevation"
        Page.Check("chkXRayNo", True)
        Page.Fields("txtXRayinter") = "Clear"
        Page.Fields("chklab$1") = "22"
        Page.Fields("txtLabOthers") = "D-dimer"
        Page.Check("rpdphysicalexam$ctl01$chkNormal", True)
        Page.Fields("rpdphysicalexam$ctl02$txtremarks") = "150/90"
        Return Page
    End Function

    ''' <summary>
    ''' Reads the master row of OpnKey 1. Zero rows means nothing was stored.
    ''' </summary>
    Private Shared Function Master() As DataTable
        Return New PhysicianAssesmentBLL().GetPhysicianAssesMaster("PM.OPN_KEY=1")
    End Function

    <Fact>
    Public Sub SaveWithoutExamTimeWarnsAndStoresNothing()
        ' With an empty exam time the save is refused with a warning, and no master row is
        ' written.
        Assert.Contains("ShowError('Warning','Please add Exam Time');", Save(Filled("")))
        Assert.Equal(0, Master().Rows.Count)
        ' A full postback renders the fields again: the unsaved input stays
        Dim Page = Filled("")
        Page.Fields("btSave") = "Save & Continue [Alt+S]"
        Assert.Equal("ST elevation", Submit(Page).Fields("txtEcgInter"))
    End Sub

    <Fact>
    Public Sub FirstSaveStoresTheAssessmentAndThePageShowsIt()
        ' A successful save returns ShowSuccess followed by NextPage.
        Assert.Contains("ShowSuccess();NextPage();", Save(Filled("10.45")))
        Dim Page = Open("V0001")
        ' NextPage() opens the page again with the OpnKey of the field that holds it
        Assert.Contains("'&OpnKey=' + $(""#hidOpnKey"").val()", Page.Html)
        Assert.Equal("10.45", Page.Fields("txtExamTime"))
        Assert.Equal("3", Page.Fields("chkCADRisk$2"))
        Assert.Equal("22", Page.Fields("chklab$1"))
        Assert.Equal("Sedentary", Page.Fields("txtCADOthers"))
        Assert.Equal("D-dimer", Page.Fields("txtLabOthers"))
        Assert.True(Page.Fields.ContainsKey("chkecgyes") And Page.Fields.ContainsKey("chkXRayNo"))
        Assert.Equal("ST elevation", Page.Fields("txtEcgInter"))
        Assert.Equal("Clear", Page.Fields("txtXRayinter"))
        Assert.Equal("on", Page.Fields("rpdphysicalexam$ctl01$chkNormal"))
        Assert.Equal("150/90", Page.Fields("rpdphysicalexam$ctl02$txtremarks"))
    End Sub

    <Fact>
    Public Sub LaterSaveUpdatesWithoutDoubling()
        ' First save, then reopen and change the time, the ECG and the first exam tick. The second
        ' save must update the row, not insert another.
        Save(Filled("10.45"))
        Dim Page = Open("V0001")
        Page.Fields("txtExamTime") = "11.05"
        Page.Check("chkecgyes", False)
        Page.Check("rpdphysicalexam$ctl01$chkNormal", False)
        Assert.Contains("ShowSuccess();NextPage();", Save(Page))
        ' There is still one master row. 11.05 comes back as Decimal, and ECG now reads "N".
        Assert.Equal(1, Master().Rows.Count)
        Assert.Equal(11.05D, Master().Rows(0)("ERC_EXAMTIME"))
        Assert.Equal("N", Master().Rows(0)("ERC_ECG"))
        Dim Items = New PhysicianAssesmentBLL().GetPhysicianAssessment("PM.OPN_KEY=1")
        ' Replacing the items keeps their number fixed. Only the CAD risk and lab ticks still have
        ' NORMAL true once the exam tick is cleared.
        Assert.Equal(19, Items.Rows.Count)
        Assert.Equal({"Hypertension", "Troponin I"}, Items.Select("NORMAL").Select(Function(Row) Row("EDC_DESC")))
    End Sub

    <Fact>
    Public Sub SaveStoresChangesAndDeletesTheMedication()
        ' Two medication rows are saved together with the assessment, and both come back marked as
        ' saved.
        Dim Page = Add(Filled("10.45"), "G001 Paracetamol", "M001 Paracetamol 500 mg tablet", "1", "IV Intravenous", "Stat")
        Page = Add(Page, "G004 Ondansetron", "M005 Ondansetron 4 mg injection", "4", "IV Intravenous", "Stat")
        Save(Page)
        Page = Open("V0001")
        Assert.Equal({"1", "1"}, Page.Column("hidSaved"))

        ' Deletes stored row 1 (Paracetamol). Index 0 is then Ondansetron, whose dosage is changed
        ' to 8.
        Page = Click(Click(Page, "imgDelete", 0), "imgEdit", 0)
        Page.Fields(Page.Footer("txtDosage")) = "8"
        Save(Ok(Page))

        ' One row remains: M005, dosage 8.00, number 2, with the user and doctor codes filled in
        ' by the page and today's date.
        Dim Stored = Query("SELECT ITEM_CODE, DOSAGE, ITEM_SLNO, US_CODE, ORDER_BY, GIVEN_DATE = CURRENT_DATE AS TODAY FROM ER_MEDICATION WHERE OPN_KEY = 1")
        Assert.Equal(1, Stored.Rows.Count)
        Assert.Equal({"M005", "8.00", "2", "U01", "D001", "True"}, Stored.Rows(0).ItemArray.Select(Function(Value) Value.ToString()))
    End Sub

    <Fact>
    Public Sub ClosedConsultationOpensReadOnly()
        ' A closed consultation (V0003) makes the page disable every input through a script. The
        ' open one does not.
        Const Disabling As String = "$('input, select,  textarea').attr('disabled','disabled');"
        Assert.Contains(Disabling, Open("V0003").Html)
        Assert.DoesNotContain(Disabling, Open("V0001").Html)
    End Sub

    <Fact>
    Public Sub FailedSaveIsLoggedAndReported()
        ' Only the text appended by this test is searched: the file's earlier length is recorded
        ' before the save.
        Dim Log = Path.Combine(SiteFolder, "App_Data", "Error.log")
        Dim Before = If(File.Exists(Log), File.ReadAllText(Log).Length, 0)
        ' An exam time of "123" fails while building the assessment. The error is logged with that
        ' method's name, and no master row is stored.
        Assert.Contains("ShowError('Error','Failed to save Data');", Save(Filled("123")))
        Assert.Contains("Method : FillPhysicanAssesDTO", File.ReadAllText(Log).Substring(Before))
        Assert.Equal(0, Master().Rows.Count)
    End Sub
End Class
