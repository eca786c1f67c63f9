Namespace Cylaza.Mediware.CAS.Domain
    ' The page only creates these; none of their members is called.
    Public Class IPProcRequestBLL
    End Class

    Public Class IpDiagnosisBLL
    End Class

    Public Class DiagnosisBLL
    End Class
End Namespace
