Imports System.Data

Namespace Cylaza.Mediware.CAS.Domain

    Public Class EMRItemBLL

        ''' <summary>The EMR items of a type (80 CAD risk factors, 81 physical examination, 82 lab), in their order.</summary>
        Public Function GetEmrItems(ByVal EDNType As String, ByVal EDNSlNo As String, ByVal EDCDesc As String, ByVal Status As String) As DataTable
            Return GetDataTable("SELECT EDN_SLNO, EDC_DESC FROM EMR_ITEM WHERE EDN_TYPE = @p0 ORDER BY EDN_SLNO", CInt(EDNType))
        End Function

    End Class

End Namespace
