Namespace Cylaza.Sysatro.CAS.Domain
    Public Class HospitalSettingsDto
        ''' <summary>
        ''' These defaults apply when hospital_settings has no row.
        ''' </summary>
        Public Property PtPrefix As String = ""
        Public Property PtDigits As Integer
    End Class
End Namespace
