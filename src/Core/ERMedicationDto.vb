Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>One row of the ER medication grid.</summary>
    Public Class ERMedicationDto
        Public Property OpnKey As Integer
        Public Property PatientNo As String
        Public Property VisitSlNo As String
        Public Property Docode As String
        Public Property SlNo As Integer
        ''' <summary>
        ''' Number of the row within the consultation's medication. SaveERMedication finds the
        ''' stored row for an update or delete by OpnKey together with this number.
        ''' </summary>
        Public Property ItemSlno As Integer
        Public Property GenericCode As String
        Public Property GenericName As String
        Public Property ItemCode As String
        Public Property MedicineName As String
        Public Property Dosage As Double
        Public Property RouteCode As String
        Public Property Route As String
        Public Property Remarks As String
        Public Property USCode As String
        Public Property OrderBy As String
        ''' <summary>
        ''' Saved marks a row that is already stored. If both Saved and Removed are set, the row is
        ''' deleted. Saved alone gives an update. If neither is set, the row is inserted. Removed
        ''' without Saved is skipped.
        ''' </summary>
        Public Property Saved As Boolean
        Public Property Removed As Boolean
    End Class

End Namespace
