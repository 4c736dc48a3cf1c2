Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>A doctor's consultation of a visit; OpnKey is 0 where the visit has none.</summary>
    Public Class OpConsultDto
        Inherits DTO
        Public Property OpnKey As Integer
    End Class

End Namespace
