Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain

    Public Class OpConsultBLL

        Private Const ConsultationOf As String = " FROM OP_CONSULT WHERE VISIT_NO = @p0 AND PT_NO = @p1 AND DO_CODE = @p2"

        ''' <summary>The doctor's consultation of the visit whose cancelled flag is as given; OpnKey 0 where there is none.</summary>
        Public Function GetOpConsultation(ByVal VisitNo As String, ByVal PatientNo As String, ByVal DocCode As String, ByVal Cancelled As String) As OpConsultDto
            Dim Consultation As New OpConsultDto
            Dim OpnKey = GetScalar("SELECT OPN_KEY" & ConsultationOf & " AND OPC_CANCELLED = @p3", VisitNo, PatientNo, DocCode, Cancelled)
            If OpnKey IsNot Nothing Then Consultation.OpnKey = OpnKey
            Return Consultation
        End Function

        ''' <summary>False once the consultation is closed.</summary>
        Public Function IsEditable(ByVal VisitNo As String, ByVal PatientNo As String, ByVal DocCode As String) As Boolean
            Return GetScalar("SELECT COUNT(*)" & ConsultationOf & " AND OPC_CLOSED = 'Y'", VisitNo, PatientNo, DocCode) = 0
        End Function

    End Class

End Namespace
