''' <summary>Preview: the page's script opens the report viewer with the query the page writes.</summary>
Public Class PreviewTests
    <Fact>
    Public Sub PreviewShowsTheLatestSavedAssessmentOrSaysThereIsNone()
        Dim nurse = Browser.SignIn()
        nurse.Open(Browser.Page + "?EntryFrom=NS&IpNo=IP5001&Pt_No=P2001&DoCode=D03&AdmitDate=10/12/2026&CModule=NS")
        ' The inpatient IpNo is passed to the report viewer as VisitNo, next to the patient
        ' number.
        Assert.Contains("window.open('../Report/ReportViewer.aspx?EntryFrom=NS' + '&Pt_No=' + 'P2001' + '&VisitNo=' + 'IP5001'", nurse.Html)

        nurse.Open("/Report/ReportViewer.aspx?EntryFrom=NS&Pt_No=P2001&VisitNo=IP5001&DoCode=D03")
        ' Patient P2001's stored assessment must already show presence Yes, a score of 8 and an
        ' Abdomen site.
        Assert.Contains("Presence of pain: Yes", nurse.Html)
        Assert.Contains("Pain score: 8", nurse.Html)
        Assert.Contains("<td>Abdomen</td>", nurse.Html)

        ' With EntryFrom and VisitNo empty, the viewer still finds P1001's assessment from the
        ' patient number and doctor code.
        nurse.Open("/Report/ReportViewer.aspx?EntryFrom=&Pt_No=P1001&VisitNo=&DoCode=D01")
        Assert.Contains("Pain score: 6", nurse.Html)
        Assert.Contains("<td>Lower back</td>", nurse.Html)

        ' A fresh visit number has nothing saved, so the viewer shows its empty message instead of
        ' a report.
        nurse.Open("/Report/ReportViewer.aspx?EntryFrom=&Pt_No=P1002&VisitNo=" + Guid.NewGuid().ToString("N"))
        Assert.Contains("No pain assessment has been saved.", nurse.Html)
    End Sub
End Class
