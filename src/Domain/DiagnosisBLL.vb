Namespace Cylaza.Mediware.CAS.Domain

    Public Class DiagnosisBLL
    End Class

End Namespace
