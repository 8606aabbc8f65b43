''' <summary>Opening the page: the sign-in gate and what an ER visit or an inpatient entry shows.</summary>
Public Class PageLoadTests
    <Fact>
    Public Sub SignInGateSendsToTheSignInPageAndBack()
        Dim nurse As New Browser
        nurse.Send(Browser.Root + Browser.Page + "?Pt_No=P1001&VisitNo=V1001&DoCode=D01", Nothing)
        Assert.Contains("/Login.aspx?ReturnUrl=", nurse.Url)
        Assert.DoesNotContain("rbtnlPresenceofPain", nurse.Html)

        ' An empty user code leaves the session unset, so SignIn writes its form again instead of
        ' redirecting.
        nurse.Send(nurse.Url, New Dictionary(Of String, String) From {{"UserCode", ""}, {"HoCode", "H1"}})
        Assert.Contains("name=""UserCode""", nurse.Html)

        ' With a code, SignIn redirects to ReturnUrl, and Send follows the 302 back to the page
        ' with its query intact.
        nurse.Send(nurse.Url, New Dictionary(Of String, String) From {{"UserCode", "N01"}, {"HoCode", "H1"}})
        Assert.EndsWith(Browser.Page + "?Pt_No=P1001&VisitNo=V1001&DoCode=D01", nurse.Url)
        Assert.Contains("rbtnlPresenceofPain", nurse.Html)
    End Sub

    <Fact>
    Public Sub ErVisitShowsItsSavedAssessment()
        Dim nurse = Browser.SignIn()
        ' The asserts fix what this visit must show: presence Yes, score box 6, two sites in
        ' stored order, and hdnPageMode 1 because an assessment was found.
        nurse.Open(Browser.Page + "?Pt_No=P1001&VisitNo=V1001&DoCode=D01&VisitDate=14/12/2026")
        Assert.True(nurse.IsChecked("rbtnlPresenceofPain_0"))
        Assert.True(nurse.IsChecked("chkpain6"))
        Assert.Equal({"Lower back", "Head"}, nurse.SiteLocations())
        Assert.Contains("6-Severe Pain", nurse.Html)
        Assert.Contains("Throbbing", nurse.Html)
        Assert.Equal("1", nurse.FieldValue("hdnPageMode"))
    End Sub

    <Fact>
    Public Sub PageScriptAndTheSitesJQueryAreServed()
        Dim nurse = Browser.SignIn()
        nurse.Open(Browser.Page + "?Pt_No=P1002&VisitNo=V1002&DoCode=D01")
        Assert.Contains("function CheckPainType()", nurse.Html)
        Assert.Contains("function ShowError(kind, text)", nurse.Html)
        ' The jQuery file name is taken from the page's relative ../Scripts link, so the test
        ' follows whichever file the page references.
        nurse.Open("/Scripts/" + Regex.Match(nurse.Html, "\.\./Scripts/(jquery[^""]*\.js)").Groups(1).Value)
        Assert.Equal(HttpStatusCode.OK, nurse.Status)
        Assert.Contains("jQuery", nurse.Html)
    End Sub

    <Fact>
    Public Sub ErVisitWithoutAssessmentStartsEmpty()
        Dim nurse = Browser.SignIn()
        nurse.Open(Browser.Page + "?Pt_No=P1002&VisitNo=V1002&DoCode=D01")
        ' With nothing saved, the third presence option is expected ticked, no score box may carry
        ' checked, and hdnPageMode stays 0.
        Assert.True(nurse.IsChecked("rbtnlPresenceofPain_2"))
        Assert.DoesNotMatch("class=""painscore""[^>]*checked", nurse.Html)
        Assert.Empty(nurse.SiteLocations())
        Assert.Equal("0", nurse.FieldValue("hdnPageMode"))
    End Sub

    <Fact>
    Public Sub PainScaleUShowsElevenScoresAndAnotherScaleTheEvenOnes()
        ' H1 and H2 differ only in hospital code, so the two halves compare their PAINSCALE
        ' settings: the U scale renders chkpain9, the other only even boxes such as chkpain10.
        Dim nurse = Browser.SignIn("H1")
        nurse.Open(Browser.Page + "?Pt_No=P1002&VisitNo=V1002&DoCode=D01")
        Assert.Contains("id=""chkpain9""", nurse.Html)
        Assert.Contains("UPainScore.jpg", nurse.Html)

        nurse = Browser.SignIn("H2")
        nurse.Open(Browser.Page + "?Pt_No=P1002&VisitNo=V1002&DoCode=D01")
        Assert.DoesNotContain("id=""chkpain1""", nurse.Html)
        Assert.DoesNotContain("id=""chkpain9""", nurse.Html)
        Assert.Contains("id=""chkpain10""", nurse.Html)
        Assert.Contains("/PainScore.jpg", nurse.Html)
    End Sub

    <Fact>
    Public Sub LoadHistoryCopiesThePreviousSitesIntoANewVisit()
        Dim nurse = Browser.SignIn()
        ' A fresh GUID visit number has no assessment of its own, so the site shown can only come
        ' from D02's LoadHistory copy, and the page still stays in add mode.
        nurse.Open(Browser.Page + "?Pt_No=P1003&VisitNo=" + Guid.NewGuid().ToString("N") + "&DoCode=D02")
        Assert.Equal({"Right knee"}, nurse.SiteLocations())
        Assert.True(nurse.IsChecked("rbtnlPresenceofPain_2"))
        Assert.Equal("0", nurse.FieldValue("hdnPageMode"))
    End Sub

    <Fact>
    Public Sub InpatientEntryLoadsWithNoAndNoneHidden()
        Dim nurse = Browser.SignIn()
        ' EntryFrom=NS with IpNo selects the inpatient path, where only the Yes option stays
        ' visible and the other two render inside hidden spans.
        nurse.Open(Browser.Page + "?EntryFrom=NS&IpNo=IP5001&Pt_No=P2001&DoCode=D03&AdmitDate=10/12/2026")
        Assert.True(nurse.IsChecked("rbtnlPresenceofPain_0"))
        Assert.True(nurse.IsChecked("chkpain8"))
        Assert.Equal({"Abdomen"}, nurse.SiteLocations())
        Assert.Contains("Cramping", nurse.Html)
        Assert.Matches("<span style=""display:none;""><input id=""rbtnlPresenceofPain_1""", nurse.Html)
        Assert.Matches("<span style=""display:none;""><input id=""rbtnlPresenceofPain_2""", nurse.Html)
    End Sub
End Class
