Namespace Cylaza.Mediware.CAS.Core

    Public Class SettingsBLL

        Public Function GetHospitalSettings() As HospitalSettingsDto
            ' One row is read; an empty table makes Rows(0) throw, and a null hours value makes
            ' CInt throw.
            Dim dt As DataTable = GetDataTable("SELECT nursesbackdateeditinhours FROM hospital_settings LIMIT 1")
            Return New HospitalSettingsDto With {.NursesBackDateEditInHours = CInt(dt.Rows(0)("nursesbackdateeditinhours"))}
        End Function

    End Class

End Namespace
