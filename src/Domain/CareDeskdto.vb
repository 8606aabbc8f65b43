Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>
    ''' An ER pain assessment as the page saves it: the visit, the answer and the pain sites.
    ''' </summary>
    Public Class CareDeskdto
        Public Property PatientNo As String
        Public Property MultiHospitalCode As String
        Public Property VisitDate As Date
        Public Property DocCode As String
        Public Property UserCode As String
        ''' <summary>0 adds a new assessment, 1 updates assessment NASlno.</summary>
        Public Property PageMode As Integer
        Public Property VisitStatus As String
        Public Property VisitSlNo As String
        Public Property NACode As Integer
        Public Property NASlno As Integer
        Public Property ENT_DATE As Date
        Public Property EditDate As Date
        Public Property Pain As String
        Public Property PAIN_SCORE As String
        Public Property lstNursePain As List(Of NurseAssesPain)
    End Class

    Public Class NurseAssesPain
        Public Property NpLocation As String
        Public Property NpIntensity As String
        Public Property NpFrequency As String
        Public Property NpDuration As String
        Public Property NCHCode As Integer
        Public Property NPRadiation As String
        Public Property NpSlno As Integer
    End Class
End Namespace
