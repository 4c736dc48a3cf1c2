Imports System.Data
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Linq
Imports System.Collections.Generic
Imports System.Web.HttpContext
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Class EMR_ERAssessment
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs the session check before anything else. The first request binds the three item lists
    ''' and the medication grid, restores saved values, and then applies the read-only check.
    ''' hdnChanged is set to "1" on every postback, so btSave_Click can tell whether the save it
    ''' just ran reset it to "N". On postbacks the lists are not rebound here, so SaveDetails reads
    ''' the controls as they were restored for that postback.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim CommFn = New GenFunction
        CommFn.CheckSession()
        If Not IsPostBack Then
            LoadCADDetails()
            LoadLabDetails()
            LoadPhysicalExam()
            LoadOtherDetails()
            LoadMedication()
            ' Runs after all the loads. The client script it may register disables every control
            ' those loads filled.
            DisableControls()
            hdnChanged.Value = "N"
        Else
            hdnChanged.Value = "1"
        End If
    End Sub


    ''' <summary>
    ''' Binds chkCADRisk to the items that GetEmrItems returns for type "80", with EDC_DESC as the
    ''' text and EDN_SLNO as the value. It then ticks the items that were saved for this patient's
    ''' consultation. Saved rows are matched to list items by description text, not by EDN_SLNO. An
    ''' item with no matching row keeps its default unselected state.
    ''' </summary>
    Sub LoadCADDetails()
        Dim emritem As New EMRItemBLL
        Dim dtEmrData As New DataTable
        Dim PAssesBll As New PhysicianAssesmentBLL
        Dim opconsdto As New OpConsultDto
        Dim opconsbll As New OpConsultBLL
        Dim dtResult As New DataTable
        dtEmrData = emritem.GetEmrItems("80", "", "", "")
        ' Five columns per row. The same layout is used for chklab.
        chkCADRisk.RepeatColumns = 5
        chkCADRisk.DataSource = dtEmrData
        chkCADRisk.DataTextField = "EDC_DESC"
        chkCADRisk.DataValueField = "EDN_SLNO"
        chkCADRisk.DataBind()
        ' Each load method fetches the consultation again with the same four request values. The
        ' method only needs OpnKey from it, to key the saved assessment.
        opconsdto = opconsbll.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
        ' Single quotes in the patient number are doubled so the value stays inside the quoted
        ' literal of the filter text. OpnKey is appended unquoted as a number. This filter names
        ' only the patient and the consultation, so rows of every item type come back and are told
        ' apart only by their description.
        dtResult = PAssesBll.GetPhysicianAssessment("PM.PT_NO='" & Replace(Request("PT_No"), "'", "''") & "' and PM.OPN_KEY=" & opconsdto.OpnKey)

        If dtResult.Rows.Count > 0 Then
            ' Every list item is compared with every saved row. For n items and m rows this is n×m
            ' string comparisons.
            For Each DRCADDetails As ListItem In chkCADRisk.Items
                For Each dr As DataRow In dtResult.Select()
                    If Not IsDBNull(dr.Item("EDC_DESC")) Then
                        If dr.Item("EDC_DESC") = DRCADDetails.Text Then
                            ' The row's normal flag can clear a selection as well as set one. If
                            ' two rows share a description, the later row in the table decides.
                            ' For example, normal=1 followed by normal=0 leaves the item unticked.
                            DRCADDetails.Selected = CBool(dr.Item("normal"))
                        End If
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Fills the free-text fields and the ECG and X-ray choices from the first master row stored
    ''' for this consultation key. Only that row is read; any further rows are ignored. Each field
    ''' is touched only when its column is not DBNull, so a null column leaves the control's markup
    ''' default in place.
    ''' </summary>
    Sub LoadOtherDetails()
        Dim PAssesBll As New PhysicianAssesmentBLL
        Dim opconsdto As New OpConsultDto
        Dim opconsbll As New OpConsultBLL
        Dim dtResult As New DataTable
        opconsdto = opconsbll.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
        ' Unlike the detail query, this filter names only OPN_KEY and not the patient number.
        dtResult = PAssesBll.GetPhysicianAssesMaster("PM.OPN_KEY=" & opconsdto.OpnKey)

        If dtResult.Rows.Count > 0 Then
            If Not IsDBNull(dtResult.Rows(0).Item("ERC_OTHCADRISK")) Then
                txtCADOthers.InnerText = dtResult.Rows(0).Item("ERC_OTHCADRISK")
            End If
            If Not IsDBNull(dtResult.Rows(0).Item("ERC_ECG")) Then
                ' Only "Y" ticks the Yes box. Any other non-null value ticks No. When saving, only
                ' chkecgyes is read, so the No box has no effect on what is stored.
                If dtResult.Rows(0).Item("ERC_ECG") = "Y" Then
                    chkecgyes.Checked = True
                Else
                    chkEcgNo.Checked = True
                End If
            End If
            If Not IsDBNull(dtResult.Rows(0).Item("ERC_ECGINTERPRETATION")) Then
                txtEcgInter.Value = dtResult.Rows(0).Item("ERC_ECGINTERPRETATION")
            End If
            If Not IsDBNull(dtResult.Rows(0).Item("ERC_XRAY")) Then
                ' Same Yes/No rule as ECG: "Y" ticks Yes, any other non-null value ticks No, and
                ' only chkXRayYes is read back on save.
                If dtResult.Rows(0).Item("ERC_XRAY") = "Y" Then
                    chkXRayYes.Checked = True
                Else
                    chkXRayNo.Checked = True
                End If
            End If
            If Not IsDBNull(dtResult.Rows(0).Item("ERC_XRAYINTERPRETATION")) Then
                txtXRayinter.Value = dtResult.Rows(0).Item("ERC_XRAYINTERPRETATION")
            End If
            If Not IsDBNull(dtResult.Rows(0).Item("ERC_LABOTHER")) Then
                txtLabOthers.Value = dtResult.Rows(0).Item("ERC_LABOTHER")
            End If
            If Not IsDBNull(dtResult.Rows(0).Item("ERC_EXAMTIME")) Then
                ' The stored value is shown as text. SaveDetails refuses to save while this box is
                ' empty.
                txtExamTime.Text = dtResult.Rows(0).Item("ERC_EXAMTIME")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does the same as LoadCADDetails, but for chklab and item type "82". Saved rows are matched
    ''' to list items by description text, and each item's selection follows the normal flag of its
    ''' matching rows.
    ''' </summary>
    Sub LoadLabDetails()
        Dim emritem As New EMRItemBLL
        Dim dtEmrData As New DataTable
        Dim PAssesBll As New PhysicianAssesmentBLL
        Dim opconsdto As New OpConsultDto
        Dim opconsbll As New OpConsultBLL
        dtEmrData = emritem.GetEmrItems("82", "", "", "")
        chklab.RepeatColumns = 5
        chklab.DataSource = dtEmrData
        chklab.DataTextField = "EDC_DESC"
        chklab.DataValueField = "EDN_SLNO"
        chklab.DataBind()
        opconsdto = opconsbll.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
        ' dtEmrData is reused for the saved rows. DataBind has already created the list items, so
        ' replacing the table does not change what chklab shows.
        dtEmrData = PAssesBll.GetPhysicianAssessment("PM.PT_NO='" & Replace(Request("PT_No"), "'", "''") & "' and PM.OPN_KEY=" & opconsdto.OpnKey)

        If dtEmrData.Rows.Count > 0 Then
            For Each DRLabDetails As ListItem In chklab.Items
                For Each dr As DataRow In dtEmrData.Select()
                    If Not IsDBNull(dr.Item("EDC_DESC")) Then
                        If dr.Item("EDC_DESC") = DRLabDetails.Text Then
                            DRLabDetails.Selected = CBool(dr.Item("normal"))
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Binds the physical-exam repeater to the items for the chosen type. The saved ticks and
    ''' remarks are filled in per row by rpdphysicalexam_ItemDataBound, not here.
    ''' </summary>
    Sub LoadPhysicalExam()
        Dim dtEmrData As New DataTable
        Dim PAssesBll As New PhysicianAssesmentBLL
        Dim opconsdto As New OpConsultDto
        Dim opconsbll As New OpConsultBLL
        Dim emritem As New EMRItemBLL
        Dim dteditdata As New DataTable
        ' Defaults to "81" unless the query string carries a non-empty EdnType.
        ' FillPhysicanAssesDTO applies the same rule, so exam rows are saved under the type they
        ' were loaded with.
        Dim EDNType As String = "81"
        If Len(Request("EdnType")) > 0 Then
            EDNType = Request("EdnType")
        End If

        opconsdto = opconsbll.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
        dteditdata = PAssesBll.GetPhysicianAssessment("PM.PT_NO='" & Replace(Request("PT_No"), "'", "''") & "' and PM.OPN_KEY=" & opconsdto.OpnKey)
        dtEmrData = emritem.GetEmrItems(EDNType, "", "", "")
        ' With no items for the type, the repeater is left unbound. The save loop over its Items
        ' then adds no exam rows.
        If dtEmrData.Rows.Count > 0 Then
            rpdphysicalexam.DataSource = dtEmrData
            rpdphysicalexam.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' Page_Load has already set hdnChanged to "1" for this postback. It becomes "N" only when
    ''' FillPhysicanAssesDTO saves successfully. So the text fields are cleared only after a good
    ''' save and are kept after a refused or failed one.
    ''' </summary>
    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        SaveDetails()
        If hdnChanged.Value = "N" Then clearControls()
    End Sub
    ''' <summary>
    ''' Gatekeeper for the save. It refuses to continue without an exam time. It then picks update
    ''' or insert by checking whether a master row already exists for this consultation key. Mode
    ''' "Y" means a row exists, so the data is updated; "N" means none exists, so it is inserted.
    ''' </summary>
    Sub SaveDetails()
        Dim CommFn = New GenFunction
        Dim opconsdto As New OpConsultDto
        Dim opconsbll As New OpConsultBLL
        Dim dtPhysicianAssMaster As New DataTable
        Dim PAssesBll As New PhysicianAssesmentBLL
        ' Only an empty string is refused. Text such as " " or "abc" passes here and is later
        ' turned into a number by Val, which gives 0 for "abc".
        If txtExamTime.Text = "" Then
            ' Shows the warning, puts focus on the exam-time box and scrolls the SummaryDiv frame
            ' back to the top. Nothing is saved.
            CommFn.RunScript(Me, "ShowError('Warning','Please add Exam Time'); $('#txtExamTime').focus();$('#SummaryDiv').contents().scrollTop(0);", False)
            Exit Sub
        Else
            opconsdto = opconsbll.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
            dtPhysicianAssMaster = PAssesBll.GetPhysicianAssesMaster("PM.OPN_KEY=" & opconsdto.OpnKey)
            If dtPhysicianAssMaster.Rows.Count > 0 Then
                FillPhysicanAssesDTO("Y")
            Else
                FillPhysicanAssesDTO("N")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds one master DTO from the form and one flat detail list, in a fixed order: every CAD
    ''' item (type 80), then every physical-exam row (EDNType), then every lab item (type 82).
    ''' Unticked items go in too, with EDCChecked False. It then updates or inserts according to
    ''' SEmode and saves the ER medication rows that have no GivenBy value. Success shows a script
    ''' that moves to the next page. Any failure, including an exception, shows an error and returns
    ''' False.
    ''' </summary>
    Function FillPhysicanAssesDTO(ByVal SEmode As String) As Boolean
        Dim PAssesBll As New PhysicianAssesmentBLL
        Dim dtPhysicianAssMaster As New DataTable
        Dim Pdto As New OpConsultDto
        Dim Pbll As New OpConsultBLL
        Dim objPhysicianAssesDetldto As New PhysicianAssesmentDetlDto
        Dim objphyicassmasterdto As New PhysicianAssesmentDto
        Dim objPhyassdetlList As New List(Of PhysicianAssesmentDetlDto)
        Dim CommFn = New GenFunction
        Dim issaved As Boolean = False
        Dim Prescbll As New PrescriptionBLL
        Dim ERMedlist As New List(Of ERMedicationDto)
        Try
            Pdto = Pbll.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
            dtPhysicianAssMaster = PAssesBll.GetPhysicianAssessment("PM.PT_NO='" & Replace(Request("PT_No"), "'", "''") & "' and PM.OPN_KEY=" & Pdto.OpnKey)
            objphyicassmasterdto.DocCode = Request("DoCode")
            objphyicassmasterdto.OpnKey = Pdto.OpnKey
            objphyicassmasterdto.PatientNo = Request("PT_No")
            ' The ECG and X-ray flags come only from the Yes boxes. Both boxes unticked and No
            ' ticked both give False.
            objphyicassmasterdto.ECG = chkecgyes.Checked
            objphyicassmasterdto.ECGInterpret = txtEcgInter.Value
            ' Val reads the leading number and ignores the rest. For example, "12.5" gives 12.5,
            ' "10 min" gives 10 and "abc" gives 0.
            objphyicassmasterdto.ExamTime = Val(txtExamTime.Text)
            objphyicassmasterdto.LabOther = txtLabOthers.InnerText
            objphyicassmasterdto.OtherCADRisk = txtCADOthers.InnerText
            objphyicassmasterdto.XRAY = chkXRayYes.Checked
            objphyicassmasterdto.XRayInterpret = txtXRayinter.Value


            Dim PhyassdetdtoCAD As PhysicianAssesmentDetlDto
            ' The Value read here is the EDN_SLNO bound in LoadCADDetails. The text is EDC_DESC,
            ' the key later used to match saved rows.
            For Each DRCADDetails As ListItem In chkCADRisk.Items
                PhyassdetdtoCAD = New PhysicianAssesmentDetlDto
                PhyassdetdtoCAD.EDCDesc = DRCADDetails.Text
                PhyassdetdtoCAD.EDNSlNo = DRCADDetails.Value
                PhyassdetdtoCAD.EDCChecked = DRCADDetails.Selected
                PhyassdetdtoCAD.EDNType = 80
                PhyassdetdtoCAD.OpnKey = Pdto.OpnKey
                PhyassdetdtoCAD.PatientNo = Request("PT_No")
                PhyassdetdtoCAD.DocCode = Request("DoCode")
                objPhyassdetlList.Add(PhyassdetdtoCAD)
            Next

            Dim EDNType As String = "81"
            If Len(Request("EdnType")) > 0 Then
                EDNType = Request("EdnType")
            End If
            Dim i As Integer
            Dim chk As New CheckBox
            ' Reads each repeater row through FindControl. The IDs hdEDCDESC, chkNormal, hdSlNo
            ' and txtremarks must match the item template, or CType fails and the Catch reports a
            ' failed save.
            For i = 0 To rpdphysicalexam.Items.Count - 1
                objPhysicianAssesDetldto = New PhysicianAssesmentDetlDto
                objPhysicianAssesDetldto.EDCDesc = CType(rpdphysicalexam.Items(i).FindControl("hdEDCDESC"), HiddenField).Value
                chk = CType(rpdphysicalexam.Items(i).FindControl("chkNormal"), CheckBox)
                objPhysicianAssesDetldto.EDCChecked = chk.Checked
                objPhysicianAssesDetldto.EDNSlNo = CType(rpdphysicalexam.Items(i).FindControl("hdSlNo"), HiddenField).Value
                objPhysicianAssesDetldto.EDNType = EDNType
                objPhysicianAssesDetldto.OpnKey = Pdto.OpnKey
                objPhysicianAssesDetldto.PatientNo = Request("PT_No")
                objPhysicianAssesDetldto.DocCode = Request("DoCode")
                objPhysicianAssesDetldto.Remarks = CType(rpdphysicalexam.Items(i).FindControl("txtremarks"), HtmlControls.HtmlInputText).Value
                objPhyassdetlList.Add(objPhysicianAssesDetldto)
            Next

            Dim PhyassdetdtoLab As PhysicianAssesmentDetlDto
            For Each DRLabDetails As ListItem In chklab.Items
                PhyassdetdtoLab = New PhysicianAssesmentDetlDto
                PhyassdetdtoLab.EDCDesc = DRLabDetails.Text
                PhyassdetdtoLab.EDNSlNo = DRLabDetails.Value
                PhyassdetdtoLab.EDCChecked = DRLabDetails.Selected
                PhyassdetdtoLab.EDNType = 82
                PhyassdetdtoLab.OpnKey = Pdto.OpnKey
                PhyassdetdtoLab.PatientNo = Request("PT_No")
                PhyassdetdtoLab.DocCode = Request("DoCode")
                objPhyassdetlList.Add(PhyassdetdtoLab)
            Next
            objphyicassmasterdto.PhysicianAssesmentList = objPhyassdetlList
            ' SEmode comes from SaveDetails: "Y" when a master row already exists for the
            ' consultation key.
            If SEmode = "Y" Then
                issaved = PAssesBll.UpdatePhysicianAssessment(objphyicassmasterdto)
            Else
                issaved = PAssesBll.InsertPhysicianAssessmentDetails(objphyicassmasterdto)
            End If

            Dim objErmeddto As ERMedicationDto
            ' Only grid rows whose hidGivenby is blank after trimming are sent. Rows with any
            ' GivenBy value are left out of the save entirely.
            For Each item As RepeaterItem In Me.rptItemSelection.Items
                objErmeddto = New ERMedicationDto
                If CType(item.FindControl("hidGivenby"), HtmlInputHidden).Value.Trim = "" Then
                    objErmeddto.Docode = Request("DoCode")
                    objErmeddto.PatientNo = Request("pt_no")
                    objErmeddto.OpnKey = Pdto.OpnKey
                    ' In this row template, hdSlNo is an HtmlInputHidden. In the physical-exam
                    ' repeater, the same ID is a HiddenField.
                    objErmeddto.SlNo = CType(item.FindControl("hdSlNo"), HtmlInputHidden).Value
                    objErmeddto.VisitSlNo = Request("VisitNo")
                    objErmeddto.GenericName = CType(item.FindControl("hidGenericName"), HtmlInputHidden).Value
                    objErmeddto.GenericCode = CType(item.FindControl("hidGenericCode"), HtmlInputHidden).Value
                    objErmeddto.Dosage = Val(CType(item.FindControl("hidDosage"), HtmlInputHidden).Value)
                    objErmeddto.Remarks = CType(item.FindControl("hidRemarks"), HtmlInputHidden).Value
                    objErmeddto.USCode = Pdto.UserCode
                    objErmeddto.Route = CType(item.FindControl("hidRoute"), HtmlInputHidden).Value
                    objErmeddto.MedicineName = CType(item.FindControl("hidMedicineName"), HtmlInputHidden).Value

                    ' Any non-zero number counts as True. For example, "1" gives True, while "0",
                    ' "" and non-numeric text all give 0 and so False.
                    objErmeddto.Saved = Val(CType(item.FindControl("hidSaved"), HtmlInputHidden).Value) <> 0
                    objErmeddto.Removed = Val(CType(item.FindControl("hidRemoved"), HtmlInputHidden).Value) <> 0

                    objErmeddto.ItemCode = CType(item.FindControl("hidItemCode"), HtmlInputHidden).Value
                    objErmeddto.RouteCode = CType(item.FindControl("hidRouteCode"), HtmlInputHidden).Value

                    objErmeddto.ItemSlno = Val(CType(item.FindControl("hidItemSlno"), HtmlInputHidden).Value)
                    objErmeddto.OrderBy = Request("DoCode")
                    ' This second assignment replaces the Pdto.UserCode set above, so the
                    ' session's user code is the one sent.
                    objErmeddto.USCode = Session("UserCode")
                    ERMedlist.Add(objErmeddto)
                End If
            Next


            ' AndAlso short-circuits. If the assessment save returned False, SaveERMedication is
            ' never called and the result stays False. The medication list may be empty when every
            ' row has a GivenBy value.
            issaved = issaved AndAlso (Prescbll.SaveERMedication(ERMedlist, Pdto.OpnKey, Date.Today))

            If issaved Then
                CommFn.RunScript(Me, "ShowSuccess();NextPage();", True)
                ' Setting "N" here is what lets btSave_Click clear the text fields after a
                ' successful save.
                hdnChanged.Value = "N"
            Else
                RunScript("ShowError('Error','Failed to save Data');")
            End If
            Return issaved
        Catch ex As Exception
            ' The log line records this method's name (read through reflection), the exception
            ' message and the raw URL of the request.
            CommFn.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to save Data');")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Resets only the five free-text fields. Checkbox lists, the exam repeater and the medication
    ''' grid keep their current state.
    ''' </summary>
    Sub clearControls()
        txtExamTime.Text = String.Empty
        txtCADOthers.InnerText = String.Empty
        txtEcgInter.Value = String.Empty
        txtLabOthers.InnerText = String.Empty
        txtXRayinter.Value = String.Empty
    End Sub
    ''' <summary>
    ''' Asks OpConsultBLL whether this visit may still be edited. If not, it registers a client
    ''' script that disables every input, select and textarea once the document is ready. The
    ''' server-side controls are left unchanged. It is called only on the first request. If the
    ''' check throws, the error is logged and the page stays editable.
    ''' </summary>
    Private Sub DisableControls()
        Try
            Dim bllOpConsult As New OpConsultBLL
            If bllOpConsult.IsEditable(Request("VisitNo"), Request("pt_no"), Request("DoCode")) = False Then
                RunScript("$(document).ready(function() {    $('input, select,  textarea').attr('disabled','disabled'); });")
            End If
        Catch ex As Exception
            Dim CmFn As New GenFunction
            CmFn.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The script key joins the current time, to the second, with the next Rnd value. This keeps
    ''' two scripts registered in the same request from sharing a key, because a repeated key and
    ''' type would make ScriptManager keep only the first. The final True wraps the script in script
    ''' tags.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String)
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), Date.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)

    End Sub

    ''' <summary>
    ''' Restores each physical-exam row from the saved assessment. The row's hdEDCDESC value is
    ''' matched against EDC_DESC. On a match, chkNormal follows the normal flag and txtremarks takes
    ''' ERC_REMARKS when it is not null. Header and footer items are skipped.
    ''' </summary>
    Protected Sub rpdphysicalexam_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rpdphysicalexam.ItemDataBound


        Dim EDCDESC As String
        Dim PAssesBll As New PhysicianAssesmentBLL
        Dim opconsdto As New OpConsultDto
        Dim opconsbll As New OpConsultBLL
        Dim dtEmrData As New DataTable
        Dim chk As New CheckBox
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            ' This fetch runs once for every data item, so a repeater of n rows makes n
            ' consultation lookups and n assessment queries.
            opconsdto = opconsbll.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
            dtEmrData = PAssesBll.GetPhysicianAssessment("PM.PT_NO='" & Replace(Request("PT_No"), "'", "''") & "' and PM.OPN_KEY=" & opconsdto.OpnKey)
            If dtEmrData.Rows.Count > 0 Then

                For Each dr As DataRow In dtEmrData.Select()
                    ' The hidden description is already set when ItemDataBound fires, because the
                    ' item's own bindings run first.
                    EDCDESC = CType(e.Item.FindControl("hdEDCDESC"), HiddenField).Value
                    chk = CType(e.Item.FindControl("chkNormal"), CheckBox)
                    If Not IsDBNull(dr.Item("EDC_DESC")) Then
                        If EDCDESC = dr.Item("EDC_DESC") Then
                            ' As with the checkbox lists, a later row with the same description
                            ' overrides an earlier one. Its remarks are replaced only when
                            ' non-null.
                            chk.Checked = CBool(dr.Item("normal"))
                            If Not IsDBNull(dr.Item("ERC_REMARKS")) Then
                                CType(e.Item.FindControl("txtremarks"), HtmlControls.HtmlInputText).Value = dr.Item("ERC_REMARKS")
                            End If
                        End If
                    End If

                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the consultation key in hidOpnKey and binds the medication grid for that key. When
    ''' the key is not above 0, the repeater is left unbound and MsgDiv is shown instead. hidSave
    ''' becomes "Y" only when at least one saved medication row exists; otherwise it keeps its
    ''' markup value.
    ''' </summary>
    Private Sub LoadMedication()
        Dim bddto As New OpConsultDto
        Dim bdBll As New OpConsultBLL
        Dim bll As New PrescriptionBLL
        Dim dt As New DataTable
        Dim commFn As New GenFunction
        Try
            bddto = bdBll.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
            hidOpnKey.Value = bddto.OpnKey

            If bddto.OpnKey > 0 Then
                MsgDiv.Visible = False
                dt = bll.LoadERMedications(bddto.OpnKey)
                rptItemSelection.DataSource = dt
                rptItemSelection.DataBind()
                If dt.Rows.Count > 0 Then
                    hidSave.Value = "Y"
                End If
            Else

                MsgDiv.Visible = True
            End If

        Catch ex As Exception
            Dim CmFn As New GenFunction
            CmFn.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            commFn.RunScript(Me, "ShowError('Error','Failed to Load ER Medication.');", False)
        End Try
    End Sub
    ''' <summary>
    ''' Handles the grid's AddRow, EditRow and DeleteRow commands entirely in memory. The grid's
    ''' current rows are copied into a fresh table and rebound; nothing is written to the database
    ''' until btSave_Click. The columns are added without a type, so every cell holds a string. Any
    ''' other command name matches no Case and does nothing.
    ''' </summary>
    Protected Sub rptItemSelection_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptItemSelection.ItemCommand
        Try
            Dim dt As New DataTable
            Dim slno As Integer = 0
            Dim MItemslno As Integer = 0
            Dim bll As New PrescriptionBLL
            Dim Dr As DataRow
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            dt.Columns.Add("Slno")
            dt.Columns.Add("EditTime")
            dt.Columns.Add("GenericName")
            dt.Columns.Add("GenericCode")
            dt.Columns.Add("MedicineName")
            dt.Columns.Add("ItemCode")
            dt.Columns.Add("Dosage")
            dt.Columns.Add("Route")
            dt.Columns.Add("RouteCode")
            dt.Columns.Add("Remarks")
            dt.Columns.Add("VSC_SLNO")
            dt.Columns.Add("MedicineDrugCode")
            dt.Columns.Add("ROA_CODE")
            dt.Columns.Add("FullMedicineName")
            dt.Columns.Add("Saved")
            dt.Columns.Add("Removed")
            dt.Columns.Add("UserCode")
            dt.Columns.Add("UserName")
            dt.Columns.Add("OrderBy")
            dt.Columns.Add("OrderedDoc")
            dt.Columns.Add("CheckedBy")
            dt.Columns.Add("GivenBy")
            dt.Columns.Add("GivenTime")
            dt.Columns.Add("ItemSlno")
            dt.Columns.Add("Billed")
            Select Case e.CommandName

                Case "AddRow"
                    ' The entry form sits in the repeater's last control. Its first child serves
                    ' as the naming container for the txtGeneric/txtFoot* fields.
                    Dim control As System.Web.UI.Control = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                    If CType(control.FindControl("txtFootGenericCode"), HtmlInputHidden).Value = "" Then
                        RunScript("ShowError('Warning','Generic Name cannot be blank');")
                        CType(control.FindControl("txtGeneric"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    If CType(control.FindControl("txtFootItemCode"), HtmlInputHidden).Value = "" Then
                        RunScript("ShowError('Warning','Medicine Name cannot be blank');")
                        CType(control.FindControl("txtMedicine"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    ' Val turns blank or non-numeric text into 0, so "abc" gets the blank-dosage
                    ' warning. Values from 0.01 up to 99.99 pass, and 100 fails at the next check.
                    If Val(CType(control.FindControl("txtDosage"), HtmlInputText).Value) = 0 Then
                        RunScript("ShowError('Warning','Dosage cannot be blank');")
                        CType(control.FindControl("txtDosage"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    If Val(CType(control.FindControl("txtDosage"), HtmlInputText).Value) >= 100 Then
                        RunScript("ShowError('Warning','Dosage cannot be greater than 99.99');")
                        CType(control.FindControl("txtDosage"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    If CType(control.FindControl("txtFootRouteCode"), HtmlInputHidden).Value = "" Then
                        RunScript("ShowError('Warning','Route cannot be blank');")
                        CType(control.FindControl("txtRoute"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    If CType(control.FindControl("txtRemarks"), HtmlInputText).Value = "" Then
                        RunScript("ShowError('Warning','Remarks cannot be blank');")
                        CType(control.FindControl("txtRemarks"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    control = Nothing

                    With rptItemSelection
                        dt.Clear()
                        ' Copies every current row, renumbering SlNo from 1 in grid order. Rows
                        ' hidden because they are marked Removed are copied too, because they are
                        ' still in Items.
                        For i = 0 To rptItemSelection.Items.Count - 1
                            Dr = dt.NewRow
                            slno = slno + 1
                            Dr.Item("SlNo") = slno
                            Dr.Item("GenericName") = CType(.Items(i).FindControl("hidGenericName"), HtmlInputHidden).Value
                            Dr.Item("MedicineName") = CType(.Items(i).FindControl("hidMedicineName"), HtmlInputHidden).Value
                            Dr.Item("Dosage") = CType(.Items(i).FindControl("hidDosage"), HtmlInputHidden).Value
                            Dr.Item("Route") = CType(.Items(i).FindControl("hidRoute"), HtmlInputHidden).Value
                            Dr.Item("Remarks") = CType(.Items(i).FindControl("hidRemarks"), HtmlInputHidden).Value
                            Dr.Item("Saved") = CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value
                            Dr.Item("Removed") = CType(.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                            Dr.Item("ItemCode") = CType(.Items(i).FindControl("hidItemCode"), HtmlInputHidden).Value
                            Dr.Item("GenericCode") = CType(.Items(i).FindControl("hidGenericCode"), HtmlInputHidden).Value
                            Dr.Item("RouteCode") = CType(.Items(i).FindControl("hidRouteCode"), HtmlInputHidden).Value
                            ' Tracks the highest ItemSlno in the grid so a new row can take the
                            ' next number. For example, existing ItemSlno 3 and 5 make a new row
                            ' 6.
                            MItemslno = Math.Max(MItemslno, Val(CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value))
                            Dr.Item("ItemSlno") = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            Dr.Item("GivenBy") = CType(.Items(i).FindControl("hidGivenby"), HtmlInputHidden).Value
                            Dr.Item("Billed") = CType(.Items(i).FindControl("hidBilled"), HtmlInputHidden).Value
                            ' A blank GivenBy is stored as DBNull.
                            If Dr.Item("GivenBy") = "" Then Dr.Item("GivenBy") = DBNull.Value
                            dt.Rows.Add(Dr)
                        Next
                    End With

                    control = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                    ' In edit mode, when the footer's hidFootItemSlno (set by EditRow) names a row
                    ' that exists, that row object is reused and updated in place, and the mode is
                    ' cleared. Otherwise a new row is created only if its ItemCode is not already
                    ' in the grid. A repeated ItemCode gets the duplicate warning. VB's And
                    ' evaluates both sides here.
                    If Not dt.Select("ItemSlno='" & CType(control.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count = 0 And hdnMode.Value = "E" Then
                        hdnMode.Value = ""
                        Dr = dt.Select("ItemSlno='" & CType(control.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault
                    ElseIf dt.Select("ItemCode='" & CType(control.FindControl("txtFootItemCode"), HtmlInputHidden).Value & "'").Count = 0 Then
                        ' New rows start unsaved, not removed and not billed. SlNo continues after
                        ' the last copied row.
                        Dr = dt.NewRow
                        slno = slno + 1
                        Dr.Item("SlNo") = slno
                        Dr.Item("Saved") = 0
                        Dr.Item("Removed") = 0
                        Dr.Item("Billed") = 0
                        Dr.Item("ItemSlno") = MItemslno + 1
                        Dr.Item("GivenBy") = DBNull.Value

                    Else
                        RunScript("ShowError('Warning','Medicine already added');")
                        CType(control.FindControl("txtMedicine"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    ' Copies the footer values into the row. In the edit case this overwrites the
                    ' existing row's fields.
                    Dr.Item("GenericName") = CType(control.FindControl("txtGeneric"), HtmlInputText).Value
                    Dr.Item("MedicineName") = CType(control.FindControl("txtMedicine"), HtmlInputText).Value
                    Dr.Item("Dosage") = CType(control.FindControl("txtDosage"), HtmlInputText).Value
                    Dr.Item("Route") = CType(control.FindControl("txtRoute"), HtmlInputText).Value
                    Dr.Item("Remarks") = CType(control.FindControl("txtRemarks"), HtmlInputText).Value
                    Dr.Item("GenericCode") = CType(control.FindControl("txtFootGenericCode"), HtmlInputHidden).Value
                    If Dr.Item("GenericCode").ToString = String.Empty Then
                        Dr.Item("GenericName") = String.Empty
                    End If
                    Dr.Item("ItemCode") = CType(control.FindControl("txtFootItemCode"), HtmlInputHidden).Value
                    If Dr.Item("ItemCode").ToString = String.Empty Then
                        Dr.Item("MedicineName") = String.Empty
                    End If
                    Dr.Item("RouteCode") = CType(control.FindControl("txtFootRouteCode"), HtmlInputHidden).Value
                    If Dr.Item("RouteCode").ToString = String.Empty Then
                        Dr.Item("Route") = String.Empty
                    End If
                    ' The allergy check runs for both new and edited rows. If it fails, the
                    ' routine exits before rebinding, so the grid stays as it was posted.
                    If (Dr.Item("ItemCode").ToString <> String.Empty) Then
                        If bll.ValidatePrescribtion(Request("PT_NO"), Dr.Item("GenericCode").ToString, Dr.Item("ItemCode").ToString, "", "", "", "", False) Then
                            ' An edited row is already in dt and now carries this ItemCode, so the
                            ' check finds it and the row is not added twice. A new, detached row
                            ' gives 0 and is appended.
                            If dt.Select("ItemCode='" & CType(control.FindControl("txtFootItemCode"), HtmlInputHidden).Value & "'").Count = 0 Then
                                dt.Rows.Add(Dr)
                            End If

                        Else
                            ' The generic name is JavaScript-string-encoded before it goes into
                            ' the quoted script argument.
                            RunScript("ShowError('Error','Generic " & System.Web.HttpUtility.JavaScriptStringEncode(Dr.Item("GenericName").ToString()) & " is Allergetic to this Patient');")
                            Exit Sub

                        End If
                    End If
                    control = Nothing
                    dt.AcceptChanges()
                    rptItemSelection.DataSource = dt
                    rptItemSelection.DataBind()
                    ' Returns focus to the medicine box so the next item can be entered straight
                    ' away.
                    rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtMedicine").Focus()


                ' Loads the chosen row into the footer fields, including its ItemSlno in
                ' hidFootItemSlno. It sets hdnMode to "E" so that the next AddRow updates that row
                ' instead of appending one. The grid is not rebound here.
                Case "EditRow"
                    hdnMode.Value = "E"
                    With rptItemSelection
                        dt.Clear()
                        For j = 0 To rptItemSelection.Items.Count - 1
                            If e.CommandArgument = CType(.Items(j).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                                Dim control As System.Web.UI.Control = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                                If dt.Select("ItemCode='" & CType(control.FindControl("txtFootItemCode"), HtmlInputHidden).Value & "'").Count = 0 Then
                                    CType(control.FindControl("txtGeneric"), HtmlInputText).Value = CType(rptItemSelection.Items(j).FindControl("hidGenericName"), HtmlInputHidden).Value
                                    CType(control.FindControl("txtFootGenericCode"), HtmlInputHidden).Value = CType(rptItemSelection.Items(j).FindControl("hidGenericCode"), HtmlInputHidden).Value
                                    CType(control.FindControl("hidFootGeneric"), HtmlInputHidden).Value = CType(rptItemSelection.Items(j).FindControl("hidGenericName"), HtmlInputHidden).Value
                                    CType(control.FindControl("txtMedicine"), HtmlInputText).Value = CType(rptItemSelection.Items(j).FindControl("hidMedicineName"), HtmlInputHidden).Value
                                    CType(control.FindControl("hidFootItem"), HtmlInputHidden).Value = CType(rptItemSelection.Items(j).FindControl("hidMedicineName"), HtmlInputHidden).Value
                                    CType(control.FindControl("txtFootItemCode"), HtmlInputHidden).Value = CType(rptItemSelection.Items(j).FindControl("hidItemCode"), HtmlInputHidden).Value
                                    CType(control.FindControl("txtRoute"), HtmlInputText).Value = CType(rptItemSelection.Items(j).FindControl("hidRoute"), HtmlInputHidden).Value
                                    CType(control.FindControl("hidFootRoute"), HtmlInputHidden).Value = CType(rptItemSelection.Items(j).FindControl("hidRoute"), HtmlInputHidden).Value
                                    CType(control.FindControl("txtFootRouteCode"), HtmlInputHidden).Value = CType(rptItemSelection.Items(j).FindControl("hidRouteCode"), HtmlInputHidden).Value
                                    CType(control.FindControl("txtRemarks"), HtmlInputText).Value = CType(rptItemSelection.Items(j).FindControl("hidRemarks"), HtmlInputHidden).Value
                                    CType(control.FindControl("txtDosage"), HtmlInputText).Value = CType(rptItemSelection.Items(j).FindControl("hidDosage"), HtmlInputHidden).Value
                                    CType(control.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(rptItemSelection.Items(j).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                End If
                                control = Nothing
                            End If
                        Next
                    End With
                    ' Focuses the medicine box by its client-side ID.
                    RunScript("$('#rptItemSelection_txtMedicine').focus();")

                ' Rebuilds the grid without the target row when it was never saved. A target row
                ' with hidSaved = 1 is kept and marked Removed = 1, so a later save can send its
                ' removal and rptItemSelection_ItemDataBound hides it. For example, deleting an
                ' unsaved ItemSlno 2 drops it, while deleting a saved ItemSlno 1 keeps it with
                ' Removed = 1.
                Case "DeleteRow"
                    With rptItemSelection
                        dt.Clear()
                        For k = 0 To rptItemSelection.Items.Count - 1
                            If e.CommandArgument <> Val(CType(.Items(k).FindControl("hidItemSlno"), HtmlInputHidden).Value) Or Val(CType(.Items(k).FindControl("hidSaved"), HtmlInputHidden).Value) = 1 Then
                                Dr = dt.NewRow
                                slno = slno + 1
                                Dr.Item("SlNo") = slno
                                Dr.Item("GenericName") = CType(.Items(k).FindControl("hidGenericName"), HtmlInputHidden).Value
                                Dr.Item("MedicineName") = CType(.Items(k).FindControl("hidMedicineName"), HtmlInputHidden).Value
                                Dr.Item("Dosage") = CType(.Items(k).FindControl("hidDosage"), HtmlInputHidden).Value
                                Dr.Item("Route") = CType(.Items(k).FindControl("hidRoute"), HtmlInputHidden).Value
                                Dr.Item("Remarks") = CType(.Items(k).FindControl("hidRemarks"), HtmlInputHidden).Value
                                Dr.Item("ItemSlno") = CType(.Items(k).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                Dr.Item("Saved") = CType(.Items(k).FindControl("hidSaved"), HtmlInputHidden).Value
                                If e.CommandArgument = Val(CType(.Items(k).FindControl("hidItemSlno"), HtmlInputHidden).Value) And Val(CType(.Items(k).FindControl("hidSaved"), HtmlInputHidden).Value) = 1 Then
                                    Dr.Item("Removed") = 1

                                Else
                                    Dr.Item("Removed") = CType(.Items(k).FindControl("hidRemoved"), HtmlInputHidden).Value
                                End If
                                Dr.Item("GenericCode") = CType(.Items(k).FindControl("hidGenericCode"), HtmlInputHidden).Value
                                Dr.Item("ItemCode") = CType(.Items(k).FindControl("hidItemCode"), HtmlInputHidden).Value
                                Dr.Item("RouteCode") = CType(.Items(k).FindControl("hidRouteCode"), HtmlInputHidden).Value
                                Dr.Item("ItemSlno") = CType(.Items(k).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                ' DataTable column lookup ignores case when there is no exact
                                ' match, so "GIVENBY" resolves to the GivenBy column.
                                Dr.Item("GIVENBY") = CType(.Items(k).FindControl("hidGivenby"), HtmlInputHidden).Value
                                Dr.Item("Billed") = CType(.Items(k).FindControl("hidBilled"), HtmlInputHidden).Value
                                If Dr.Item("GivenBy") = "" Then Dr.Item("GivenBy") = DBNull.Value

                                dt.Rows.Add(Dr)
                            End If
                        Next
                    End With
                    ' The rebuilt rows are renumbered from 1, but each row keeps its ItemSlno, so
                    ' later commands still find rows by that value.
                    dt.AcceptChanges()
                    rptItemSelection.DataSource = dt
                    rptItemSelection.DataBind()

            End Select
        Catch ex As Exception
            Dim cmnfn As New GenFunction
            cmnfn.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            cmnfn.RunScript(Me, "ShowError('Error','Failed to Add/Remove ER Medication.');", False)
        End Try
    End Sub

    ''' <summary>
    ''' Hides grid rows whose hidden Removed value is 1. A hidden item stays in the repeater's Items
    ''' collection, so the save loop and the AddRow and DeleteRow rebuilds still visit it and carry
    ''' its Removed flag forward.
    ''' </summary>
    Protected Sub rptItemSelection_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rptItemSelection.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub

End Class
