''' <summary>
''' A browser's session with the site: it keeps the cookies, and posts the page's form back with
''' every field as rendered, as a browser does for a full postback.
''' </summary>
Public Class Browser
    Public Shared ReadOnly Root As String = "http://127.0.0.1:" + If(Environment.GetEnvironmentVariable("PORT"), "8080")
    Public Const Page As String = "/CareDesk/PainAssessment.aspx"

    Private ReadOnly client As HttpClient
    Public Property Html As String
    Public Property Url As String
    Public Property Status As HttpStatusCode
    Public Property Location As String

    Public Sub New()
        client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = False})
    End Sub

    Public Shared Function SignIn(Optional hoCode As String = "H1") As Browser
        Dim nurse As New Browser
        nurse.Send(Root + "/Login.aspx", New Dictionary(Of String, String) From {{"UserCode", "N01"}, {"HoCode", hoCode}})
        Return nurse
    End Function

    ''' <summary>Opens a path of the site, following redirects as a browser does.</summary>
    Public Function Open(pathAndQuery As String) As String
        Return Send(Root + pathAndQuery, Nothing)
    End Function

    Public Function Send(target As String, form As Dictionary(Of String, String)) As String
        Dim response = If(form Is Nothing, client.GetAsync(target).Result, client.PostAsync(target, New FormUrlEncodedContent(form)).Result)
        Status = response.StatusCode
        Location = If(response.Headers.Location Is Nothing, Nothing, response.Headers.Location.OriginalString)
        If Status = HttpStatusCode.Found Then Return Send(New Uri(New Uri(target), Location).ToString(), Nothing)
        Url = target
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ''' <summary>
    ''' Posts the form back for eventTarget (a control posting through __doPostBack), or for the
    ''' image button whose name ends with clickImage. Changes name fields by their name or its
    ''' last part; Nothing leaves a box unticked.
    ''' </summary>
    Public Function PostBack(eventTarget As String, Optional changes As Dictionary(Of String, String) = Nothing, Optional clickImage As String = Nothing) As String
        Dim form = Fields()
        form("__EVENTTARGET") = eventTarget
        If clickImage IsNot Nothing Then
            form(FieldName(clickImage) + ".x") = "1"
            form(FieldName(clickImage) + ".y") = "1"
        End If
        If changes IsNot Nothing Then
            For Each change In changes
                form.Remove(FieldName(change.Key))
                If change.Value IsNot Nothing Then form(FieldName(change.Key)) = change.Value
            Next
        End If
        Return Send(Url, form)
    End Function

    ''' <summary>The names of the inputs whose names end with the given part, in page order.</summary>
    Public Function Names(lastPart As String) As List(Of String)
        Return Regex.Matches(Html, "name=""([^""]*)""").Cast(Of Match).Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).
            Where(Function(n) n = lastPart OrElse n.EndsWith("$" + lastPart)).ToList()
    End Function

    Private Function FieldName(nameOrLastPart As String) As String
        Return If(Names(nameOrLastPart).FirstOrDefault(), nameOrLastPart)
    End Function

    ''' <summary>What a browser would post: inputs, ticked boxes and chosen options.</summary>
    Private Function Fields() As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim name = Attribute(input.Value, "name"), type = Attribute(input.Value, "type")
            If name Is Nothing OrElse type = "image" OrElse type = "button" Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Not input.Value.Contains("checked") Then Continue For
            form(name) = If(Attribute(input.Value, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each list As Match In Regex.Matches(Html, "<select\b[^>]*>.*?</select>", RegexOptions.Singleline)
            Dim options = Regex.Matches(list.Value, "<option\b[^>]*>").Cast(Of Match).Select(Function(m) m.Value).ToList()
            Dim chosen = If(options.FirstOrDefault(Function(o) o.Contains("selected")), options.FirstOrDefault())
            If chosen IsNot Nothing Then form(Attribute(list.Value, "name")) = Attribute(chosen, "value")
        Next
        Return form
    End Function

    Private Shared Function Attribute(tag As String, name As String) As String
        Dim m = Regex.Match(tag, "\s" + name + "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    ''' <summary>True when the score box or radio button with this id is ticked.</summary>
    Public Function IsChecked(id As String) As Boolean
        Return Regex.IsMatch(Html, "<input\b[^>]*id=""" + id + """[^>]*checked")
    End Function

    ''' <summary>The visible pain sites' locations, in order.</summary>
    Public Function SiteLocations() As List(Of String)
        Return Regex.Matches(Html, "hdnPainLocation[^>]*value=""([^""]*)""").Cast(Of Match).Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToList()
    End Function

    Public Function FieldValue(nameOrLastPart As String) As String
        Dim input = Regex.Match(Html, "<input\b[^>]*name=""" + Regex.Escape(FieldName(nameOrLastPart)) + """[^>]*>")
        Return Attribute(input.Value, "value")
    End Function

    ''' <summary>Adds a pain site from the footer row, copying the text boxes into the hidden fields AddRow reads, as the page's script does.</summary>
    Public Function AddSite(location As String, intensity As String, frequency As String, character As String, duration As String, Optional radiation As String = "") As String
        Return PostBack("", New Dictionary(Of String, String) From {
            {"txt_Location", location}, {"hdnFooterLocation", location}, {"ddlIntensity", intensity},
            {"txt_Frequency", frequency}, {"hidFooterFrequency", frequency}, {"ddlCharacter", character},
            {"txt_Duration", duration}, {"hidFooterDuration", duration}, {"txt_Radiation", radiation}, {"hidFooterRadiation", radiation}},
            "DietListingImagebtnAdd")
    End Function
End Class
