Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' The page is built in code rather than from parsed markup. FrameworkInitialize calls
    ''' __BuildControlTree, which calls one builder per control. Each builder creates its control,
    ''' stores it in the matching field, sets its attributes and returns it for the caller to add.
    ''' Fields such as rbtnlPresenceofPain, btnSave and RptrPainAssess are assigned here but not
    ''' declared here, so they belong to the base class, whose code can then read and change these
    ''' controls. IRequiresSessionState gives each request read and write access to session state.
    ''' </summary>
    Public Class caredesk_painassessment_aspx
        Inherits Global.CareDesk_PainAssessment
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Set to True only after both cached values below have been filled, so any later
        ''' constructor that finds it True can use them directly.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the object returned by ReadStringResource. FrameworkInitialize hands it to
        ''' SetStringResourcePointer on every request, and every resource offset in this class
        ''' indexes into its text.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Holds the wrapped dependency list built once in the constructor. FrameworkInitialize
        ''' attaches it to every request through AddWrappedFileDependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' ASP.NET creates a new page instance for each request, so this constructor runs every
        ''' time. Only the first run does the shared setup; later runs only set the virtual path.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The virtual path names this page's own markup file, the same path that appears as
            ' the first dependency entry below.
            Me.AppRelativeVirtualPath = "~/CareDesk/PainAssessment.aspx"
            ' The resource and the dependency list are Shared, so only the first instance in the
            ' application domain loads them; later instances reuse them.
            If Not __initialized Then
                ' The resource is read once and then shared. The offsets passed to
                ' WriteUTF8ResourceString and CreateResourceBasedLiteralControl all point into
                ' this text, so this value is the source of every large static block the page
                ' renders.
                __stringResource = Me.ReadStringResource()
                ' An upper bound of 1 gives a two-element array, one slot for each file listed
                ' below.
                Dim dependencies As String() = New String(1) {}
                ' The first entry is the page markup and the second is its code file. These are
                ' the two files the cached dependency list covers.
                dependencies(0) = "~/CareDesk/PainAssessment.aspx"
                dependencies(1) = "~/CareDesk/PainAssessment.aspx.vb"
                ' Wraps the paths into the form AddWrappedFileDependencies takes, so
                ' FrameworkInitialize can attach them on each request without building the array
                ' again.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                ' Assigned last, after both cached values exist, so the flag never reports setup
                ' as done while either value is still Nothing.
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False stops handlers from being attached by method name alone. Every handler
        ''' here has to be attached with AddHandler or Handles, as the button and list builders do.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the title element. Its text is fixed here and differs from the body heading built
        ''' in __BuildControlTree, which reads Pain Assessments with a final s.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            ' Passing the literal to AddParsedSubObject through IParserAccessor makes it the
            ' title's only child, so the title renders exactly this text.
            parser.AddParsedSubObject(New LiteralControl("Pain Assessment"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            ' These paths are relative to ~/CareDesk, one level below the application root. Moving
            ' the page to a different folder depth breaks them, and the image paths too.
            ctrl.Href = "../css/EMRPatientRecord.css"
            ' rel and type are passed through IAttributeAccessor, so they render as plain
            ' attributes on the link tag. The four link builders after this one repeat the same
            ' three steps and differ only in Href.
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As New HtmlLink()
            ' This stylesheet is the fourth link, after the three site stylesheets. Where rules
            ' tie on specificity, the later sheet wins, so its rules override theirs in those
            ' cases.
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As New HtmlLink()
            ' This is the fifth link, and __Render__control2 renders it after the first resource
            ' slice. Its rules therefore come later than all four earlier links and win ties
            ' against them.
            ctrl.Href = "../CSS/jquery.datetimepicker.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            ' The constructor argument is the tag name the head element renders with.
            Dim ctrl As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim link1, link2, link3, link4, link5 As HtmlLink
            Dim parser As IParserAccessor = ctrl
            ' The title is added first, which makes it Controls(0) for __Render__control2. The
            ' five links then become Controls(1) to Controls(5) in the order of the calls below.
            parser.AddParsedSubObject(title)
            link1 = __BuildControl__control4()
            parser.AddParsedSubObject(link1)
            link2 = __BuildControl__control5()
            parser.AddParsedSubObject(link2)
            link3 = __BuildControl__control6()
            parser.AddParsedSubObject(link3)
            link4 = __BuildControl__control7()
            parser.AddParsedSubObject(link4)
            link5 = __BuildControl__control8()
            ' None of the five links is given an ID. __Render__control2 finds each one only by its
            ' position in the Controls collection, so the order of these calls is the only thing
            ' tying each index to a stylesheet.
            parser.AddParsedSubObject(link5)
            ' The render delegate replaces the default child rendering. It renders only children 0
            ' to 5, so a head child added above this line stays invisible unless
            ' __Render__control2 also renders it.
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
            Return ctrl
        End Function

        ''' <summary>
        ''' Renders the head as a fixed mix of children and resource text. Controls(0) is the title
        ''' and Controls(1) to Controls(5) are the five stylesheet links, in the order
        ''' __BuildControl__control2 adds them, so reordering those calls changes what each index
        ''' renders.
        ''' </summary>
        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' Renders the title and the first four stylesheet links before any resource text is
            ' written.
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            ' The resource slices are contiguous: 0+457=457, 457+640=1097, 1097+4808=5905 and
            ' 5905+4472=10377. Later calls continue the chain at 10377, 10688, 12451, 12712 and
            ' 13228, so any change in length to the resource text shifts every later offset, and
            ' all these pairs must move together.
            Me.WriteUTF8ResourceString(__w, 0, 457, True)
            ' The fifth link is rendered only after the first resource slice, so that slice's
            ' markup lands between the fourth and fifth stylesheets. Moving this call moves the
            ' link within the head.
            parameterContainer.Controls(5).RenderControl(__w)
            ' This slice ends where the presence list's client ID has to appear in the script. The
            ' next slice, starting at 1097, resumes right after that ID.
            Me.WriteUTF8ResourceString(__w, 457, 640, True)
            ' The list's ClientID is written into the script, so the script follows whatever
            ' client ID ASP.NET assigns instead of a fixed string.
            __w.Write(rbtnlPresenceofPain.ClientID)
            ' This slice has to end inside an open single-quoted script string. The write after
            ' the EntryFrom value begins with a quote that closes the string, so any edit to this
            ' resource text must leave a quote open at its end.
            Me.WriteUTF8ResourceString(__w, 1097, 4808, True)
            ' JavaScriptStringEncode escapes quotes and backslashes, so each request value stays
            ' inside the single-quoted script string opened by the text before it. It adds no
            ' quotes itself, so every surrounding write has to keep closing and reopening them.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("EntryFrom")))
            ' Each fixed string closes the current quoted value, appends a quoted parameter name
            ' and opens a new quote for the next value. For EntryFrom IP and pt_no 123, the script
            ' text reads 'IP' + '&Pt_No=' + '123', which the browser joins into IP&Pt_No=123.
            ' Request(...) searches the query string, form, cookies and server variables in turn.
            ' A name found nowhere gives Nothing, which JavaScriptStringEncode turns into an empty
            ' string, so the quotes stay balanced.
            __w.Write("' + '&Pt_No=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("pt_no")))
            __w.Write("' + '&VisitNo=' + '")
            ' The incoming ipNo value is passed on under the name VisitNo, and pt_no goes out as
            ' Pt_No. The names the receiving page sees are not the names this page reads.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("ipNo")))
            ' Mhcode is read from #hdnMhCode in the browser when the script runs; the other values
            ' in this string are fixed when the page renders.
            __w.Write("' + '&Mhcode=' + $(""#hdnMhCode"").val() + '&DoCode=' + '")
            ' DoCode is sent under both DoCode and AssDoCode, and AdmitDate under both VisitDate
            ' and Fdate, so the receiving page gets one value under each pair of names.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            __w.Write("' + '&AssDoCode=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            __w.Write("' + '&VisitDate=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("AdmitDate")))
            __w.Write("' + '&Fdate=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("AdmitDate")))
            __w.Write("' + '&CModule=' + '")
            ' CModule is the last request value appended. Its opening quote is left open for the
            ' next slice to close.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CModule")))
            ' This final head slice starts right after the open CModule value. Its text therefore
            ' has to begin by closing that quote, just as the earlier slice had to end by opening
            ' one.
            Me.WriteUTF8ResourceString(__w, 5905, 4472, True)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlEntryDate() As HtmlGenericControl
            ' HtmlGenericControl renders the tag name passed to it, so this becomes a span element
            ' with the ID EntryDate.
            Dim ctrl As New HtmlGenericControl("span")
            ' Assigning the field lets page code set the span's content; otherwise it renders
            ' empty.
            EntryDate = ctrl
            ctrl.ID = "EntryDate"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            ' Stored in ScriptManager1 so that page code can reach this manager instance.
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ListItem
            Dim item As New ListItem()
            ' This item pairs the value "0" with the text Yes. It is the first of the three items
            ' added to the presence list.
            item.Value = "0"
            item.Text = "Yes"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim item As New ListItem()
            item.Value = "1"
            item.Text = "No"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ListItem
            Dim item As New ListItem()
            item.Value = "2"
            ' None is the initial choice until a posted or stored value replaces it.
            item.Selected = True
            item.Text = "None"
            Return item
        End Function

        ''' <summary>
        ''' The values do not follow display order: "0" is Yes, "1" is No and "2" is None. Code
        ''' reading SelectedValue has to use these values.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As ListItemCollection)
            Dim itemYes As ListItem = __BuildControl__control11()
            ' Adding Yes, No and None in this order puts them at indexes 0, 1 and 2. Those indexes
            ' match the values "0", "1" and "2", so SelectedIndex 1 and SelectedValue "1" both
            ' mean No.
            __ctrl.Add(itemYes)
            Dim itemNo As ListItem = __BuildControl__control12()
            __ctrl.Add(itemNo)
            Dim itemNone As ListItem = __BuildControl__control13()
            __ctrl.Add(itemNone)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrbtnlPresenceofPain() As RadioButtonList
            Dim ctrl As New RadioButtonList()
            ' The field is set here, during FrameworkInitialize, and that matters beyond page
            ' code. __Render__control2 reads rbtnlPresenceofPain.ClientID while rendering the
            ' head, which comes before this list in the page. The field is already set by then
            ' because the whole tree is built before any rendering starts.
            rbtnlPresenceofPain = ctrl
            ctrl.TemplateControl = Me
            ' Applies the matching skin from the page's stylesheet theme, if one is set; with no
            ' theme it changes nothing. It runs before the properties below, so their values take
            ' precedence over the skin.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rbtnlPresenceofPain"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "float: right;")
            ctrl.RepeatDirection = RepeatDirection.Horizontal
            ' Items are added as Yes, No, None, and with RepeatDirection.Horizontal that is their
            ' left-to-right order within the list.
            __BuildControl__control10(ctrl.Items)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidPainType() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ' No Value is set, so hidPainType posts an empty string until page code or client
            ' script writes to it.
            hidPainType = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPainType"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlimgpainlevels() As HtmlImage
            Dim ctrl As New HtmlImage()
            imgpainlevels = ctrl
            ctrl.ID = "imgpainlevels"
            ctrl.Src = "../img/PainScore.jpg"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkpain0() As HtmlInputCheckBox
            ' Each of the eleven checkbox builders, chkpain0 to chkpain10, makes the same four
            ' assignments and differs only in its ID and field. None of them sets Checked, so
            ' every box starts unchecked.
            Dim ctrl As New HtmlInputCheckBox()
            chkpain0 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkpain0"
            ' The shared painscore class is the only thing grouping the boxes. Nothing in this
            ' class limits how many can be checked at once.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "painscore")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkpain1() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            chkpain1 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkpain1"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "painscore")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkpain2() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            chkpain2 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkpain2"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "painscore")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkpain3() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            chkpain3 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkpain3"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "painscore")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkpain4() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            chkpain4 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkpain4"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "painscore")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkpain5() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            chkpain5 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkpain5"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "painscore")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkpain6() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            chkpain6 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkpain6"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "painscore")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkpain7() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            chkpain7 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkpain7"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "painscore")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkpain8() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            chkpain8 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkpain8"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "painscore")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkpain9() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            chkpain9 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkpain9"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "painscore")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlchkpain10() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            chkpain10 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkpain10"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "painscore")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlimg1() As HtmlImage
            Dim ctrl As New HtmlImage()
            img1 = ctrl
            ctrl.ID = "img1"
            ctrl.Src = "../img/FLACC.jpg"
            ' The inline width and height fix the FLACC image at 375 by 235 pixels, whatever the
            ' size of the image file.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 375px; height: 235px;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldiv_painscore() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ' div_painscore is the single container for the pain-levels image, the eleven
            ' checkboxes and the FLACC image. Showing or hiding it acts on all of them together.
            div_painscore = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "div_painscore"
            ' Starts visible; hiding it means changing this inline display style.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block;")
            Dim painLevels As HtmlImage
            Dim pain8, pain9, pain10 As HtmlInputCheckBox
            Dim flaccImage As HtmlImage
            Dim pain0, pain1, pain2, pain3, pain4, pain5, pain6, pain7 As HtmlInputCheckBox
            Dim parser As IParserAccessor = ctrl
            ' Opens a table 65 percent wide floating left. Its first row has one cell spanning 12
            ' columns, which holds the pain-levels image.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <table width=""65%"" style=""float: left"">" & vbCrLf & "                                <tr>" & vbCrLf & "                                    " & vbCrLf & "                                    <td colspan=""12"">" & vbCrLf & "                                        "))
            painLevels = __BuildControlimgpainlevels()
            parser.AddParsedSubObject(painLevels)
            ' Closes the image row and opens a second row whose single cell spans 11 columns,
            ' matching the eleven checkboxes that follow.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                <tr>" & vbCrLf & "                                    <td colspan=""11"">" & vbCrLf & "                                        "))
            ' The eleven checkboxes chkpain0 to chkpain10 share the class painscore and are added
            ' in ascending order, so a script selecting .painscore gets them in index order 0
            ' through 10.
            pain0 = __BuildControlchkpain0()
            parser.AddParsedSubObject(pain0)
            ' Only whitespace separates consecutive checkboxes, so they render inline, side by
            ' side in the same cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            pain1 = __BuildControlchkpain1()
            parser.AddParsedSubObject(pain1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            pain2 = __BuildControlchkpain2()
            parser.AddParsedSubObject(pain2)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            pain3 = __BuildControlchkpain3()
            parser.AddParsedSubObject(pain3)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            pain4 = __BuildControlchkpain4()
            parser.AddParsedSubObject(pain4)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            pain5 = __BuildControlchkpain5()
            parser.AddParsedSubObject(pain5)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            pain6 = __BuildControlchkpain6()
            parser.AddParsedSubObject(pain6)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            pain7 = __BuildControlchkpain7()
            parser.AddParsedSubObject(pain7)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            pain8 = __BuildControlchkpain8()
            parser.AddParsedSubObject(pain8)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            pain9 = __BuildControlchkpain9()
            parser.AddParsedSubObject(pain9)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            pain10 = __BuildControlchkpain10()
            ' chkpain10 is followed directly by a resource slice rather than a whitespace literal,
            ' so the slice's markup comes right after the last box.
            parser.AddParsedSubObject(pain10)
            ' Resource slice 10377 for 311 characters ends at 10688, where the header template's
            ' slice begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10377, 311, True))
            ' The FLACC image comes after the resource slice, so whatever markup that slice holds
            ' renders between chkpain10 and the image.
            flaccImage = __BuildControlimg1()
            parser.AddParsedSubObject(flaccImage)
            ' Closes the checkbox cell, its row and the table opened at the start of this div.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The header template is only resource text, 10688 for 1763 characters, ending at
            ' 12451 where the footer's closing slice begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10688, 1763, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlInputHidden
            ' The ten hidden-field builders from here to __BuildControl__control26, plus
            ' __BuildControl__control28, share one pattern. Each sets the owning template, the
            ' type and the ID, then attaches a DataBinding handler that copies one column of the
            ' current row into Value.
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPainSlno"
            ' The handler has to be attached explicitly because SupportAutoEvents is False. It
            ' fires while the repeater binds the item that holds this field.
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control17
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs only when the repeater is data-bound. In a header or footer item DataItem is
        ''' Nothing and the column lookup fails, so this field belongs in the item template. On
        ''' postbacks that rebuild rows without binding, the value comes from the posted field
        ''' instead.
        ''' </summary>
        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
            ' sender is always this hidden field, since the handler is attached only to it. A
            ' DBNull column value converts to an empty string, so a null column renders as an
            ' empty hidden value rather than failing.
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' CType throws InvalidCastException whenever BindingContainer is not a RepeaterItem.
            ' The field therefore has to stay inside a repeater template, with no other naming
            ' container between it and the item.
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' DataItem is indexed late-bound by column name, so every bound row has to expose a
            ' slno column. Convert.ToString formats it with the request culture.
            target.Value = System.Convert.ToString(container.DataItem("slno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPainLocation"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control18
            Return ctrl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
            ' NP_location is read here for the hidden field and again by __DataBind__control29 for
            ' the visible cell. Renaming the column means changing it in both handlers, and most
            ' columns below follow the same double reading.
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Same binding rule as the slno field, reading the NP_location column.
            target.Value = System.Convert.ToString(container.DataItem("NP_location"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPainIntensity"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control19
            Return ctrl
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' hdnPainIntensity keeps the NP_INTENSITY value, while the visible cell shows
            ' NP_INTENSITYDESC. Each row therefore carries both the stored value and the text
            ' shown for it.
            target.Value = System.Convert.ToString(container.DataItem("NP_INTENSITY"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnpainintensityDesc"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control20
            Return ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' The description bound here is also the value __DataBind__control29 places in the
            ' row's third cell, the second of the six value cells.
            target.Value = System.Convert.ToString(container.DataItem("NP_INTENSITYDESC"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPainFrequency"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control21
            Return ctrl
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' NP_FREQ is both kept here and shown in the visible frequency cell.
            target.Value = System.Convert.ToString(container.DataItem("NP_FREQ"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPainDuration"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control22
            Return ctrl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' In the hidden fields, duration comes before character, while the visible cells put
            ' character before duration. Code that reads the hidden fields by position has to
            ' follow this order, not the visible one.
            target.Value = System.Convert.ToString(container.DataItem("NP_DURATION"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPainCharacter"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control23
            Return ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' hidPainCharacter holds NP_CHAR, paired with the NP_CHARDESC text shown in the row,
            ' in the same way the intensity pair works.
            target.Value = System.Convert.ToString(container.DataItem("NP_CHAR"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPainCharDesc"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control24
            Return ctrl
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("NP_CHARDESC"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemCancel"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control25
            Return ctrl
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' ItemCancel is kept only in this hidden field; no visible cell shows it.
            target.Value = System.Convert.ToString(container.DataItem("ItemCancel"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRadiation"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control26
            Return ctrl
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' NP_RADIATION is the last of the ten hidden fields in the first cell and is also
            ' shown in the sixth value cell.
            target.Value = System.Convert.ToString(container.DataItem("NP_RADIATION"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As DataBoundLiteralControl
            ' Two static strings wrap one bound value: static 0, then the slno text, then static
            ' 1.
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ' Both static strings are only a line break and indentation around the serial number
            ' text.
            ctrl.SetStaticString(0, vbCrLf & "                                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                                     ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control27
            Return ctrl
        End Function

        Public Sub __DataBind__control27(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' IIf evaluates both branches before it chooses, so DataItem("slno") is read either
            ' way. A DBNull slno renders as empty text.
            target.SetDataBoundString(0, System.Convert.ToString(IIf(IsDBNull(container.DataItem("slno")), "", container.DataItem("slno")), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnipncntlist"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control28
            Return ctrl
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Same binding rule, reading the IPN_CNT column into the row's hdnipncntlist field.
            target.Value = System.Convert.ToString(container.DataItem("IPN_CNT"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As DataBoundLiteralControl
            ' Seven static strings and six bound values render alternately: static 0, location,
            ' static 1, intensity description, and so on to static 5, radiation, static 6. Each
            ' static string closes one cell and opens the next, so the six values land in six
            ' cells, and static 6 opens the narrow cell for the edit button.
            Dim ctrl As New DataBoundLiteralControl(7, 6)
            ctrl.TemplateControl = Me
            ' Static 0 begins by closing the first cell, which by then holds the eleven hidden
            ' fields and the serial number text. The finished row has nine cells: that first cell,
            ' six value cells, the edit cell opened by static 6 and the delete cell opened after
            ' the edit button.
            ctrl.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class=''>" & vbCrLf & "                                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class=''>" & vbCrLf & "                                                    ")
            ctrl.SetStaticString(2, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class=''>" & vbCrLf & "                                                    ")
            ctrl.SetStaticString(3, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class=''>" & vbCrLf & "                                                    ")
            ctrl.SetStaticString(4, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class=''>" & vbCrLf & "                                                    ")
            ctrl.SetStaticString(5, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class=''>" & vbCrLf & "                                                    ")
            ctrl.SetStaticString(6, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class='' style=""width: 10px"">" & vbCrLf & "                                                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control29
            Return ctrl
        End Function

        Public Sub __DataBind__control29(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Indexes 0 to 5 pair with the static strings above. A new column needs one more
            ' static string and both constructor counts raised by one.
            target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("NP_location"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Convert.ToString(container.DataItem("NP_INTENSITYDESC"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, System.Convert.ToString(container.DataItem("NP_FREQ"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, System.Convert.ToString(container.DataItem("NP_CHARDESC"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, System.Convert.ToString(container.DataItem("NP_DURATION"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, System.Convert.ToString(container.DataItem("NP_RADIATION"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/Edit.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            ' The click bubbles to the repeater's ItemCommand as EditRow, and the argument carries
            ' the row's slno.
            ctrl.CommandName = "EditRow"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "DietListingimgEdit"
            ctrl.ToolTip = "Edit Item"
            CType(ctrl, IAttributeAccessor).SetAttribute("UseSubmitBehavior", "False")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control30
            Return ctrl
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Set only during binding. Rows rebuilt on postback keep the argument from view state.
            target.CommandArgument = System.Convert.ToString(container.DataItem("slno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DietListingimgDelete"
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Clear")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px; cursor: pointer;")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/Clear.png"
            ctrl.ToolTip = "Delete Row"
            ' DeleteRow carries the same slno argument as the edit button, so both commands
            ' address the row by serial number.
            ctrl.CommandName = "DeleteRow"
            CType(ctrl, IAttributeAccessor).SetAttribute("UseSubmitBehavior", "False")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control31
            Return ctrl
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' This is the same slno argument the edit button carries, and like it, it is set only
            ' while the row is being bound.
            target.CommandArgument = System.Convert.ToString(container.DataItem("slno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds one data row. After the first cell of hidden fields, the cells are location,
        ''' intensity description, frequency, character description, duration, radiation, edit and
        ''' delete. The footer row uses the same column order with its inputs, and both have to stay
        ''' in step with the header text held in the resource.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim slnoHidden, radiationHidden As HtmlInputHidden
            Dim slnoLiteral As DataBoundLiteralControl
            Dim ipnCountHidden As HtmlInputHidden
            Dim columnsLiteral As DataBoundLiteralControl
            Dim editButton, deleteButton As ImageButton
            Dim locationHidden, intensityHidden, intensityDescHidden, frequencyHidden, durationHidden, characterHidden, charDescHidden, itemCancelHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            ' Opens the row and its first cell. Everything added from here up to the literal from
            ' __BuildControl__control29 lands in that one cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <tr>" & vbCrLf & "                                                <td class=''>" & vbCrLf & "                                                    "))
            slnoHidden = __BuildControl__control17()
            parser.AddParsedSubObject(slnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            locationHidden = __BuildControl__control18()
            parser.AddParsedSubObject(locationHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            intensityHidden = __BuildControl__control19()
            parser.AddParsedSubObject(intensityHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            intensityDescHidden = __BuildControl__control20()
            parser.AddParsedSubObject(intensityDescHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            frequencyHidden = __BuildControl__control21()
            parser.AddParsedSubObject(frequencyHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            durationHidden = __BuildControl__control22()
            parser.AddParsedSubObject(durationHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            characterHidden = __BuildControl__control23()
            parser.AddParsedSubObject(characterHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            charDescHidden = __BuildControl__control24()
            parser.AddParsedSubObject(charDescHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            itemCancelHidden = __BuildControl__control25()
            parser.AddParsedSubObject(itemCancelHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            radiationHidden = __BuildControl__control26()
            parser.AddParsedSubObject(radiationHidden)
            ' No whitespace literal comes before the serial number text, because that control's
            ' own static strings supply the line break and indentation.
            slnoLiteral = __BuildControl__control27()
            parser.AddParsedSubObject(slnoLiteral)
            ipnCountHidden = __BuildControl__control28()
            parser.AddParsedSubObject(ipnCountHidden)
            ' This literal closes the first cell and writes the six value cells and the opening of
            ' the edit cell. The edit button added next therefore lands in the narrow cell that
            ' static 6 opened.
            columnsLiteral = __BuildControl__control29()
            parser.AddParsedSubObject(columnsLiteral)
            editButton = __BuildControl__control30()
            parser.AddParsedSubObject(editButton)
            ' Closes the edit cell and opens a second narrow cell, 10 pixels wide, for the delete
            ' button.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class='' style=""width: 10px"">" & vbCrLf & "                                                    "))
            deleteButton = __BuildControl__control31()
            parser.AddParsedSubObject(deleteButton)
            ' Closes the delete cell and the row, leaving whitespace before the next item or the
            ' footer.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootItemSlno"
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFooterSerialNo"
            ctrl.Value = "NIL"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFooterItemCancel"
            ctrl.Value = "I"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFooterDietOrder"
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnipncntlistfoot"
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_Location"
            ' autocomplete off keeps the browser from offering earlier entries for this input. The
            ' frequency, duration and radiation inputs set it too.
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' The Mandatory class marks this input for scripts or styles keyed on that class. The
            ' radiation input is the only footer input without it.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList jumpFocusToNext")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            ' MaxLength limits typing in the browser to 20 characters. It does not bound a value
            ' posted any other way. The frequency, duration and radiation inputs use the same
            ' limit.
            ctrl.MaxLength = 20
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Each footer input is followed by a hidden field in the same cell. hdnFooterLocation
            ' goes with the location text and starts empty.
            ctrl.ID = "hdnFooterLocation"
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As DropDownList
            ' This builder adds no items, so the intensity list renders empty unless items are
            ' added after the tree is built. The character list is built the same way.
            Dim ctrl As New DropDownList()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlIntensity"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 95%;")
            ctrl.CssClass = "Mandatory"
            ' AutoPostBack is not set, so changing the selection alone does not post. The handler
            ' runs on the next postback whose posted value differs from the saved one.
            AddHandler ctrl.SelectedIndexChanged, AddressOf ddlIntensity_OnSelectedIndexChanged
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' This field and every footer hidden field after it set no Value, unlike the fields
            ' built before it. They post an empty string until something writes to them.
            ctrl.ID = "hidFooterIntensity"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidfooterIntensitydesc"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_Frequency"
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList jumpFocusToNext")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 62%;")
            ctrl.MaxLength = 20
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFooterFrequency"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As DropDownList
            Dim ctrl As New DropDownList()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlCharacter"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 95%;")
            ctrl.CssClass = "Mandatory"
            ' Same as the intensity list: the handler waits for the next postback that carries a
            ' changed value.
            AddHandler ctrl.SelectedIndexChanged, AddressOf ddlCharacter_OnSelectedIndexChanged
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidfooterCharater"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidfooterCharDesc"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_Duration"
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList jumpFocusToNext")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 82%;")
            ctrl.MaxLength = 20
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFooterDuration"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_Radiation"
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsDictList jumpFocusToNext")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 82%;")
            ctrl.MaxLength = 20
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFooterRadiation"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ' The add button sits in the footer's last cell. Unlike the row buttons, it has no
            ' DataBinding handler, because a footer item has no DataItem to read a serial number
            ' from.
            ctrl.ImageUrl = "../Img/OK.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            ' AddRow sets no CommandArgument, unlike the row buttons.
            ctrl.CommandName = "AddRow"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "DietListingImagebtnAdd"
            ctrl.ToolTip = "Add Item"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As Control)
            Dim itemSlnoHidden, intensityDescHidden As HtmlInputHidden
            Dim frequencyText As HtmlInputText
            Dim frequencyHidden As HtmlInputHidden
            Dim characterList As DropDownList
            Dim characterHidden, charDescHidden As HtmlInputHidden
            Dim durationText As HtmlInputText
            Dim durationHidden As HtmlInputHidden
            Dim radiationText As HtmlInputText
            Dim radiationHidden, serialNoHidden As HtmlInputHidden
            Dim addButton As ImageButton
            Dim itemCancelHidden, dietOrderHidden, ipnCountHidden As HtmlInputHidden
            Dim locationText As HtmlInputText
            Dim locationHidden As HtmlInputHidden
            Dim intensityList As DropDownList
            Dim intensityHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            ' Opens the footer row and its first cell, which holds the five hidden fields built
            ' next.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <tr>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
            ' The footer hidden fields start as follows: hidFootItemSlno is empty,
            ' hidFooterSerialNo is "NIL", hidFooterItemCancel is "I", and hidFooterDietOrder and
            ' hdnipncntlistfoot are empty. Readers see these values until something writes them.
            itemSlnoHidden = __BuildControl__control33()
            parser.AddParsedSubObject(itemSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            serialNoHidden = __BuildControl__control34()
            parser.AddParsedSubObject(serialNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            itemCancelHidden = __BuildControl__control35()
            parser.AddParsedSubObject(itemCancelHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            dietOrderHidden = __BuildControl__control36()
            parser.AddParsedSubObject(dietOrderHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            ipnCountHidden = __BuildControl__control37()
            parser.AddParsedSubObject(ipnCountHidden)
            ' Closes the hidden-field cell and opens the location cell. From here on, each cell
            ' pairs one input with the hidden field or fields that follow it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
            locationText = __BuildControl__control38()
            parser.AddParsedSubObject(locationText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            locationHidden = __BuildControl__control39()
            parser.AddParsedSubObject(locationHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
            ' The intensity cell holds the list and two hidden fields, the same layout the
            ' character cell uses further on.
            intensityList = __BuildControl__control40()
            parser.AddParsedSubObject(intensityList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            intensityHidden = __BuildControl__control41()
            parser.AddParsedSubObject(intensityHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            intensityDescHidden = __BuildControl__control42()
            parser.AddParsedSubObject(intensityDescHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
            frequencyText = __BuildControl__control43()
            parser.AddParsedSubObject(frequencyText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            frequencyHidden = __BuildControl__control44()
            parser.AddParsedSubObject(frequencyHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
            characterList = __BuildControl__control45()
            parser.AddParsedSubObject(characterList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            characterHidden = __BuildControl__control46()
            parser.AddParsedSubObject(characterHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            charDescHidden = __BuildControl__control47()
            parser.AddParsedSubObject(charDescHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
            durationText = __BuildControl__control48()
            parser.AddParsedSubObject(durationText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            durationHidden = __BuildControl__control49()
            parser.AddParsedSubObject(durationHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
            radiationText = __BuildControl__control50()
            parser.AddParsedSubObject(radiationText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            radiationHidden = __BuildControl__control51()
            parser.AddParsedSubObject(radiationHidden)
            ' Opens the cell for the add button. The resource slice added after the button
            ' supplies the rest of the footer markup.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class=''>" & vbCrLf & "                                                    "))
            addButton = __BuildControl__control52()
            parser.AddParsedSubObject(addButton)
            ' Slice 12451 for 261 characters ends at 12712, where the presence section's slice
            ' begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12451, 261, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRptrPainAssess() As Repeater
            Dim ctrl As New Repeater()
            ' Page code binds this repeater. Each binding recreates the header, one item per data
            ' row and then the footer, so the footer inputs appear even when the source has no
            ' rows.
            RptrPainAssess = ctrl
            ' Each data row gets a fresh copy of the item template, so IDs such as hdnPainSlno are
            ' unique only within their RepeaterItem.
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control15))
            ' The item template builder runs once per data row, each time into a new RepeaterItem.
            ' That is why the binding handlers find their row through BindingContainer rather than
            ' through a field.
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control16))
            ' The footer builder runs once per binding, after all the items have been created.
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control32))
            ctrl.ID = "RptrPainAssess"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldiv_PainAssess() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ' div_PainAssess wraps the repeater and starts displayed. Like div_painscore, it is
            ' hidden or shown by changing its inline display style.
            div_PainAssess = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "div_PainAssess"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block;")
            Dim repeater As Repeater
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            repeater = __BuildControlRptrPainAssess()
            parser.AddParsedSubObject(repeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As Control)
            Dim painAssessDiv As HtmlGenericControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            painAssessDiv = __BuildControldiv_PainAssess()
            parser.AddParsedSubObject(painAssessDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdatepanelPain() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            ' updatepanelPain sits inside updatepanel4, so the repeater is re-rendered whenever
            ' either panel updates.
            updatepanelPain = ctrl
            ctrl.TemplateControl = Me
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control14))
            ctrl.ID = "updatepanelPain"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim presenceList As RadioButtonList
            Dim painTypeHidden As HtmlInputHidden
            Dim painScoreDiv As HtmlGenericControl
            Dim painPanel As UpdatePanel
            Dim parser As IParserAccessor = __ctrl
            ' Slice 12712 for 516 characters ends at 13228, where the footer bar's slice begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12712, 516, True))
            ' The closing tags in the literals after the presence list and after hidPainType have
            ' no openers in this method. The slice at 12712 has to open both of those divs, so the
            ' list renders inside them.
            presenceList = __BuildControlrbtnlPresenceofPain()
            parser.AddParsedSubObject(presenceList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class=""Clear"">" & vbCrLf & "                            </div>" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            painTypeHidden = __BuildControlhidPainType()
            parser.AddParsedSubObject(painTypeHidden)
            ' Opens divpain at 99 percent width. It holds the score div and updatepanelPain and is
            ' closed by the last literal of this method.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div id=""divpain"" class="""" style=""width: 99%"">" & vbCrLf & "                        <div class=""clear"">" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            painScoreDiv = __BuildControldiv_painscore()
            parser.AddParsedSubObject(painScoreDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            painPanel = __BuildControlupdatepanelPain()
            parser.AddParsedSubObject(painPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdatepanel4() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            updatepanel4 = ctrl
            ' Holds the presence list, the hidden pain type, the score div and the nested
            ' updatepanelPain with the repeater. No panel sets UpdateMode, so under the default
            ' each asynchronous postback refreshes this panel, updatepanelPain and updatepanel9.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
            ctrl.ID = "updatepanel4"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnSelectedTab() As HiddenField
            Dim ctrl As New HiddenField()
            hdnSelectedTab = ctrl
            ctrl.ID = "hdnSelectedTab"
            ' Starts at "0". Because HiddenField handles post data, a value posted back replaces
            ' this default on later requests.
            ctrl.Value = "0"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnNew() As HtmlButton
            Dim ctrl As New HtmlButton()
            ' btnNew sits in the bottom bar, outside every UpdatePanel. Unless it is registered
            ' elsewhere as an asynchronous trigger, its click posts the whole page.
            btnNew = ctrl
            ctrl.ID = "btnNew"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: normal;")
            Dim parser As IParserAccessor = ctrl
            ' The Alt+N in the caption is only text; no key binding is set on the server.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            New [Alt+N]" & vbCrLf & "                        "))
            ' btnNew runs btnNewClick on the server through ServerClick.
            AddHandler ctrl.ServerClick, AddressOf btnNewClick
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnpreview() As HtmlButton
            Dim ctrl As New HtmlButton()
            ' No ServerClick handler is attached to btnpreview, so a click raises no server event
            ' through this class.
            btnpreview = ctrl
            ctrl.ID = "btnpreview"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: normal;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Preview"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnSave() As Button
            Dim ctrl As New Button()
            btnSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ' The class attribute is set directly and gives the button three classes, NewButton,
            ' eventSave and SaveRights, which client scripts and styles can select on.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton eventSave SaveRights")
            ctrl.Text = "Save"
            CType(ctrl, IAttributeAccessor).SetAttribute("value", "Save")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 25px; margin-left: 3px;")
            ctrl.ID = "btnSave"
            ' With UseSubmitBehavior False the button renders as type "button" and posts back
            ' through the __doPostBack script instead of native form submission.
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal __ctrl As Control)
            Dim saveButton As Button
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            saveButton = __BuildControlbtnSave()
            ' btnSave is the only control in updatepanel9's template.
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdatepanel9() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            ' updatepanel9 is a sibling of updatepanel4 inside form1, not nested in it. It sits in
            ' the bottom bar beside the other buttons.
            updatepanel9 = ctrl
            ' Save sits inside its own panel, so its click posts back asynchronously.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control53))
            ctrl.ID = "updatepanel9"
            ' The float style is applied only if the panel implements IAttributeAccessor.
            ' Otherwise the check skips the line and no error is raised.
            If TypeOf CObj(ctrl) Is IAttributeAccessor Then CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: right")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnVsSlno() As HiddenField
            Dim ctrl As New HiddenField()
            hdnVsSlno = ctrl
            ctrl.ID = "hdnVsSlno"
            ' This and the hidden fields after it start at "0" until something sets them.
            ctrl.Value = "0"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnNaCode() As HiddenField
            Dim ctrl As New HiddenField()
            hdnNaCode = ctrl
            ctrl.ID = "hdnNaCode"
            ctrl.Value = "0"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnNaSlno() As HiddenField
            Dim ctrl As New HiddenField()
            hdnNaSlno = ctrl
            ctrl.ID = "hdnNaSlno"
            ctrl.Value = "0"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnPageMode() As HiddenField
            Dim ctrl As New HiddenField()
            hdnPageMode = ctrl
            ctrl.ID = "hdnPageMode"
            ctrl.Value = "0"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnDeptCode() As HiddenField
            Dim ctrl As New HiddenField()
            hdnDeptCode = ctrl
            ctrl.ID = "hdnDeptCode"
            ctrl.Value = "0"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnNewMode() As HiddenField
            Dim ctrl As New HiddenField()
            hdnNewMode = ctrl
            ctrl.ID = "hdnNewMode"
            ctrl.Value = "0"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnBlockEdit() As HiddenField
            Dim ctrl As New HiddenField()
            hdnBlockEdit = ctrl
            ctrl.ID = "hdnBlockEdit"
            ' Starts as the string "False", not "0" like the other hidden fields, so readers have
            ' to compare against that text.
            ctrl.Value = "False"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnIpnCnt() As HiddenField
            Dim ctrl As New HiddenField()
            hdnIpnCnt = ctrl
            ctrl.ID = "hdnIpnCnt"
            ctrl.Value = "0"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            ' form1 holds every input and panel on the page. The heading and the EntryDate span
            ' are built before it and sit outside the form.
            form1 = ctrl
            ctrl.ID = "form1"
            Dim scriptManager As ScriptManager
            Dim pageModeField, deptCodeField, newModeField, blockEditField, ipnCountField As HiddenField
            Dim mainPanel As UpdatePanel
            Dim selectedTabField As HiddenField
            Dim newButton, previewButton As HtmlButton
            Dim savePanel As UpdatePanel
            Dim vsSlnoField, naCodeField, naSlnoField As HiddenField
            Dim parser As IParserAccessor = ctrl
            ' Two empty message divs open the form. divMessage starts hidden with display none,
            ' while divErrorMessage has no style.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "        <div id=""divErrorMessage"">" & vbCrLf & "        </div>" & vbCrLf & "        <div id=""divMessage"" class=""divNormalMessage"" style=""display: none"">" & vbCrLf & "        </div>" & vbCrLf & "        "))
            ' The ScriptManager has to sit in the form ahead of every UpdatePanel; it is added
            ' before updatepanel4, updatepanelPain and updatepanel9.
            scriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""contents_container"">" & vbCrLf & "            "))
            mainPanel = __BuildControlupdatepanel4()
            parser.AddParsedSubObject(mainPanel)
            ' div3 is a bar fixed to the bottom of the window, full width and right-aligned.
            ' hdnSelectedTab, btnNew, btnpreview, updatepanel9 and the page-level hidden fields
            ' all render inside it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            <div id=""div3"" class=""LGBorder LGShadow"" style=""position: fixed; bottom: -4px; left: 0px; background-color: #f1f1f1; width: 100%; padding: 10px; text-align: right;"">" & vbCrLf & "                "))
            selectedTabField = __BuildControlhdnSelectedTab()
            parser.AddParsedSubObject(selectedTabField)
            ' The slice at 13228, 293 characters long, renders between hdnSelectedTab and btnNew,
            ' inside the bottom bar.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13228, 293, True))
            newButton = __BuildControlbtnNew()
            parser.AddParsedSubObject(newButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            previewButton = __BuildControlbtnpreview()
            parser.AddParsedSubObject(previewButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "               " & vbCrLf & "                 "))
            savePanel = __BuildControlupdatepanel9()
            parser.AddParsedSubObject(savePanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                "))
            ' These hidden fields are outside every UpdatePanel. An asynchronous postback still
            ' sends their current values, but a value the server sets on them reaches the browser
            ' only after a full postback.
            vsSlnoField = __BuildControlhdnVsSlno()
            parser.AddParsedSubObject(vsSlnoField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            naCodeField = __BuildControlhdnNaCode()
            parser.AddParsedSubObject(naCodeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            naSlnoField = __BuildControlhdnNaSlno()
            parser.AddParsedSubObject(naSlnoField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            pageModeField = __BuildControlhdnPageMode()
            parser.AddParsedSubObject(pageModeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            deptCodeField = __BuildControlhdnDeptCode()
            parser.AddParsedSubObject(deptCodeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            newModeField = __BuildControlhdnNewMode()
            parser.AddParsedSubObject(newModeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            blockEditField = __BuildControlhdnBlockEdit()
            parser.AddParsedSubObject(blockEditField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
            ipnCountField = __BuildControlhdnIpnCnt()
            parser.AddParsedSubObject(ipnCountField)
            ' Closes div3 and then contents_container, the two divs still open at this point in
            ' the form.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the whole tree in document order; the order of the AddParsedSubObject calls is
        ''' the order the page renders.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As caredesk_painassessment_aspx)
            ' InitializeCulture runs before any control is created, so the CurrentCulture used by
            ' the binding handlers follows whatever it sets.
            InitializeCulture()
            Dim pageHead As HtmlHead
            Dim entryDateSpan As HtmlGenericControl
            Dim pageForm As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            ' The doctype and the opening html tag are plain text. The html element is not a
            ' server control, so nothing here can change its attributes.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            pageHead = __BuildControl__control2()
            parser.AddParsedSubObject(pageHead)
            ' Opens the body and the TitleDisplay heading. EntryDate follows the fixed text Pain
            ' Assessments inside that div.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    <div class=""TitleDisplay"">" & vbCrLf & "        <span>Pain Assessments</span> "))
            entryDateSpan = __BuildControlEntryDate()
            ' The EntryDate span is outside form1 and outside every UpdatePanel. Content set on it
            ' during an asynchronous postback therefore does not reach the browser.
            parser.AddParsedSubObject(entryDateSpan)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
            pageForm = __BuildControlform1()
            parser.AddParsedSubObject(pageForm)
            ' Closes body and html, ending the document after the form.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base call runs first, before the resource pointer is set and before the tree is
            ' built.
            MyBase.FrameworkInitialize()
            ' The string resource pointer has to be set before the tree is built, because
            ' CreateResourceBasedLiteralControl and WriteUTF8ResourceString read from it.
            Me.SetStringResourcePointer(__stringResource, 0)
            ' The whole control tree is rebuilt on every request. The shared cache only saves
            ' rereading the resource and rebuilding the dependency list.
            __BuildControlTree(Me)
            ' Attaches the dependency list cached by the first constructor, so every request
            ' reuses the same wrapped list.
            AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for this request. ASP.NET checks the query string, form
            ' and cookies when they are first read, and that includes the Request(...) reads
            ' during head rendering.
            Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' A fixed value reported as the page type's hash code. ASP.NET uses it when validating
            ' posted view state, so changing it rejects view state from pages rendered with the
            ' old value.
            Return 1913011627
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Adds nothing of its own; all request processing is done by the base page.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
