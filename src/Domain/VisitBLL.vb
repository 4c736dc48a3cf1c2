Namespace Cylaza.Mediware.CAS.Domain

    Public Class VisitBLL
    End Class

End Namespace
