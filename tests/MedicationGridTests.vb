Imports System.Text.RegularExpressions
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

''' <summary>
''' Each test drives the ER assessment page over HTTP through helpers inherited from SiteTest. It
''' then checks the medication grid's hidden fields and footer, or the JSON of the look-up handler.
''' </summary>
Public Class MedicationGridTests
    Inherits SiteTest

    ''' <summary>
    ''' The regex takes code and value from each JSON object, in the order returned. It relies on
    ''' the keys being written as code, label, value and on names holding no quote. Each entry comes
    ''' back as "code value".
    ''' </summary>
    Private Function LookUp(ByVal Query As String) As String()
        Dim Entries = Regex.Matches(Read("/EMR/MedicineLookup.ashx?" & Query), "\{""code"":""([^""]*)"",""label"":""[^""]*"",""value"":""([^""]*)""\}")
        Return Entries.Cast(Of Match).Select(Function(Entry) Entry.Groups(1).Value & " " & Entry.Groups(2).Value).ToArray()
    End Function

    ''' <summary>
    ''' Leaves three rows in the grid: M001, M005 and M006, numbered 1, 2 and 3. The edit and delete
    ''' tests pick rows by this order.
    ''' </summary>
    Private Function AddThree() As Form
        Dim Page = Add(Open("V0001"), "G001 Paracetamol", "M001 Paracetamol 500 mg tablet", "1", "PO Oral", "Stat")
        Page = Add(Page, "G004 Ondansetron", "M005 Ondansetron 4 mg injection", "4", "IV Intravenous", "Stat")
        Return Add(Page, "G005 Pantoprazole", "M006 Pantoprazole 40 mg injection", "40", "IV Intravenous", "Once")
    End Function

    <Fact>
    Public Sub LookUpOffersTheMatchingEntries()
        ' ILIKE ignores case, so "PARA" finds Paracetamol. Results are sorted by name, which puts
        ' "Paracetamol 1 g" before "Paracetamol 500 mg" because "1" sorts before "5".
        Assert.Equal({"G001 Paracetamol"}, LookUp("List=Generic&Term=PARA&DoCode=D001&All=true"))
        Assert.Equal({"M002 Paracetamol 1 g infusion", "M001 Paracetamol 500 mg tablet"}, LookUp("List=Medicine&Term=par&Generic=G001&DoCode=D001&All=true"))
        Assert.Equal({"IM Intramuscular", "IV Intravenous"}, LookUp("List=Route&Term=intra"))
    End Sub

    <Fact>
    Public Sub LookUpNarrowsToTheDoctorsOrdersAndToTheGeneric()
        ' With All=false, only entries the doctor has ordered in the seeded ER_MEDICATION are
        ' offered, and D002 has none. The medicine list is also limited to the generic passed in,
        ' as the G003 case shows.
        Assert.Equal({"G001 Paracetamol"}, LookUp("List=Generic&Term=a&DoCode=D001&All=false"))
        Assert.Empty(LookUp("List=Generic&Term=a&DoCode=D002&All=false"))
        Assert.Equal({"M002 Paracetamol 1 g infusion"}, LookUp("List=Medicine&Term=a&Generic=G001&DoCode=D001&All=false"))
        Assert.Equal({"M004 Clopidogrel 75 mg tablet"}, LookUp("List=Medicine&Term=a&Generic=G003&DoCode=D001&All=true"))
    End Sub

    <Fact>
    Public Sub AddPutsTheRowInTheGrid()
        ' The dosage 7.5 is kept as typed, and the remarks come from the last argument.
        Dim Page = Add(Open("V0001"), "G003 Clopidogrel", "M004 Clopidogrel 75 mg tablet", "7.5", "PO Oral", "Loading dose")
        Assert.DoesNotContain("ShowError('", Page.Html)
        Assert.Equal({"Clopidogrel"}, Page.Column("hidGenericName"))
        Assert.Equal({"Clopidogrel 75 mg tablet"}, Page.Column("hidMedicineName"))
        Assert.Equal({"M004"}, Page.Column("hidItemCode"))
        Assert.Equal({"7.5"}, Page.Column("hidDosage"))
        Assert.Equal({"Oral"}, Page.Column("hidRoute"))
        Assert.Equal({"Loading dose"}, Page.Column("hidRemarks"))
        Assert.Equal("", Page.Fields(Page.Footer("txtGeneric")))
    End Sub

    <Fact>
    Public Sub EditFillsTheFooterAndOkChangesThatRow()
        ' Row indexes start at zero, so index 1 is the second row, Ondansetron.
        Dim Page = Click(AddThree(), "imgEdit", 1)
        Assert.Equal("Ondansetron 4 mg injection", Page.Fields(Page.Footer("txtMedicine")))
        Assert.Equal("M005", Page.Fields(Page.Footer("txtFootItemCode")))
        Assert.Equal("4", Page.Fields(Page.Footer("txtDosage")))
        Page.Fields(Page.Footer("txtDosage")) = "8"
        Page = Ok(Page)
        ' OK changes the edited row in place. The other rows keep their values, order and numbers.
        Assert.Equal({"1", "8", "40"}, Page.Column("hidDosage"))
        Assert.Equal({"1", "2", "3"}, Page.Column("hidItemSlno"))
    End Sub

    <Fact>
    Public Sub DeleteDropsAnUnsavedRowAndHidesAStoredOneUntilSaved()
        ' Stores row 1 for OpnKey 1 directly, so the page loads it as a saved row ahead of the one
        ' added next.
        Assert.True(New PrescriptionBLL().SaveERMedication(New List(Of ERMedicationDto) From {New ERMedicationDto With {
            .ItemSlno = 1, .GenericCode = "G004", .ItemCode = "M005", .Dosage = 4, .RouteCode = "IV", .Remarks = "Stat", .PatientNo = "P0001", .VisitSlNo = "V0001"}}, 1, Date.Today))
        Dim Page = Add(Open("V0001"), "G001 Paracetamol", "M001 Paracetamol 500 mg tablet", "1", "PO Oral", "Stat")
        Assert.Equal({"M005", "M001"}, Page.Column("hidItemCode"))

        ' Deletes the added row (index 1) first, then the stored row (index 0).
        Page = Click(Click(Page, "imgDelete", 1), "imgDelete", 0)
        Assert.Empty(Page.Column("hidItemCode"))
        ' The stored row is only hidden on the page. The database still holds it until the next
        ' save.
        Assert.Equal(1, New PrescriptionBLL().LoadERMedications(1).Rows.Count)
        ' The hidden row still holds ItemSlno 1
        Page = Add(Page, "G001 Paracetamol", "M001 Paracetamol 500 mg tablet", "1", "PO Oral", "Stat")
        Assert.Equal({"2"}, Page.Column("hidItemSlno"))
    End Sub

    <Fact>
    Public Sub EachActionActsOnTheRowClicked()
        ' After the middle row is deleted, index 1 points at what was the third row. This checks
        ' that the grid acts on the row shown, not on the row's old position.
        Dim Page = Click(AddThree(), "imgDelete", 1)
        Assert.Equal({"M001", "M006"}, Page.Column("hidItemCode"))
        Page = Click(Page, "imgEdit", 1)
        Assert.Equal("M006", Page.Fields(Page.Footer("txtFootItemCode")))
        Page = Click(Page, "imgDelete", 1)
        Assert.Equal({"M001"}, Page.Column("hidItemCode"))

        ' M001 is deleted, leaving M005 and M006. Adding M004 gives M005, M006, M004, and deleting
        ' index 1 leaves M005 and M004.
        Page = Click(Add(Click(AddThree(), "imgDelete", 0), "G003 Clopidogrel", "M004 Clopidogrel 75 mg tablet", "1", "PO Oral", "Stat"), "imgDelete", 1)
        Assert.Equal({"M005", "M004"}, Page.Column("hidItemCode"))
    End Sub

    <Fact>
    Public Sub AddWarnsAndAddsNothingWhereAFieldFails()
        Dim Page = Add(Open("V0001"), "G001 Paracetamol", "M001 Paracetamol 500 mg tablet", "1", "PO Oral", "Stat")
        ' Each case breaks one rule and gives the expected message. The cases are blank remarks, a
        ' dosage of 100 (over 99.99), a duplicate M001, and Aspirin, which the seeded
        ' PATIENT_ALLERGY marks for this patient.
        For Each Failing In {
                ({"G003 Clopidogrel", "M004 Clopidogrel 75 mg tablet", "1", "PO Oral", "", "Remarks cannot be blank"}),
                ({"G003 Clopidogrel", "M004 Clopidogrel 75 mg tablet", "100", "PO Oral", "Stat", "Dosage cannot be greater than 99.99"}),
                ({"G001 Paracetamol", "M001 Paracetamol 500 mg tablet", "2", "PO Oral", "Again", "Medicine already added"}),
                ({"G002 Aspirin", "M003 Aspirin 325 mg tablet", "1", "PO Oral", "Stat", "Generic Aspirin is Allergetic to this Patient"})}
            Dim Answer = Add(Page, Failing(0), Failing(1), Failing(2), Failing(3), Failing(4))
            ' The message appears as the last argument of the script call, and the grid still
            ' holds only the first row.
            Assert.Contains("','" & Failing(5) & "');", Answer.Html)
            Assert.Equal({"M001"}, Answer.Column("hidItemCode"))
        Next
    End Sub
End Class
