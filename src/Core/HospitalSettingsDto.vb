Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Has no members, so GetHospitalSettings hands back an object carrying no data.
    ''' </summary>
    Public Class HospitalSettingsDto
    End Class

End Namespace
