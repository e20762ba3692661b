Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Declares no members, so an instance holds no settings or state.
    ''' </summary>
    Public Class AppSettings
    End Class

End Namespace
