Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' ER care desk data: patients, doctors and the nurses' ER assessments.
    ''' </summary>
    Public Class CareDeskBLL
        Private Const ErAssessment As String = "ERASSESSMENT"

        ''' <summary>The patient's row. The visit date is not needed to find it.</summary>
        Public Function GetPatientDetails(ptNo As String, visitDate As Date) As DataTable
            Return GetTable("SELECT * FROM PATIENT WHERE PTC_PTNO = @PtNo", "@PtNo", ptNo)
        End Function

        ''' <summary>The visit's assessments of that kind, newest first.</summary>
        Public Function GetNurseNotes(ptNo As String, visitNo As String, kind As String) As DataTable
            Return GetTable("SELECT NA_CODE, NA_SLNO, ENT_DATE, US_CODE FROM NURSE_ASSESSMENT WHERE PTC_PTNO = @PtNo AND VS_SLNO = @VisitNo AND NA_TYPE = @Kind ORDER BY ENT_DATE DESC, NA_SLNO DESC",
                            "@PtNo", ptNo, "@VisitNo", visitNo, "@Kind", kind)
        End Function

        ''' <summary>
        ''' Header of assessment naSlno, or with prevData "Previous" the patient's latest
        ''' assessment entered before entDate (any, when entDate is Date.MinValue).
        ''' </summary>
        Public Function LoadPrevNextAssessments(entDate As Date, naSlno As Integer, prevData As String, ptNo As String, doCode As String, kind As String) As DataTable
            Const columns As String = "SELECT NA_CODE, NA_SLNO, PAIN, PAIN_SCORE FROM NURSE_ASSESSMENT "
            If prevData = "Previous" Then
                Return GetTable(columns + "WHERE PTC_PTNO = @PtNo AND NA_TYPE = @Kind AND (@EntDate IS NULL OR ENT_DATE < @EntDate) ORDER BY ENT_DATE DESC, NA_SLNO DESC LIMIT 1",
                                "@PtNo", ptNo, "@Kind", kind, "@EntDate", If(entDate = Date.MinValue, Nothing, CObj(entDate)))
            End If
            Return GetTable(columns + "WHERE NA_SLNO = @NaSlno", "@NaSlno", naSlno)
        End Function

        ''' <summary>The assessment's pain sites in order, with the character's description.</summary>
        Public Function GetPainAssessments(naSlno As Integer) As DataTable
            Return GetTable("SELECT P.NP_SLNO AS slno, P.NP_LOCATION AS NP_location, P.NP_INTENSITY, P.NP_FREQ, P.NP_DURATION, P.NCH_CODE AS NP_CHAR, C.NCH_DESC AS NP_CHARDESC, P.NP_RADIATION, '' AS IPN_CNT " +
                            "FROM NURSE_PAIN P LEFT JOIN PAIN_CHARACTER C ON C.NCH_CODE = P.NCH_CODE WHERE P.NA_SLNO = @NaSlno ORDER BY P.NP_SLNO", "@NaSlno", naSlno)
        End Function

        ''' <summary>The user code that entered assessment naSlno, "" when there is none.</summary>
        Public Function GetNurseNotesOnDate(ptNo As String, visitNo As String, naSlno As Integer) As String
            Return Convert.ToString(GetValue("SELECT US_CODE FROM NURSE_ASSESSMENT WHERE NA_SLNO = @NaSlno", "@NaSlno", naSlno))
        End Function

        Public Function GetPainAssesscharacters() As DataTable
            Return GetTable("SELECT NCH_CODE, NCH_DESC FROM PAIN_CHARACTER ORDER BY NCH_CODE")
        End Function

        Public Function GetDoctorName(doCode As String) As DataTable
            Return GetTable("SELECT DOC_NAME, DT_CODE FROM DOCTOR WHERE DOC_CODE = @DoCode", "@DoCode", doCode)
        End Function

        ''' <summary>
        ''' Saves the pain section of an ER assessment. PageMode 0 adds one to the visit and
        ''' sets dto.NASlno and dto.NACode to its numbers; PageMode 1 updates assessment
        ''' dto.NASlno. Either way its sites are replaced by dto.lstNursePain. Other sections
        ''' (details, section) are not part of this page.
        ''' </summary>
        Public Function SaveERCareDeskNote(dto As CareDeskdto, details As Object, section As String) As Boolean
            Try
                Using con = Connect(), tran = con.BeginTransaction()
                    If dto.PageMode = 0 Then
                        Dim naCode As Integer = CInt(Execute(con, "SELECT IFNULL(MAX(NA_CODE), 0) + 1 FROM NURSE_ASSESSMENT WHERE PTC_PTNO = @PtNo AND VS_SLNO = @VisitNo", "@PtNo", dto.PatientNo, "@VisitNo", dto.VisitSlNo))
                        Execute(con, "INSERT INTO NURSE_ASSESSMENT (NA_CODE, NA_TYPE, PTC_PTNO, VS_SLNO, VISIT_DATE, VISIT_STATUS, HO_CODE, DOC_CODE, US_CODE, ENT_DATE, PAIN, PAIN_SCORE) " +
                                     "VALUES (@NaCode, @Kind, @PtNo, @VisitNo, @VisitDate, @VisitStatus, @HoCode, @DoCode, @UserCode, @EntDate, @Pain, @Score)",
                                "@NaCode", naCode, "@Kind", ErAssessment, "@PtNo", dto.PatientNo, "@VisitNo", dto.VisitSlNo, "@VisitDate", dto.VisitDate,
                                "@VisitStatus", dto.VisitStatus, "@HoCode", dto.MultiHospitalCode, "@DoCode", dto.DocCode, "@UserCode", dto.UserCode,
                                "@EntDate", dto.ENT_DATE, "@Pain", dto.Pain, "@Score", dto.PAIN_SCORE)
                        dto.NASlno = CInt(Execute(con, "SELECT last_insert_rowid()"))
                        dto.NACode = naCode
                    Else
                        Execute(con, "UPDATE NURSE_ASSESSMENT SET PAIN = @Pain, PAIN_SCORE = @Score, EDIT_DATE = @EditDate WHERE NA_SLNO = @NaSlno",
                                "@Pain", dto.Pain, "@Score", dto.PAIN_SCORE, "@EditDate", dto.EditDate, "@NaSlno", dto.NASlno)
                        Execute(con, "DELETE FROM NURSE_PAIN WHERE NA_SLNO = @NaSlno", "@NaSlno", dto.NASlno)
                    End If
                    For Each site In dto.lstNursePain
                        Execute(con, "INSERT INTO NURSE_PAIN (NA_SLNO, NP_SLNO, NP_LOCATION, NP_INTENSITY, NP_FREQ, NP_DURATION, NCH_CODE, NP_RADIATION) VALUES (@NaSlno, @Slno, @Location, @Intensity, @Freq, @Duration, @Char, @Radiation)",
                                "@NaSlno", dto.NASlno, "@Slno", site.NpSlno, "@Location", site.NpLocation, "@Intensity", site.NpIntensity, "@Freq", site.NpFrequency,
                                "@Duration", site.NpDuration, "@Char", site.NCHCode, "@Radiation", site.NPRadiation)
                    Next
                    tran.Commit()
                End Using
                Return True
            Catch ex As Exception
                Call New GenFunction().AddToLogFile("Method : SaveERCareDeskNote", ex, "", "")
                Return False
            End Try
        End Function
    End Class
End Namespace
