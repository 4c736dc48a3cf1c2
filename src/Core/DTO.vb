Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>What every transfer object carries: the user who works on it.</summary>
    Public Class DTO
        Public Property UserCode As String
    End Class

End Namespace
