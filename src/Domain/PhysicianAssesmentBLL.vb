Imports System.Data
Imports Cylaza.Mediware.CAS.Core
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>The ER assessment: its master row (PM) and its items (PD).</summary>
    Public Class PhysicianAssesmentBLL

        ''' <summary>The assessment's items (EDC_DESC, normal, ERC_REMARKS) where the condition holds.</summary>
        Public Function GetPhysicianAssessment(ByVal Condition As String) As DataTable
            ' Condition is placed into the SQL as text, so it must use the PM. and PD. aliases,
            ' for example "PM.OPN_KEY=1". Items come back in EDN_SLNO order.
            Return GetDataTable("SELECT PD.EDC_DESC, PD.ERC_NORMAL AS NORMAL, PD.ERC_REMARKS FROM ER_ASSESSMENT PM JOIN ER_ASSESSMENT_DETL PD ON PD.OPN_KEY = PM.OPN_KEY WHERE " & Condition & " ORDER BY PD.EDN_SLNO")
        End Function

        ''' <summary>The assessment's master row where the condition holds.</summary>
        Public Function GetPhysicianAssesMaster(ByVal Condition As String) As DataTable
            ' Returns only the master columns. The tests count its rows to see whether a save
            ' stored anything.
            Return GetDataTable("SELECT PM.* FROM ER_ASSESSMENT PM WHERE " & Condition)
        End Function

        ''' <summary>
        ''' Writes the master row, then its items, in one transaction. If any statement throws, the
        ''' Using block ends without Commit and nothing is kept. A failure surfaces as an exception,
        ''' never as False.
        ''' </summary>
        Public Function InsertPhysicianAssessmentDetails(ByVal Assessment As PhysicianAssesmentDto) As Boolean
            Using Connection = OpenConnection(), Transaction = Connection.BeginTransaction()
                ' The order of MasterValues matches @p0 to @p9 here.
                Execute(Connection, "INSERT INTO ER_ASSESSMENT (OPN_KEY, PT_NO, DO_CODE, ERC_OTHCADRISK, ERC_ECG, ERC_ECGINTERPRETATION, ERC_XRAY, ERC_XRAYINTERPRETATION, ERC_LABOTHER, ERC_EXAMTIME) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", MasterValues(Assessment))
                InsertDetails(Connection, Assessment)
                Transaction.Commit()
            End Using
            Return True
        End Function

        ''' <summary>Updates the master row and replaces the items.</summary>
        Public Function UpdatePhysicianAssessment(ByVal Assessment As PhysicianAssesmentDto) As Boolean
            ' Same values as the insert. OpnKey (@p0) chooses the row, and the other nine columns
            ' are overwritten.
            Using Connection = OpenConnection(), Transaction = Connection.BeginTransaction()
                Execute(Connection, "UPDATE ER_ASSESSMENT SET PT_NO = @p1, DO_CODE = @p2, ERC_OTHCADRISK = @p3, ERC_ECG = @p4, ERC_ECGINTERPRETATION = @p5, ERC_XRAY = @p6, ERC_XRAYINTERPRETATION = @p7, ERC_LABOTHER = @p8, ERC_EXAMTIME = @p9 WHERE OPN_KEY = @p0", MasterValues(Assessment))
                ' Removing every item before inserting the list means a repeated save replaces the
                ' items instead of adding a second set. Items no longer in the list disappear.
                Execute(Connection, "DELETE FROM ER_ASSESSMENT_DETL WHERE OPN_KEY = @p0", Assessment.OpnKey)
                InsertDetails(Connection, Assessment)
                Transaction.Commit()
            End Using
            Return True
        End Function

        ' The page carries ECG and X-ray as Booleans and reads them back as "Y"/"N".
        Private Function MasterValues(ByVal A As PhysicianAssesmentDto) As Object()
            ' The index of each value is its parameter number. For example, ECG True becomes "Y"
            ' at @p4, and XRAY False becomes "N" at @p6.
            Return New Object() {A.OpnKey, A.PatientNo, A.DocCode, A.OtherCADRisk, If(A.ECG, "Y", "N"), A.ECGInterpret, If(A.XRAY, "Y", "N"), A.XRayInterpret, A.LabOther, A.ExamTime}
        End Function

        ''' <summary>
        ''' Runs one INSERT per item. It uses the assessment's OpnKey for every row and writes
        ''' EDCChecked to ERC_NORMAL.
        ''' </summary>
        Private Sub InsertDetails(ByVal Connection As NpgsqlConnection, ByVal Assessment As PhysicianAssesmentDto)
            For Each Item In Assessment.PhysicianAssesmentList
                Execute(Connection, "INSERT INTO ER_ASSESSMENT_DETL (OPN_KEY, EDN_SLNO, EDN_TYPE, EDC_DESC, ERC_NORMAL, ERC_REMARKS) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                        Assessment.OpnKey, Item.EDNSlNo, Item.EDNType, Item.EDCDesc, Item.EDCChecked, Item.Remarks)
            Next
        End Sub

    End Class

End Namespace
