Namespace Cylaza.Sysatro.CAS.Core
    Public Class LabResultBLL
    End Class
End Namespace
