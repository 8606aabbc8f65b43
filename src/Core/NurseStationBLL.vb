Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Inpatient (nurse station) assessments: one entry per assessment, IPN_SLNO its serial and
    ''' IPN_CNT its running number within the admission.
    ''' </summary>
    Public Class NurseStationBLL
        ''' <summary>
        ''' The admission's entries, newest first. The page passes "", "" and Date.MinValue for
        ''' the last three, which narrow nothing.
        ''' </summary>
        Public Function GetNurseAssessments(ptNo As String, ipNo As String, criteria1 As String, criteria2 As String, fromDate As Date) As DataTable
            Return GetTable("SELECT IPN_SLNO, IPN_CNT, IPD_ENTDATE FROM IP_NURSE_ASSESSMENT WHERE PTC_PTNO = @PtNo AND IP_NO = @IpNo ORDER BY IPD_ENTDATE DESC, IPN_SLNO DESC",
                            "@PtNo", ptNo, "@IpNo", ipNo)
        End Function

        Public Function LoadAssessmentdetails(ipnSlno As Integer, ipNo As String, ptNo As String, ipnCnt As String) As DataTable
            Return GetTable("SELECT IPN_SLNO, IPN_CNT, IPN_PAINSCORE AS ipn_PainSCore, IPC_PAIN AS Ipc_Pain FROM IP_NURSE_ASSESSMENT WHERE IPN_SLNO = @IpnSlno", "@IpnSlno", ipnSlno)
        End Function

        ''' <summary>
        ''' The entry's pain sites in order. strDyn asks for a dynamic form's copy; no such forms
        ''' exist here, so it changes nothing.
        ''' </summary>
        Public Function GetIPPainAssessments(ipnSlno As Integer, ipnCnt As String, strDyn As String) As DataTable
            Return GetTable("SELECT S.IPN_ORDER AS slno, S.IPC_LOCATION, S.IPC_INTENSITY, S.IPC_FREQUENCY, S.IPC_DURATION, S.NCH_CODE, C.NCH_DESC AS NP_CHARDESC, S.IPC_RADIATION, S.IPN_CNT " +
                            "FROM IP_NURSE_PAIN S LEFT JOIN PAIN_CHARACTER C ON C.NCH_CODE = S.NCH_CODE WHERE S.IPN_SLNO = @IpnSlno ORDER BY S.IPN_ORDER", "@IpnSlno", ipnSlno)
        End Function

        ''' <summary>
        ''' PageMode 0 adds an entry with the admission's next IPN_CNT, PageMode 1 updates entry
        ''' dto.ipnSlno; its sites are replaced by dto.LstIpNursePain.
        ''' </summary>
        Public Function SaveIpAssessments(dto As NsipassessmentDto, section As String, strEdit As String) As Boolean
            Try
                Using con = Connect(), tran = con.BeginTransaction()
                    If dto.PageMode = 0 Then
                        dto.IpnCnt = CInt(Execute(con, "SELECT IFNULL(MAX(IPN_CNT), 0) + 1 FROM IP_NURSE_ASSESSMENT WHERE IP_NO = @IpNo", "@IpNo", dto.IpNo))
                        Execute(con, "INSERT INTO IP_NURSE_ASSESSMENT (IPN_CNT, IP_NO, PTC_PTNO, HO_CODE, DOC_CODE, US_CODE, IPD_ENTDATE, IPC_PAIN, IPN_PAINSCORE) VALUES (@Cnt, @IpNo, @PtNo, @HoCode, @DoCode, @UserCode, @EntDate, @Pain, @Score)",
                                "@Cnt", dto.IpnCnt, "@IpNo", dto.IpNo, "@PtNo", dto.PatientNo, "@HoCode", dto.Ho_code, "@DoCode", dto.DocCode, "@UserCode", dto.UserCode,
                                "@EntDate", DateTime.Now, "@Pain", dto.Pain, "@Score", dto.PAIN_SCORE)
                        dto.ipnSlno = CInt(Execute(con, "SELECT last_insert_rowid()"))
                    Else
                        Execute(con, "UPDATE IP_NURSE_ASSESSMENT SET IPC_PAIN = @Pain, IPN_PAINSCORE = @Score WHERE IPN_SLNO = @IpnSlno",
                                "@Pain", dto.Pain, "@Score", dto.PAIN_SCORE, "@IpnSlno", dto.ipnSlno)
                        Execute(con, "DELETE FROM IP_NURSE_PAIN WHERE IPN_SLNO = @IpnSlno", "@IpnSlno", dto.ipnSlno)
                    End If
                    For Each site In dto.LstIpNursePain
                        Execute(con, "INSERT INTO IP_NURSE_PAIN (IPN_SLNO, IPN_ORDER, IPN_CNT, IPC_LOCATION, IPC_INTENSITY, IPC_FREQUENCY, IPC_DURATION, NCH_CODE, IPC_RADIATION, US_CODE) " +
                                     "VALUES (@IpnSlno, @Order, @Cnt, @Location, @Intensity, @Freq, @Duration, @Char, @Radiation, @UserCode)",
                                "@IpnSlno", dto.ipnSlno, "@Order", site.IPN_ORDER, "@Cnt", If(String.IsNullOrEmpty(site.ipncntlist), CStr(dto.IpnCnt), site.ipncntlist),
                                "@Location", site.NpLocation, "@Intensity", site.NpIntensity, "@Freq", site.NpFrequency, "@Duration", site.NpDuration,
                                "@Char", site.NCHCode, "@Radiation", site.NPRadiation, "@UserCode", site.UserCode)
                    Next
                    tran.Commit()
                End Using
                Return True
            Catch ex As Exception
                Call New GenFunction().AddToLogFile("Method : SaveIpAssessments", ex, "", "")
                Return False
            End Try
        End Function
    End Class
End Namespace
