Imports Cylaza.Sysatro.CAS.Core

' Stand-in for the hospital system's report viewer, which is not part of this project. For the
' query that the page's Preview writes (Pt_No, and VisitNo holding the IpNo), it shows the
' patient's latest saved pain assessment, read through the project's own BLLs: of the admission
' when VisitNo is given, else the patient's latest ER assessment.
Public Class ReportViewer
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim ptNo As String = context.Request("Pt_No")
        Dim ipNo As String = context.Request("VisitNo")
        Dim header As DataTable = Nothing
        Dim sites As DataTable = Nothing
        ' Column names of presence, score and the site columns, ER first, inpatient second.
        Dim names As String() = {"PAIN", "PAIN_SCORE", "NP_location", "NP_INTENSITY", "NP_FREQ", "NP_CHARDESC", "NP_DURATION", "NP_RADIATION"}
        If String.IsNullOrEmpty(ipNo) Then
            Dim careDesk As New CareDeskBLL
            header = careDesk.LoadPrevNextAssessments(Date.MinValue, 0, "Previous", ptNo, context.Request("DoCode"), "ERASSESSMENT")
            If header.Rows.Count > 0 Then sites = careDesk.GetPainAssessments(CInt(header.Rows(0)("NA_SLNO")))
        Else
            Dim nurseStation As New NurseStationBLL
            Dim entries As DataTable = nurseStation.GetNurseAssessments(ptNo, ipNo, "", "", Date.MinValue)
            If entries.Rows.Count > 0 Then
                Dim ipnSlno As Integer = CInt(entries.Rows(0)("IPN_SLNO"))
                Dim ipnCnt As String = CStr(entries.Rows(0)("IPN_CNT"))
                header = nurseStation.LoadAssessmentdetails(ipnSlno, ipNo, ptNo, ipnCnt)
                sites = nurseStation.GetIPPainAssessments(ipnSlno, ipnCnt, "")
                names = {"Ipc_Pain", "ipn_PainSCore", "IPC_LOCATION", "IPC_INTENSITY", "IPC_FREQUENCY", "NP_CHARDESC", "IPC_DURATION", "IPC_RADIATION"}
            End If
        End If

        Dim html As New Text.StringBuilder("<!DOCTYPE html><html><head><title>Pain Assessment</title></head><body><h1>Pain Assessment</h1>")
        html.Append("<p>Patient: " + HttpUtility.HtmlEncode(ptNo) + If(String.IsNullOrEmpty(ipNo), "", ", admission " + HttpUtility.HtmlEncode(ipNo)) + "</p>")
        If sites Is Nothing Then
            html.Append("<p>No pain assessment has been saved.</p>")
        Else
            Dim pain As String = Convert.ToString(header.Rows(0)(names(0)))
            html.Append("<p>Presence of pain: " + If(pain = "Y", "Yes", If(pain = "N", "No", "None")) + "</p>")
            html.Append("<p>Pain score: " + HttpUtility.HtmlEncode(Convert.ToString(header.Rows(0)(names(1)))) + "</p>")
            html.Append("<table border=""1""><tr><th>Location</th><th>Intensity</th><th>Frequency</th><th>Character</th><th>Duration</th><th>Radiation</th></tr>")
            For Each site As DataRow In sites.Rows
                html.Append("<tr>")
                For i As Integer = 2 To names.Length - 1
                    html.Append("<td>" + HttpUtility.HtmlEncode(Convert.ToString(site(names(i)))) + "</td>")
                Next
                html.Append("</tr>")
            Next
            html.Append("</table>")
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write(html.Append("</body></html>").ToString())
    End Sub
End Class
