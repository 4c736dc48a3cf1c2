Namespace Cylaza.Mediware.CAS.Core

    Public Class DoctorDto
    End Class

End Namespace
