Imports System.Collections.Generic

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>The ER assessment of a consultation, with its ticked items.</summary>
    Public Class PhysicianAssesmentDto
        Public Property OpnKey As Integer
        Public Property PatientNo As String
        Public Property DocCode As String
        Public Property OtherCADRisk As String
        ''' <summary>
        ''' MasterValues stores ECG as "Y" or "N". XRAY below is stored the same way.
        ''' </summary>
        Public Property ECG As Boolean
        Public Property ECGInterpret As String
        Public Property XRAY As Boolean
        Public Property XRayInterpret As String
        Public Property LabOther As String
        ''' <summary>
        ''' Stored as given. The page shows 10.3 as "10.30", and the stored column reads back as a
        ''' Decimal.
        ''' </summary>
        Public Property ExamTime As Double
        ''' <summary>
        ''' InsertDetails loops over this list, so it must be set before an insert or an update. An
        ''' empty list stores the master row alone.
        ''' </summary>
        Public Property PhysicianAssesmentList As List(Of PhysicianAssesmentDetlDto)
    End Class

    ''' <summary>One EMR item of the assessment (CAD risk, physical examination or lab).</summary>
    Public Class PhysicianAssesmentDetlDto
        Public Property OpnKey As Integer
        Public Property PatientNo As String
        Public Property DocCode As String
        ''' <summary>
        ''' 80, 81 or 82, as loaded by EMRItemBLL.GetEmrItems.
        ''' </summary>
        Public Property EDNType As Integer
        Public Property EDNSlNo As Integer
        Public Property EDCDesc As String
        ''' <summary>
        ''' Written to ERC_NORMAL, which GetPhysicianAssessment reads back as NORMAL.
        ''' </summary>
        Public Property EDCChecked As Boolean
        Public Property Remarks As String
    End Class

End Namespace
