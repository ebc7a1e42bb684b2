Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core
    Public Class PatientBLL

        ' What the user types, as the stored patient number: digits alone get the hospital's prefix and are zero-padded.
        Public Function PatientNumberConvert(ByVal ptNo As String) As String
            Dim typed As String = UCase(Trim(ptNo))
            If typed.Length = 0 OrElse Not typed.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then Return typed
            Dim settings As HospitalSettingsDto = New SettingsBLL().GetHospitalSettings()
            Return settings.PtPrefix & typed.PadLeft(settings.PtDigits, "0"c)
        End Function
    End Class
End Namespace
