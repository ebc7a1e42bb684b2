Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core
    Public Class SettingsBLL

        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim settings As New HospitalSettingsDto
            ' Reads the first row returned. When the table has no row, the DTO keeps an empty
            ' prefix and zero digits, and PadLeft(0) leaves typed digits unchanged.
            Dim dt As DataTable = DbHelper.GetDataTable("select pt_prefix, pt_digits from hospital_settings limit 1")
            If dt.Rows.Count > 0 Then
                settings.PtPrefix = dt.Rows(0)("pt_prefix").ToString()
                settings.PtDigits = CInt(dt.Rows(0)("pt_digits"))
            End If
            Return settings
        End Function
    End Class
End Namespace
