''' <summary>Adding, editing and deleting pain sites in the repeater.</summary>
Public Class PainSiteTests
    ''' <summary>
    ''' Appends a fresh 32-digit hex GUID as the visit number, so each test starts on a visit no
    ''' other test or run has used, and rows added here cannot mix with earlier ones.
    ''' </summary>
    Private Shared Function NewVisit() As Browser
        Dim nurse = Browser.SignIn()
        nurse.Open(Browser.Page + "?Pt_No=P1002&VisitNo=" + Guid.NewGuid().ToString("N") + "&DoCode=D01&VisitDate=15/12/2026")
        Return nurse
    End Function

    <Fact>
    Public Sub EachMissingFieldWarnsAndTheSameSiteTwiceIsRefused()
        Dim nurse = NewVisit()
        ' The character list has not been touched yet, so its hidden field is still empty.
        Assert.Contains("ShowError('Warning','Select character of pain ')", nurse.AddSite("Neck", "5", "Hourly", "0", "3 days"))
        ' From here the fourth argument is 2 rather than 0, so in each call exactly one of the
        ' other fields is blank and only that field's warning is expected.
        Assert.Contains("ShowError('Warning','Location not added')", nurse.AddSite("", "5", "Hourly", "2", "3 days"))
        Assert.Contains("ShowError('Warning','Intensity cannot be blank')", nurse.AddSite("Neck", "", "Hourly", "2", "3 days"))
        Assert.Contains("ShowError('Warning','Frequency cannot be blank ')", nurse.AddSite("Neck", "5", "", "2", "3 days"))
        Assert.Contains("ShowError('Warning','Duration cannot be blank ')", nurse.AddSite("Neck", "5", "Hourly", "2", ""))
        ' None of the five refused adds may leave a row behind in the repeater.
        Assert.Empty(nurse.SiteLocations())

        ' This is the first add with every field filled, so it is the only one that must go
        ' through.
        nurse.AddSite("Neck", "5", "Hourly", "2", "3 days", "Shoulder")
        Assert.Equal({"Neck"}, nurse.SiteLocations())
        Assert.Contains("Burning", nurse.Html)
        ' Only the fourth argument differs from the Neck row already added, yet the add is
        ' refused, so repeating a location is enough to count as the same site.
        Assert.Contains("ShowError('Warning','Pain details  already added')", nurse.AddSite("Neck", "5", "Hourly", "3", "3 days"))
        Assert.Equal({"Neck"}, nurse.SiteLocations())
    End Sub

    <Fact>
    Public Sub EditFillsTheFooterAndAddWritesTheRowBackInPlace()
        Dim nurse = NewVisit()
        nurse.AddSite("Neck", "5", "Hourly", "2", "3 days")
        nurse.AddSite("Wrist", "2", "Daily", "4", "1 day")
        ' The first edit image belongs to the first row, Neck, and clicking it posts back as an
        ' image click.
        nurse.PostBack("", clickImage:=nurse.Names("DietListingimgEdit")(0))
        Assert.Equal("Neck", nurse.FieldValue("txt_Location"))
        ' A footer serial of 1 marks the footer as editing row 1, so the following add writes over
        ' Neck instead of appending a third row.
        Assert.Equal("1", nurse.FieldValue("hidFootItemSlno"))

        ' Only intensity and frequency are posted; the frequency goes into both its text box and
        ' its hidden field.
        nurse.PostBack("", New Dictionary(Of String, String) From {{"ddlIntensity", "8"}, {"txt_Frequency", "Always"}, {"hidFooterFrequency", "Always"}}, "DietListingImagebtnAdd")
        Assert.Equal({"Neck", "Wrist"}, nurse.SiteLocations())
        Assert.Contains("8-Very Severe Pain", nurse.Html)
        Assert.Contains("Always", nurse.Html)
        ' Hourly was only on the Neck row, so its absence shows the old frequency was replaced
        ' rather than kept beside the new one.
        Assert.DoesNotContain("Hourly", nurse.Html)
    End Sub

    <Fact>
    Public Sub DeletedSiteIsHiddenAndLeftOutOfTheSaveWhichRenumbersTheRest()
        Dim nurse = NewVisit()
        nurse.AddSite("Neck", "5", "Hourly", "2", "3 days")
        nurse.AddSite("Wrist", "2", "Daily", "4", "1 day")
        nurse.AddSite("Hip", "7", "Night", "7", "2 weeks")
        ' The first delete image removes Neck, the first of the three rows.
        nurse.PostBack("", clickImage:=nurse.Names("DietListingimgDelete")(0))
        Assert.Equal({"Wrist", "Hip"}, nurse.SiteLocations())

        nurse.PostBack("btnSave", New Dictionary(Of String, String) From {{"rbtnlPresenceofPain", "0"}, {"chkpain4", "on"}})
        ' The save's response opens the saved assessment by its NASLNO; loading that URL under
        ' /CareDesk/ shows what was stored, not what is left in the form.
        nurse.Open("/CareDesk/" + Regex.Match(nurse.Html, "window.open\('(PainAssessment\.aspx\?NASLNO=[^']*)'").Groups(1).Value)
        Assert.Equal({"Wrist", "Hip"}, nurse.SiteLocations())
        ' Wrist and Hip were added second and third, so serials 1 and 2 show that the save
        ' renumbered them after leaving Neck out.
        Assert.Equal({"1", "2"}, nurse.Names("hdnPainSlno").Select(Function(n) nurse.FieldValue(n)))
    End Sub
End Class
