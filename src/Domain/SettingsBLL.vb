Imports Cylaza.Sysatro.CAS.Core

Namespace Cylaza.Sysatro.CAS.Domain

    Public Class SettingsBLL

        ''' <summary>
        ''' Builds a fresh empty HospitalSettingsDto on every call without reading any database.
        ''' </summary>
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Return New HospitalSettingsDto
        End Function

    End Class

End Namespace
