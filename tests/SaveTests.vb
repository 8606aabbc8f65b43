''' <summary>Saving ER and inpatient assessments, and New.</summary>
Public Class SaveTests
    ''' <summary>
    ''' Value 0 is the Yes answer to presence of pain; the tests post it before adding sites and
    ''' check rbtnlPresenceofPain_0 after reopening.
    ''' </summary>
    Private Shared ReadOnly SaveYes As New Dictionary(Of String, String) From {{"rbtnlPresenceofPain", "0"}}

    ''' <summary>Follows the save's window.open to the page it reopens, as the browser does.</summary>
    Private Shared Function Reopened(nurse As Browser) As String
        ' The pattern only matches a same-window open, and the capture is empty when no such
        ' script was written, which fails the assertion that follows.
        Dim target = Regex.Match(nurse.Html, "window.open\('(PainAssessment\.aspx\?NASLNO=[^']*)','_self'\)").Groups(1).Value
        Assert.NotEmpty(target)
        ' A reload after it would keep the browser on the page it saved from.
        Assert.DoesNotContain("location.reload()", nurse.Html)
        ' The captured URL is relative, so it is resolved under /CareDesk/ before opening.
        nurse.Open("/CareDesk/" + target)
        ' hdnNaSlno on the reopened page is the saved assessment's key, which callers compare
        ' across saves.
        Return nurse.FieldValue("hdnNaSlno")
    End Function

    ''' <summary>Follows the inpatient save's load of the page's own URL, as the browser does.</summary>
    Private Shared Sub Reloaded(nurse As Browser)
        ' A reload would post the last form again, which after New is New's, and show it cleared.
        Assert.Contains("document.location.href = document.location.href;", nurse.Html)
        ' Sending the current URL without form data loads the page afresh, as the script's
        ' assignment to href does.
        nurse.Send(nurse.Url, Nothing)
    End Sub

    <Fact>
    Public Sub ErSaveStoresANewAssessmentAndSavingAgainUpdatesIt()
        Dim nurse = Browser.SignIn()
        nurse.Open(Browser.Page + "?Pt_No=P1002&VisitNo=" + Guid.NewGuid().ToString("N") + "&DoCode=D01&VisitDate=15/12/2026")
        nurse.PostBack("", SaveYes)
        nurse.AddSite("Neck", "5", "Hourly", "2", "3 days")
        ' Of several ticked boxes the lowest score is saved.
        nurse.PostBack("btnSave", New Dictionary(Of String, String) From {{"chkpain4", "on"}, {"chkpain8", "on"}})
        Dim naSlno = Reopened(nurse)
        ' The trailing ampersand makes this an exact match on the key, so a longer number that
        ' merely begins with it would not pass.
        Assert.Contains("NASLNO=" + naSlno + "&", nurse.Url)
        Assert.True(nurse.IsChecked("rbtnlPresenceofPain_0"))
        Assert.True(nurse.IsChecked("chkpain4"))
        ' Box 8 was ticked too but comes back unticked, so only the lower score, 4, was stored.
        Assert.False(nurse.IsChecked("chkpain8"))
        Assert.Equal({"Neck"}, nurse.SiteLocations())

        nurse.AddSite("Wrist", "2", "Daily", "4", "1 day")
        ' Passing Nothing for chkpain4 unticks the box loaded from the first save, which leaves 7
        ' as the only score posted.
        nurse.PostBack("btnSave", New Dictionary(Of String, String) From {{"chkpain4", Nothing}, {"chkpain7", "on"}})
        ' The same key after the second save shows that it updated the first assessment instead of
        ' adding another.
        Assert.Equal(naSlno, Reopened(nurse))
        Assert.True(nurse.IsChecked("chkpain7"))
        ' Neck came back from storage and Wrist was added on top, so both are saved under the one
        ' key.
        Assert.Equal({"Neck", "Wrist"}, nurse.SiteLocations())
    End Sub

    <Fact>
    Public Sub SaveRefusesNoOrNoneAndYesWithoutScore()
        Dim nurse = Browser.SignIn()
        nurse.Open(Browser.Page + "?Pt_No=P1002&VisitNo=" + Guid.NewGuid().ToString("N") + "&DoCode=D01")
        ' Value 1 is refused as no change, and Yes is refused while no pain score box is ticked.
        Assert.Contains("ShowError('Warning','No changes found')", nurse.PostBack("btnSave", New Dictionary(Of String, String) From {{"rbtnlPresenceofPain", "1"}}))
        Assert.Contains("ShowError('Warning','Please select pain score')", nurse.PostBack("btnSave", SaveYes))
        ' Neither refused save may write the script that reopens the page.
        Assert.DoesNotContain("window.open('PainAssessment.aspx?NASLNO=", nurse.Html)
    End Sub

    <Fact>
    Public Sub InpatientSaveAddsAnEntryAndThenUpdatesIt()
        Dim nurse = Browser.SignIn()
        Dim page = Browser.Page + "?EntryFrom=NS&IpNo=" + Guid.NewGuid().ToString("N") + "&Pt_No=P2002&DoCode=D03"
        nurse.Open(page)
        ' Page mode 0 before the first save and 1 after it shows that the inpatient page switches
        ' from adding an entry to updating it.
        Assert.Equal("0", nurse.FieldValue("hdnPageMode"))
        nurse.PostBack("", SaveYes)
        nurse.AddSite("Chest", "6", "Constant", "5", "2 days", "Arm")
        ' An inpatient save answers with a Data Saved message and a reload of its own URL, not the
        ' window.open that Reopened follows.
        Assert.Contains("ShowError('Info','Data Saved')", nurse.PostBack("btnSave", New Dictionary(Of String, String) From {{"chkpain6", "on"}}))

        Reloaded(nurse)
        Dim ipnSlno = nurse.FieldValue("hdnNaSlno")
        Assert.Equal("1", nurse.FieldValue("hdnPageMode"))
        ' One entry is counted for this fresh admission after the first save.
        Assert.Equal("1", nurse.FieldValue("hdnIpnCnt"))
        Assert.True(nurse.IsChecked("chkpain6"))
        Assert.Equal({"Chest"}, nurse.SiteLocations())

        nurse.PostBack("", clickImage:=nurse.Names("DietListingimgDelete")(0))
        nurse.AddSite("Back", "4", "Night", "4", "1 day")
        nurse.PostBack("btnSave", New Dictionary(Of String, String) From {{"chkpain6", Nothing}, {"chkpain2", "on"}})
        Reloaded(nurse)
        ' The entry keeps its key, so the second save updated the existing entry rather than
        ' adding another.
        Assert.Equal(ipnSlno, nurse.FieldValue("hdnNaSlno"))
        Assert.True(nurse.IsChecked("chkpain2"))
        ' Chest is missing after the reload, so deleting a stored row and saving removed it from
        ' the stored entry.
        Assert.Equal({"Back"}, nurse.SiteLocations())
    End Sub

    <Fact>
    Public Sub InpatientSaveWithoutEntryFromStoresTheEntryItLoaded()
        ' The page loads an admission by IpNo alone, so Save must store the entry there too.
        Dim nurse = Browser.SignIn()
        nurse.Open(Browser.Page + "?IpNo=" + Guid.NewGuid().ToString("N") + "&Pt_No=P2002&DoCode=D03")
        nurse.PostBack("", SaveYes)
        nurse.AddSite("Hip", "3", "Daily", "4", "1 week")
        Assert.Contains("ShowError('Info','Data Saved')", nurse.PostBack("btnSave", New Dictionary(Of String, String) From {{"chkpain3", "on"}}))
        Reloaded(nurse)
        ' Page mode 1 shows the saved entry was found again by IpNo, although EntryFrom is absent
        ' from the URL.
        Assert.Equal("1", nurse.FieldValue("hdnPageMode"))
        Assert.True(nurse.IsChecked("chkpain3"))
        Assert.Equal({"Hip"}, nurse.SiteLocations())
    End Sub

    <Fact>
    Public Sub NewClearsTheFormAndTheNextSaveAddsASecondAssessment()
        Dim nurse = Browser.SignIn()
        ' The visit number is kept so the URL after the second save can be checked against it.
        Dim visit = Guid.NewGuid().ToString("N")
        nurse.Open(Browser.Page + "?Pt_No=P1002&VisitNo=" + visit + "&DoCode=D01&VisitDate=15/12/2026")
        nurse.PostBack("", SaveYes)
        nurse.AddSite("Neck", "5", "Hourly", "2", "3 days")
        nurse.PostBack("btnSave", New Dictionary(Of String, String) From {{"chkpain4", "on"}})
        Dim first = Reopened(nurse)

        nurse.PostBack("btnNew")
        ' After New the third presence option is selected, the score box is cleared and no sites
        ' are left.
        Assert.True(nurse.IsChecked("rbtnlPresenceofPain_2"))
        Assert.False(nurse.IsChecked("chkpain4"))
        Assert.Empty(nurse.SiteLocations())
        ' Page mode 0 again means the next save adds an assessment instead of updating the first.
        Assert.Equal("0", nurse.FieldValue("hdnPageMode"))

        ' Yes is posted again because New reset the presence answer.
        nurse.PostBack("", SaveYes)
        nurse.AddSite("Ankle", "1", "Walking", "1", "1 hour")
        nurse.PostBack("btnSave", New Dictionary(Of String, String) From {{"chkpain1", "on"}})
        Assert.NotEqual(first, Reopened(nurse))
        Assert.Contains("&VisitNo=" + visit + "&", nurse.Url)
        ' A code of 2 marks this as the second assessment stored for the same visit.
        Assert.Equal("2", nurse.FieldValue("hdnNaCode"))
        Assert.Equal({"Ankle"}, nurse.SiteLocations())
    End Sub
End Class
