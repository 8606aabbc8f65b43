Namespace Cylaza.Sysatro.CAS.Domain
    Public Class CareDeskSettingsDto
        ''' <summary>"U" shows the scores 0-10, any other value the even scores.</summary>
        Public Property PAINSCALE As String
    End Class

    Public Class DoctorSettingsDto
        ''' <summary>"Y" copies the previous assessment's sites into a new one.</summary>
        Public Property LoadHistory As String
    End Class
End Namespace
