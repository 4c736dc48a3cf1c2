Namespace Cylaza.Mediware.CAS.Core

    Public Class VisitDto
    End Class

End Namespace
