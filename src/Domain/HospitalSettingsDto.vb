Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>
    ''' Declares no members, so it carries no data.
    ''' </summary>
    Public Class HospitalSettingsDto
    End Class
End Namespace
