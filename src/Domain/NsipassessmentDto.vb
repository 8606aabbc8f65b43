Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>
    ''' An inpatient (nurse station) pain assessment entry as the page saves it.
    ''' </summary>
    Public Class NsipassessmentDto
        Public Property PatientNo As String
        Public Property Ho_code As String
        ''' <summary>0 adds a new entry, 1 updates entry ipnSlno.</summary>
        Public Property PageMode As Integer
        Public Property DocCode As String
        Public Property UserCode As String
        Public Property IpNo As String
        ''' <summary>
        ''' SaveIpAssessments sets this to the new row's id when PageMode is 0; otherwise it names
        ''' the entry to update and whose sites are deleted.
        ''' </summary>
        Public Property ipnSlno As Integer
        ''' <summary>
        ''' On an add, SaveIpAssessments overwrites this with the admission's highest IPN_CNT plus
        ''' one, e.g. 3 after entries 1 and 2.
        ''' </summary>
        Public Property IpnCnt As Integer
        Public Property Pain As String
        Public Property PAIN_SCORE As String
        Public Property LstIpNursePain As List(Of IpNurseAssesPain)
    End Class

    Public Class IpNurseAssesPain
        Public Property NpLocation As String
        Public Property NpIntensity As String
        Public Property NpFrequency As String
        Public Property NpDuration As String
        Public Property NCHCode As Integer
        Public Property NPRadiation As String
        ''' <summary>
        ''' Stored as IPN_ORDER, the column GetIPPainAssessments sorts the sites by.
        ''' </summary>
        Public Property IPN_ORDER As Integer
        Public Property UserCode As String
        ''' <summary>
        ''' When empty, the site is stored with the dto's IpnCnt instead.
        ''' </summary>
        Public Property ipncntlist As String
    End Class
End Namespace
