Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core
    Public Class CareDeskSettingsBLL
        ''' <summary>The hospital's care desk settings; an unknown hospital gets empty ones.</summary>
        Public Function GetCareDeskSettings(hoCode As String) As CareDeskSettingsDto
            Return New CareDeskSettingsDto With {
                .PAINSCALE = Convert.ToString(GetValue("SELECT PAINSCALE FROM CAREDESK_SETTINGS WHERE HO_CODE = @HoCode", "@HoCode", hoCode))}
        End Function
    End Class

    Public Class SettingsBLL
        ''' <summary>The doctor's settings; an unknown doctor gets empty ones.</summary>
        Public Function GetDoctorSettings(doCode As String) As DoctorSettingsDto
            Return New DoctorSettingsDto With {
                .LoadHistory = Convert.ToString(GetValue("SELECT LOAD_HISTORY FROM DOCTOR WHERE DOC_CODE = @DoCode", "@DoCode", doCode))}
        End Function
    End Class
End Namespace
