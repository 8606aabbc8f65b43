' Serves a pain-assessment form for one patient, reading and saving either an ER assessment or an
' inpatient one, chosen on each request by whether IpNo is in the query string and EntryFrom is
' not NS. On first load Page_Load resets the hidden key fields, binds an empty pain-site grid,
' sets up the score boxes and calls SetMode, which goes through LoadPatientDetails,
' LoadPrevNextAssessments and LoadValuestoControls to fill the keys, score boxes, presence-of-pain
' list and grid from the stored assessment. Pain sites are entered in the repeater footer, and the
' AddRow, EditRow and DeleteRow commands rebuild a DataTable from each row's hidden fields and
' rebind it, keeping deleted rows marked "C". Saving runs FillCareDeskDTO to copy the form into
' one of two page-level DTOs, then btnSave_Click passes that same DTO to the matching
' business-layer save. Hidden fields such as hdnNaSlno, hdnIpnCnt and hdnPageMode carry the loaded
' assessment's keys across postbacks between these steps.
#Region "References"
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
#End Region

Partial Public Class CareDesk_PainAssessment
    Inherits System.Web.UI.Page

#Region "Variable Declaration"
    ''' <summary>
    ''' Page-wide GenFunction used for scripts, date conversion and logging; FillCareDeskDTO
    ''' declares a local of the same name that hides this field inside that method.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Used for the ER-path reads and save (GetNurseNotes, LoadPrevNextAssessments,
    ''' GetPainAssessments, SaveERCareDeskNote) and for lookups both paths share, such as
    ''' GetPatientDetails, GetDoctorName and GetNurseNotesOnDate.
    ''' </summary>
    Dim _objCaredeskBLL As New CareDeskBLL
    ''' <summary>
    ''' ER-path DTO: FillCareDeskDTO fills it on the same postback in which btnSave_Click saves it,
    ''' and the URL opened after an ER save is built from its fields. A new page instance serves
    ''' each request, so nothing in it survives from an earlier request.
    ''' </summary>
    Dim _objCareDeskdto As New CareDeskdto
    ''' <summary>
    ''' Set to "PrevHistory" only by LoadPatientDetails when it loads doctor history.
    ''' LoadPrevNextAssessments then skips LoadValuestoControls, so the earlier assessment's sites
    ''' fill the grid while its keys, score and presence of pain are not copied into the form.
    ''' </summary>
    Dim Resultset As String = ""
    ''' <summary>
    ''' Set to "Previous" together with Resultset and passed on as the PrevData argument; inside
    ''' LoadPrevNextAssessments the parameter of the same name hides this field.
    ''' </summary>
    Dim PrevData As String = ""
    ''' <summary>
    ''' Inpatient-path business layer: GetNurseAssessments, LoadAssessmentdetails,
    ''' GetIPPainAssessments and SaveIpAssessments.
    ''' </summary>
    Dim _objNursestnBLL As New NurseStationBLL
    ''' <summary>
    ''' Inpatient-path DTO, filled by FillCareDeskDTO and saved by btnSave_Click on the same
    ''' postback; LoadPatientDetails also sets its PatientNo.
    ''' </summary>
    Dim _objAssessmentDto As New NsipassessmentDto
#End Region

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objGenFun As New GenFunction
        ' The session check runs first on every request. CheckPainType is then queued on every
        ' request, postbacks included, and RunScript wraps it in document.ready.
        objGenFun.CheckSession()
        RunScript("CheckPainType();", True)
        If Not IsPostBack Then
            ' First-load order matters: both divs' inputs start disabled; clearData zeros
            ' hdnVsSlno, so VisitNo must be copied after it or the visit number is lost; SetMode
            ' runs last and may send enabling scripts through LoadValuestoControls.
            _genFun.RunScript(Me, "$('#div_PainAssess :input').prop('disabled', true);$('#div_painscore :input').prop('disabled', true);", True)
            clearData()
            fillGridPainAssess()
            hdnVsSlno.Value = Request("VisitNo")
            LoadPainDiv()
            SetMode()
        End If
        ' For entries from NS the options with values "1" and "2" are hidden, leaving only "0"
        ' (pain present) visible. This runs on postbacks too, because attributes added to ListItem
        ' objects are not kept in view state.
        If Request("EntryFrom") = "NS" Then
            Dim li = rbtnlPresenceofPain.Items.FindByValue("1")
            If li IsNot Nothing Then
                li.Attributes.Add("style", "display:none;")
            End If
            Dim li1 = rbtnlPresenceofPain.Items.FindByValue("2")
            If li1 IsNot Nothing Then
                li1.Attributes.Add("style", "display:none;")
            End If
        End If
    End Sub

    Public Sub RunScript(Script As String, Optional addScriptTag As Boolean = False)
        ' Example: RunScript("CheckPainType();", True) registers "$(document).ready(function() {
        ' CheckPainType();});". The last True given to RegisterClientScriptBlock adds the script
        ' tags in both cases.
        If addScriptTag Then Script = "$(document).ready(function() {   " + Script + "});"
        ' ScriptManager registers only one block per type and key, so the key joins the current
        ' second with the next Rnd value; the random part lets several scripts registered within
        ' the same second each get a distinct key.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") + CStr(Rnd(1500)), Script, True)
    End Sub

    Public Sub clearData()
        ' Resets the loaded assessment's keys. hdnPageMode 0 is the value LoadPatientDetails uses
        ' when no stored assessment is shown, and FillCareDeskDTO passes it to the DTOs as
        ' PageMode.
        hdnNaCode.Value = 0
        hdnNaSlno.Value = 0
        hdnPageMode.Value = 0
        hdnVsSlno.Value = 0
    End Sub

    Public Sub fillGridPainAssess()
        Try
            ' Binds an empty table with the grid's column names so the repeater still renders its
            ' header and footer, the footer being where new pain sites are entered. Like every Try
            ' in this class, the Catch passes the exception to AddToLogFile with the method name
            ' and raw URL and does not rethrow.
            Dim dtResult As New DataTable

            dtResult.Columns.Add("slno")
            dtResult.Columns.Add("NP_location")
            dtResult.Columns.Add("NP_INTENSITY")
            dtResult.Columns.Add("NP_INTENSITYDESC")
            dtResult.Columns.Add("NCH_CODE")
            dtResult.Columns.Add("NP_FREQ")
            dtResult.Columns.Add("NP_DURATION")
            dtResult.Columns.Add("NP_CHAR")
            dtResult.Columns.Add("NP_RADIATION")

            RptrPainAssess.DataSource = dtResult
            RptrPainAssess.DataBind()
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Public Sub LoadPainDiv()
        Dim painScale As String = ""
        Dim _objDto As New CareDeskSettingsDto
        Dim _objCaredeskSettingBLL As New CareDeskSettingsBLL
        ' The settings read sits outside the Try, so an exception from it leaves LoadPainDiv and
        ' reaches Page_Load or btnNewClick. The settings are looked up by Session("hocode").
        _objDto = _objCaredeskSettingBLL.GetCareDeskSettings(Session("hocode"))
        painScale = _objDto.PAINSCALE
        Try
            hidPainType.Value = painScale
            ' PAINSCALE "U" makes the odd boxes 1, 3, 5, 7 and 9 visible and shows UPainScore.jpg;
            ' any other value, empty included, hides those five and shows PainScore.jpg.
            ' hidPainType keeps the scale for the client side.
            If painScale = "U" Then
                imgpainlevels.Src = "../img/UPainScore.jpg"
                chkpain1.Visible = True
                chkpain3.Visible = True
                chkpain5.Visible = True
                chkpain7.Visible = True
                chkpain9.Visible = True
            Else
                imgpainlevels.Src = "../img/PainScore.jpg"
                chkpain1.Visible = False
                chkpain3.Visible = False
                chkpain5.Visible = False
                chkpain7.Visible = False
                chkpain9.Visible = False
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of the first checked box in order 0 to 10; if boxes 3 and 7 are both
    ''' checked the result is "3", and with none checked it is "". btnSave_Click treats "" as no
    ''' score chosen, and FillCareDeskDTO stores the result as PAIN_SCORE in either DTO.
    ''' </summary>
    Public Function getPainScore() As String
        Dim strPainScore As String = ""
        If chkpain0.Checked Then
            strPainScore = "0"
        ElseIf chkpain1.Checked Then
            strPainScore = "1"
        ElseIf chkpain2.Checked Then
            strPainScore = "2"
        ElseIf chkpain3.Checked Then
            strPainScore = "3"
        ElseIf chkpain4.Checked Then
            strPainScore = "4"
        ElseIf chkpain5.Checked Then
            strPainScore = "5"
        ElseIf chkpain6.Checked Then
            strPainScore = "6"
        ElseIf chkpain7.Checked Then
            strPainScore = "7"
        ElseIf chkpain8.Checked Then
            strPainScore = "8"
        ElseIf chkpain9.Checked Then
            strPainScore = "9"
        ElseIf chkpain10.Checked Then
            strPainScore = "10"
        Else
            strPainScore = ""
        End If
        Return strPainScore
    End Function

    Public Sub SetMode()
        Dim ENT_Date As DateTime
        ' LoadPatientDetails is skipped only when ENTDate and NASLNO are both in the query string
        ' and hdnNewMode holds "0"; then ENTDate is just parsed with the 24-hour pattern. Any
        ' other request, such as a first visit without ENTDate, loads the patient and the stored
        ' assessment.
        If IsNothing(Request("ENTDate")) = False And IsNothing(Request("NASLNO")) = False And hdnNewMode.Value = "0" Then
            _genFun.ConvertToDate(Request("ENTDate"), ENT_Date, "dd/MM/yyyy HH:mm:ss")
        Else
            LoadPatientDetails()
        End If
    End Sub

    Public Sub LoadPatientDetails()
        Dim DoCode As String
        Dim dtPatient As New DataTable

        Dim PatientNo As String
        Dim PatientName As String
        Dim dtoDoc As New DoctorSettingsDto
        Dim _objSettingBLL As New SettingsBLL
        Dim dtAssessment As New DataTable
        Dim ENT_Date As DateTime
        Dim LoadPrevNext As Integer = 0
        ' The doctor settings supply LoadHistory, which decides further down whether an earlier ER
        ' assessment's sites are loaded when no stored assessment was shown.
        dtoDoc = _objSettingBLL.GetDoctorSettings(Request("DoCode"))

        ' PatientNo and DoCode come straight from the query string; their .Length checks run
        ' inside the Try, so if either is absent the method ends in the Catch, keeping whatever
        ' hidden fields were set by then.
        PatientNo = Request("Pt_No")
        DoCode = Request("DoCode")
        Dim VisitNo As String
        If Not IsNothing(Request("VisitNo")) Then
            VisitNo = Request("VisitNo")
        Else
            VisitNo = ""
        End If
        Dim dtVisit As DateTime
        Try
            ' The ER path runs only when IpNo is absent from the query string and EntryFrom is not
            ' NS. An IpNo present but empty, or EntryFrom=NS, takes the inpatient path. The same
            ' test is repeated in LoadValuestoControls, LoadPrevNextAssessments, FillCareDeskDTO
            ' and btnSave_Click, so all five must change together.
            If IsNothing(Request("IpNo")) = True And Request("IpNo") = "" And Request("EntryFrom") <> "NS" Then
                ' GetPatientDetails must return at least one row, since Rows(0) is read without a
                ' count check.
                If PatientNo.Length > 0 Then
                    dtPatient = _objCaredeskBLL.GetPatientDetails(PatientNo, dtVisit)
                    PatientName = IIf(IsDBNull(dtPatient.Rows(0)("PTC_PTNAME")), "", dtPatient.Rows(0)("PTC_PTNAME"))
                    _objCareDeskdto.PatientNo = PatientNo

                    ' Only the first row returned is used, for the keys, the entry date and the
                    ' user code of the edit block, and only while hdnNewMode holds "0".
                    dtAssessment = _objCaredeskBLL.GetNurseNotes(PatientNo, Request("VisitNo"), "ERASSESSMENT")
                    If dtAssessment IsNot Nothing AndAlso dtAssessment.Rows.Count > 0 And hdnNewMode.Value = "0" Then
                        hdnVsSlno.Value = Request("VisitNo")
                        If Not IsDBNull(dtAssessment.Rows(0)("NA_CODE")) Then
                            hdnNaCode.Value = CInt(dtAssessment.Rows(0)("NA_CODE"))
                        End If
                        If Not IsDBNull(dtAssessment.Rows(0)("NA_SLNO")) Then
                            hdnNaSlno.Value = CInt(dtAssessment.Rows(0)("NA_SLNO"))
                        Else
                            hdnNaSlno.Value = ""
                        End If
                        ' Page mode 1 marks that a stored assessment is shown; clearData,
                        ' btnNewClick and the no-row branch set it back to 0.
                        hdnPageMode.Value = 1
                        If IsDBNull(dtAssessment.Rows(0)("ENT_DATE")) = False Then
                            ' ENT_DATE is formatted and parsed back with the same 24-hour pattern
                            ' to fill ENT_Date, which is then passed to LoadPrevNextAssessments
                            ' with the entry's NA_SLNO.
                            Dim ent_DateTime As String = _genFun.GetDateString(CDate(dtAssessment.Rows(0)("ENT_DATE")), "dd/MM/yyyy HH:mm:ss")
                            _genFun.ConvertToDate(ent_DateTime, ENT_Date, "dd/MM/yyyy HH:mm:ss")
                        End If

                        ' With edit blocking on, btnSave stays enabled only for the user whose
                        ' code equals US_CODE of that row; a null US_CODE leaves btnSave as it
                        ' was.
                        If hdnBlockEdit.Value = True AndAlso IsDBNull(dtAssessment.Rows(0)("US_CODE")) = False Then
                            If dtAssessment.Rows(0)("US_CODE") <> Session("UserCode") Then
                                btnSave.Enabled = False
                            Else
                                btnSave.Enabled = True
                            End If
                        End If
                        ' LoadPrevNext records that a stored assessment was passed to
                        ' LoadPrevNextAssessments, which fills the form and grid from it; the
                        ' history load below runs only while it stays 0.
                        If IsDBNull(dtAssessment.Rows(0)("NA_SLNO")) = False Then
                            LoadPrevNextAssessments(ENT_Date, CInt(dtAssessment.Rows(0)("NA_SLNO")))
                            LoadPrevNext = 1
                        End If
                    Else
                        ' New mode, or no stored row, resets both keys and the page mode to 0
                        ' while keeping the visit number from the query string.
                        If hdnNewMode.Value = "1" Or dtAssessment.Rows.Count = 0 Then
                            hdnVsSlno.Value = Request("VisitNo")
                            hdnNaCode.Value = 0
                            hdnNaSlno.Value = 0
                            hdnPageMode.Value = 0
                        End If
                    End If
                    If LoadPrevNext = 0 Then
                        ' With LoadHistory "Y", Resultset becomes "PrevHistory", so
                        ' LoadPrevNextAssessments fills only the grid, from the assessment it
                        ' finds with PrevData "Previous". A missing NASLNO gives CInt(Nothing) =
                        ' 0, and ENT_Date is DateTime.MinValue unless ENT_DATE was read above.
                        ' hdnPageMode is then set to 0, the value used when no stored assessment
                        ' is shown.
                        If dtoDoc.LoadHistory = "Y" Then
                            PrevData = "Previous"
                            Resultset = "PrevHistory"
                            LoadPrevNextAssessments(ENT_Date, CInt(Request("NASLNO")), PrevData, Request("pt_no"), Request("DoCode"))
                            hdnPageMode.Value = 0
                        End If

                    End If

                    ' A request with ENTDate in the query string and hdnNewMode "0" ends in page
                    ' mode 1, whatever the branches above chose.
                    If IsNothing(Request("ENTDate")) = False And hdnNewMode.Value = "0" Then
                        hdnPageMode.Value = 1
                    End If
                    ' The assessment table goes into Session("dtNurse") with the PrevCount and
                    ' NextCount counters reset to 0.
                    Session("dtNurse") = dtAssessment
                    Session("PrevCount") = 0
                    Session("NextCount") = 0
                End If
            Else 'Load IP Details
                If PatientNo.Length > 0 Then
                    dtPatient = _objCaredeskBLL.GetPatientDetails(PatientNo, dtVisit)
                    _objAssessmentDto.PatientNo = PatientNo
                    PatientName = IIf(IsDBNull(dtPatient.Rows(0)("PTC_PTNAME")), "", dtPatient.Rows(0)("PTC_PTNAME"))
                    Dim dtAdmiss As New DataTable
                    Dim _ipConBLL As New IPConsultBLL
                    dtAdmiss = _ipConBLL.Get_IPAdmissDetails(Request("IpNo"))
                    _objAssessmentDto.PatientNo = PatientNo
                    ' Inpatient assessments are read by patient and IpNo; as on the ER path, only
                    ' the first row is used, and only with hdnNewMode "0".
                    dtAssessment = _objNursestnBLL.GetNurseAssessments(PatientNo, Request("IpNo"), "", "", DateTime.MinValue)
                    If dtAssessment IsNot Nothing AndAlso dtAssessment.Rows.Count > 0 And hdnNewMode.Value = "0" Then
                        ' A null IPN_SLNO or IPN_CNT leaves its hidden field empty, and
                        ' LoadPrevNextAssessments is then not called for that row.
                        If Not IsDBNull(dtAssessment.Rows(0)("IPN_SLNO")) Then
                            hdnNaSlno.Value = CInt(dtAssessment.Rows(0)("IPN_SLNO"))
                        Else
                            hdnNaSlno.Value = ""
                        End If
                        If Not IsDBNull(dtAssessment.Rows(0)("IPN_CNT")) Then
                            hdnIpnCnt.Value = CInt(dtAssessment.Rows(0)("IPN_CNT"))
                        Else
                            hdnIpnCnt.Value = ""
                        End If

                        hdnPageMode.Value = 1
                        If IsDBNull(dtAssessment.Rows(0)("IPD_ENTDATE")) = False Then
                            ' The inpatient date uses a 12-hour pattern with AM/PM, unlike the ER
                            ' path's 24-hour one; the formatting and the parsing must use the same
                            ' pattern or ENT_Date stays unset.
                            Dim ent_DateTime As String = _genFun.GetDateString(CDate(dtAssessment.Rows(0)("IPD_ENTDATE")), "dd/MM/yyyy hh:mm:ss tt")
                            _genFun.ConvertToDate(ent_DateTime, ENT_Date, "dd/MM/yyyy hh:mm:ss tt")
                        End If
                        If IsDBNull(dtAssessment.Rows(0)("IPN_SLNO")) = False And IsDBNull(dtAssessment.Rows(0)("IPN_CNT")) = False Then
                            ' The count goes in as the IpnCnt argument, skipping the three string
                            ' parameters. The inpatient path has no history load, and it checks
                            ' edit blocking only inside LoadPrevNextAssessments.
                            LoadPrevNextAssessments(ENT_Date, CInt(dtAssessment.Rows(0)("IPN_SLNO")), , , , CInt(dtAssessment.Rows(0)("IPN_CNT")))
                            LoadPrevNext = 1
                        End If
                    Else
                        If hdnNewMode.Value = "1" Or dtAssessment.Rows.Count = 0 Then
                            hdnVsSlno.Value = Request("VisitNo")
                            hdnNaCode.Value = 0
                            hdnNaSlno.Value = 0
                            hdnPageMode.Value = 0
                        End If

                    End If

                    If IsNothing(Request("ENTDate")) = False And hdnNewMode.Value = "0" Then
                        hdnPageMode.Value = 1
                    End If
                    Session("dtNurse") = dtAssessment
                    Session("PrevCount") = 0
                    Session("NextCount") = 0
                End If
            End If

            ' An empty DoCode or "All" clears hdnDeptCode; otherwise DT_CODE of the doctor row is
            ' copied, but only when DOC_NAME is not null, and Rows(0) requires GetDoctorName to
            ' return a row.
            If DoCode.Length > 0 And DoCode <> "All" Then
                Dim dtDoctor As DataTable = _objCaredeskBLL.GetDoctorName(DoCode)
                If IsDBNull(dtDoctor.Rows(0)("DOC_NAME")) = False Then
                    hdnDeptCode.Value = dtDoctor.Rows(0)("DT_CODE").ToString
                End If
            Else
                hdnDeptCode.Value = ""
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Takes the first row of an assessment table and sets the hidden keys, score boxes and
    ''' presence-of-pain selection from it, using NA_ columns on the ER path and IPN_/Ipc_ columns
    ''' on the inpatient path. Boxes are only ever checked here, never cleared, so clearPain is what
    ''' empties them.
    ''' </summary>
    Public Sub LoadValuestoControls(dtAssessment As DataTable)
        Try
            Dim dr As DataRow = dtAssessment.Rows(0)
            If IsNothing(Request("IpNo")) = True And Request("IpNo") = "" And Request("EntryFrom") <> "NS" Then
                ' A null key becomes "0" so that the CInt reads in FillCareDeskDTO get a number;
                ' hdnIpnCnt is 0 on this path.
                hdnNaCode.Value = IIf(Not IsDBNull(dr("NA_CODE")), dr("NA_CODE"), "0")
                hdnNaSlno.Value = IIf(Not IsDBNull(dr("NA_SLNO")), dr("NA_SLNO"), "0")
                hdnIpnCnt.Value = 0
                hdnPageMode.Value = 1

                ' A stored score sends an enabling script and checks the box of the same number; a
                ' value outside "0" to "10" checks none.
                If IsDBNull(dr("PAIN_SCORE")) = False Then
                    _genFun.RunScript(Me, "$('#div_PainAssess :input').prop('disabled', false);$('#div_painscore :input').prop('disabled', false);", True)
                    Select Case CStr(dr("PAIN_SCORE"))
                        Case "0"
                            chkpain0.Checked = True
                        Case "1"
                            chkpain1.Checked = True
                        Case "2"
                            chkpain2.Checked = True
                        Case "3"
                            chkpain3.Checked = True
                        Case "4"
                            chkpain4.Checked = True
                        Case "5"
                            chkpain5.Checked = True
                        Case "6"
                            chkpain6.Checked = True
                        Case "7"
                            chkpain7.Checked = True
                        Case "8"
                            chkpain8.Checked = True
                        Case "9"
                            chkpain9.Checked = True
                        Case "10"
                            chkpain10.Checked = True
                    End Select
                End If
                ' PAIN maps onto the list values: "Y" to "0" with inputs enabled, "N" to "1", and
                ' anything else to "2", the last two with inputs disabled; a null PAIN only
                ' disables. These scripts are sent after the score script, so with a score and
                ' PAIN "N" the disabling script comes last.
                If IsDBNull(dr("PAIN")) = False Then
                    If dr("PAIN") = "Y" Then
                        rbtnlPresenceofPain.SelectedValue = "0"
                        _genFun.RunScript(Me, "$('#div_PainAssess :input').prop('disabled', false);$('#div_painscore :input').prop('disabled', false);", True)
                    ElseIf dr("PAIN") = "N" Then
                        rbtnlPresenceofPain.SelectedValue = "1"
                        _genFun.RunScript(Me, "$('#div_PainAssess :input').prop('disabled', true);$('#div_painscore :input').prop('disabled', true);", False)
                    Else
                        rbtnlPresenceofPain.SelectedValue = "2"
                        _genFun.RunScript(Me, "$('#div_PainAssess :input').prop('disabled', true);$('#div_painscore :input').prop('disabled', true);", True)
                    End If
                Else
                    _genFun.RunScript(Me, "$('#div_PainAssess :input').prop('disabled', true);$('#div_painscore :input').prop('disabled', true);", True)
                End If
            Else
                ' Inpatient rows carry no NA_CODE, so hdnNaCode keeps whatever value it held.
                hdnNaSlno.Value = IIf(Not IsDBNull(dr("IPN_SLNO")), dr("IPN_SLNO"), "0")
                hdnIpnCnt.Value = IIf(Not IsDBNull(dr("IPN_CNT")), dr("IPN_CNT"), "0")

                hdnPageMode.Value = 1

                ' On this path a stored score sends a disabling script first; when Ipc_Pain is "Y"
                ' the branch below then sends an enabling one.
                If IsDBNull(dr("ipn_PainSCore")) = False Then
                    _genFun.RunScript(Me, "$('#div_PainAssess input,#div_PainAssess select').attr('disabled', 'disabled');$('#div_painscore input,#div_PainAssess select').attr('disabled', 'disabled');", True)
                    Select Case CStr(dr("ipn_PainSCore"))
                        Case "0"
                            chkpain0.Checked = True
                        Case "1"
                            chkpain1.Checked = True
                        Case "2"
                            chkpain2.Checked = True
                        Case "3"
                            chkpain3.Checked = True
                        Case "4"
                            chkpain4.Checked = True
                        Case "5"
                            chkpain5.Checked = True
                        Case "6"
                            chkpain6.Checked = True
                        Case "7"
                            chkpain7.Checked = True
                        Case "8"
                            chkpain8.Checked = True
                        Case "9"
                            chkpain9.Checked = True
                        Case "10"
                            chkpain10.Checked = True
                    End Select
                End If
                If IsDBNull(dr("Ipc_Pain")) = False Then
                    If dr("Ipc_Pain") = "Y" Then
                        rbtnlPresenceofPain.SelectedValue = "0"
                        _genFun.RunScript(Me, "$('#div_PainAssess :input').prop('disabled', false);$('#div_painscore :input').prop('disabled', false);", True)
                    ElseIf dr("Ipc_Pain") = "N" Then
                        rbtnlPresenceofPain.SelectedValue = "1"
                        _genFun.RunScript(Me, "$('#div_PainAssess :input').prop('disabled', true);$('#div_painscore :input').prop('disabled', true);", False)
                    Else
                        rbtnlPresenceofPain.SelectedValue = "2"
                        _genFun.RunScript(Me, "$('#div_PainAssess :input').prop('disabled', true);$('#div_painscore :input').prop('disabled', true);", True)
                    End If
                Else
                    _genFun.RunScript(Me, "$('#div_PainAssess :input').prop('disabled', true);$('#div_painscore :input').prop('disabled', true);", True)
                End If
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Loads one assessment and its pain sites, then binds the sites to the grid with intensity
    ''' labels; when Resultset is not "PrevHistory", the assessment header also goes through
    ''' LoadValuestoControls. PrevData reaches only the ER lookup, and IpnCnt is used only on the
    ''' inpatient path.
    ''' </summary>
    Public Sub LoadPrevNextAssessments(ENT_date As DateTime, NaSlno As Integer, Optional PrevData As String = "", Optional PtNo As String = "", Optional DoCode As String = "", Optional IpnCnt As String = "")
        Dim dtAssessmentPrev As DataTable
        Dim dtPainAssessments As DataTable
        Dim Result_Edit As String

        Try
            If IsNothing(Request("IpNo")) = True And Request("IpNo") = "" And Request("EntryFrom") <> "NS" Then
                dtAssessmentPrev = _objCaredeskBLL.LoadPrevNextAssessments(ENT_date, NaSlno, PrevData, Request("pt_no"), Request("DoCode"), "ERASSESSMENT")
                ' With "Previous" the sites are those of the assessment found, not of NaSlno.
                dtPainAssessments = _objCaredeskBLL.GetPainAssessments(If(PrevData = "Previous" AndAlso dtAssessmentPrev.Rows.Count > 0, CInt(dtAssessmentPrev.Rows(0)("NA_SLNO")), NaSlno))
                ' Nothing is shown unless the assessment lookup returns a row; then the sites
                ' table is bound even when Resultset is "PrevHistory".
                If (dtAssessmentPrev IsNot Nothing AndAlso dtAssessmentPrev.Rows.Count > 0) Then
                    If (Resultset = "PrevHistory") Then

                    Else
                        LoadValuestoControls(dtAssessmentPrev)
                    End If

                    If dtAssessmentPrev IsNot Nothing Then
                        ' Edit blocking here compares the user code that GetNurseNotesOnDate
                        ' returns for NaSlno with the session user; an empty result leaves btnSave
                        ' as set before.
                        Result_Edit = _objCaredeskBLL.GetNurseNotesOnDate(Request("Pt_No"), Request("VisitNo"), NaSlno)
                        If hdnBlockEdit.Value = True AndAlso String.IsNullOrEmpty(Result_Edit) = False Then
                            If Result_Edit <> Session("UserCode") Then
                                btnSave.Enabled = False
                            Else
                                btnSave.Enabled = True
                            End If
                        End If
                        If (dtPainAssessments IsNot Nothing AndAlso dtPainAssessments.Rows.Count > 0) Then
                            Dim dr As DataRow
                            Dim intensitySlno As Object
                            ' The label column is added, then filled row by row: even intensities
                            ' get a word label and odd ones the bare digit, so 6 gives "6-Severe
                            ' Pain" and 7 gives "7"; a value outside 0 to 10 leaves the label
                            ' null. The footer's intensity list in RptrPainAssess_ItemDataBound
                            ' uses the same labels.
                            dtPainAssessments.Columns.Add(New DataColumn("NP_INTENSITYDESC"))
                            For Each dr In dtPainAssessments.Rows
                                intensitySlno = dr("NP_INTENSITY")
                                If intensitySlno = 0 Then
                                    dr("NP_INTENSITYDESC") = "0-No Pain"
                                ElseIf intensitySlno = 1 Then
                                    dr("NP_INTENSITYDESC") = "1"
                                ElseIf intensitySlno = 2 Then
                                    dr("NP_INTENSITYDESC") = "2-Mild Pain"
                                ElseIf intensitySlno = 3 Then
                                    dr("NP_INTENSITYDESC") = "3"
                                ElseIf intensitySlno = 4 Then
                                    dr("NP_INTENSITYDESC") = "4-Moderate Pain"
                                ElseIf intensitySlno = 5 Then
                                    dr("NP_INTENSITYDESC") = "5"
                                ElseIf intensitySlno = 6 Then
                                    dr("NP_INTENSITYDESC") = "6-Severe Pain"
                                ElseIf intensitySlno = 7 Then
                                    dr("NP_INTENSITYDESC") = "7"
                                ElseIf intensitySlno = 8 Then
                                    dr("NP_INTENSITYDESC") = "8-Very Severe Pain"
                                ElseIf intensitySlno = 9 Then
                                    dr("NP_INTENSITYDESC") = "9"
                                ElseIf intensitySlno = 10 Then
                                    dr("NP_INTENSITYDESC") = "10-Worst Possible Pain"
                                End If
                                dtPainAssessments.AcceptChanges()
                            Next
                            ' ItemCancel is added empty, so loaded rows start without the "C" mark
                            ' that RptrPainAssess_ItemDataBound hides and FillCareDeskDTO skips.
                            dtPainAssessments.Columns.Add("ItemCancel")
                            RptrPainAssess.DataSource = dtPainAssessments
                            RptrPainAssess.DataBind()
                        End If
                    End If

                End If
            Else
                ' The inpatient lookup takes the assessment number, IpNo, patient and count;
                ' IpnCnt arrives as a string, converted from the Integer LoadPatientDetails
                ' passes.
                dtAssessmentPrev = _objNursestnBLL.LoadAssessmentdetails(NaSlno, Request("Ipno"), Request("pt_no"), IpnCnt) 'ip assessments
                Dim strDyn As String = ""
                ' strDyn becomes "Y" only when DYN is "Y", DfcSlno is present and non-empty,
                ' Module is "NS" and SingleUse is "True"; otherwise it stays "" for
                ' GetIPPainAssessments.
                If Request("DYN") = "Y" AndAlso Not IsNothing(Request("DfcSlno")) AndAlso Request("DfcSlno") <> "" AndAlso Request("Module") = "NS" AndAlso Request("SingleUse") = "True" Then
                    strDyn = "Y"
                End If
                dtPainAssessments = _objNursestnBLL.GetIPPainAssessments(NaSlno, IpnCnt, strDyn)
                If (dtAssessmentPrev IsNot Nothing AndAlso dtAssessmentPrev.Rows.Count > 0) Then
                    If (Resultset = "PrevHistory") Then

                    Else
                        LoadValuestoControls(dtAssessmentPrev)
                    End If

                    If dtAssessmentPrev IsNot Nothing Then
                        Result_Edit = _objCaredeskBLL.GetNurseNotesOnDate(Request("Pt_No"), Request("VisitNo"), NaSlno)
                        If hdnBlockEdit.Value = True AndAlso String.IsNullOrEmpty(Result_Edit) = False Then
                            If Result_Edit <> Session("UserCode") Then
                                btnSave.Enabled = False
                            Else
                                btnSave.Enabled = True
                            End If
                        End If
                        If (dtPainAssessments IsNot Nothing AndAlso dtPainAssessments.Rows.Count > 0) Then
                            ' The inpatient site columns are renamed to the ER names so that one
                            ' repeater template binds both, with NCH_CODE becoming NP_CHAR. If any
                            ' of these six columns is absent, Columns(...) returns Nothing, the
                            ' rename throws, and the Catch leaves the grid unbound.
                            dtPainAssessments.Columns("IPC_INTENSITY").ColumnName = "NP_INTENSITY"
                            dtPainAssessments.Columns("IPC_LOCATION").ColumnName = "NP_location"
                            dtPainAssessments.Columns("IPC_FREQUENCY").ColumnName = "NP_FREQ"
                            dtPainAssessments.Columns("IPC_DURATION").ColumnName = "NP_DURATION"
                            dtPainAssessments.Columns("NCH_CODE").ColumnName = "NP_CHAR"
                            dtPainAssessments.Columns("IPC_RADIATION").ColumnName = "NP_RADIATION"
                            Dim dr As DataRow

                            Dim intensitySlno As Object
                            dtPainAssessments.Columns.Add(New DataColumn("NP_INTENSITYDESC"))
                            For Each dr In dtPainAssessments.Rows
                                intensitySlno = dr("NP_INTENSITY")
                                If intensitySlno = 0 Then
                                    dr("NP_INTENSITYDESC") = "0-No Pain"
                                ElseIf intensitySlno = 1 Then
                                    dr("NP_INTENSITYDESC") = "1"
                                ElseIf intensitySlno = 2 Then
                                    dr("NP_INTENSITYDESC") = "2-Mild Pain"
                                ElseIf intensitySlno = 3 Then
                                    dr("NP_INTENSITYDESC") = "3"
                                ElseIf intensitySlno = 4 Then
                                    dr("NP_INTENSITYDESC") = "4-Moderate Pain"
                                ElseIf intensitySlno = 5 Then
                                    dr("NP_INTENSITYDESC") = "5"
                                ElseIf intensitySlno = 6 Then
                                    dr("NP_INTENSITYDESC") = "6-Severe Pain"
                                ElseIf intensitySlno = 7 Then
                                    dr("NP_INTENSITYDESC") = "7"
                                ElseIf intensitySlno = 8 Then
                                    dr("NP_INTENSITYDESC") = "8-Very Severe Pain"
                                ElseIf intensitySlno = 9 Then
                                    dr("NP_INTENSITYDESC") = "9"
                                ElseIf intensitySlno = 10 Then
                                    dr("NP_INTENSITYDESC") = "10-Worst Possible Pain"
                                End If
                                dtPainAssessments.AcceptChanges()
                            Next
                            dtPainAssessments.Columns.Add("ItemCancel")
                            RptrPainAssess.DataSource = dtPainAssessments
                            RptrPainAssess.DataBind()
                        End If
                    End If

                End If
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The dropdown's Parent must be the RepeaterItem itself for the cast to succeed. The value and
    ''' text go into footer hidden fields because AddRow reads those fields, not the dropdown, and
    ''' EditRow writes them back when a row is loaded for editing.
    ''' </summary>
    Public Sub ddlCharacter_OnSelectedIndexChanged(sender As Object, e As EventArgs)
        Dim selChar As DropDownList = CType(sender, DropDownList)
        Dim item As RepeaterItem = CType(selChar.Parent, RepeaterItem)
        Dim hidCharacter = CType(item.FindControl("hidfooterCharater"), HtmlInputHidden)
        hidCharacter.Value = selChar.SelectedItem.Value
        Dim hidCharacterdesc = CType(item.FindControl("hidfooterCharDesc"), HtmlInputHidden)
        hidCharacterdesc.Value = selChar.SelectedItem.Text
    End Sub

    ''' <summary>
    ''' Same pattern as the character handler; the text kept is the label, such as "4-Moderate
    ''' Pain", which AddRow stores as NP_INTENSITYDESC.
    ''' </summary>
    Public Sub ddlIntensity_OnSelectedIndexChanged(sender As Object, e As EventArgs)
        Dim ddlIntens As DropDownList = CType(sender, DropDownList)
        Dim item As RepeaterItem = CType(ddlIntens.Parent, RepeaterItem)
        Dim hidIntensity = CType(item.FindControl("hidFooterIntensity"), HtmlInputHidden)
        hidIntensity.Value = ddlIntens.SelectedItem.Value
        Dim hidIntensityDesc = CType(item.FindControl("hidfooterIntensitydesc"), HtmlInputHidden)
        hidIntensityDesc.Value = ddlIntens.SelectedItem.Text
    End Sub

    ''' <summary>
    ''' URL-encodes first so spaces and characters such as &amp; cannot split the query value, then
    ''' escapes the result for a JavaScript string, since it is placed inside the single-quoted URL
    ''' given to window.open. Example: "A B&amp;C" becomes "A+B%26C".
    ''' </summary>
    Private Function EncodeQueryValueForScript(value As String) As String
        Return System.Web.HttpUtility.JavaScriptStringEncode(System.Web.HttpUtility.UrlEncode(value))
    End Function

    ''' <summary>
    ''' Doubles single quotes for a DataTable.Select string literal, so a'b becomes a''b; Nothing
    ''' gives "", which matches only empty values.
    ''' </summary>
    Private Function EscapeFilterValue(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' The grid keeps no server-side table between postbacks: each command rebuilds dtResult from
    ''' the hidden fields of the rendered rows and rebinds it. On each rebuild slno is renumbered 1,
    ''' 2, 3 in row order, and cancelled rows stay in the table with ItemCancel "C".
    ''' </summary>
    Protected Sub RptrPainAssess_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs) Handles RptrPainAssess.ItemCommand

        Dim dtResult As New DataTable
        Dim intSlno As Integer = 0
        Dim dr As DataRow
        Dim GenFun As New GenFunction

        dtResult.Columns.Add("slno")
        dtResult.Columns.Add("NP_location")
        dtResult.Columns.Add("NP_INTENSITY")
        dtResult.Columns.Add("NP_INTENSITYDESC")
        dtResult.Columns.Add("NCH_CODE")
        dtResult.Columns.Add("NP_FREQ")
        dtResult.Columns.Add("NP_DURATION")
        dtResult.Columns.Add("NP_CHAR")
        dtResult.Columns.Add("NP_CHARDESC")
        dtResult.Columns.Add("NP_RADIATION")
        dtResult.Columns.Add("ItemCancel")
        dtResult.Columns.Add("DietOrder")
        dtResult.Columns.Add("IPN_CNT")

        Select Case e.CommandName
            Case "AddRow"

                ' The last control of the repeater is the footer item, and its first child serves
                ' as the lookup root for the footer's fields.
                Dim lastItem = RptrPainAssess.Controls(RptrPainAssess.Controls.Count - 1).Controls(0)

                ' The checks run in a fixed order and stop at the first failure with a single
                ' warning: location, intensity, frequency, duration, then character. Location,
                ' frequency and duration also reject whitespace-only values; intensity and
                ' character reject only "".
                If DirectCast(lastItem.FindControl("hdnFooterLocation"), HtmlInputHidden).Value = "" Or DirectCast(lastItem.FindControl("hdnFooterLocation"), HtmlInputHidden).Value.Trim.Length <= 0 Then
                    GenFun.RunScript(Me, "ShowError('Warning','Location not added');", False)
                    Exit Select
                End If

                If DirectCast(lastItem.FindControl("hidFooterIntensity"), HtmlInputHidden).Value = "" Then
                    GenFun.RunScript(Me, "ShowError('Warning','Intensity cannot be blank');", False)
                    Exit Select
                End If

                If DirectCast(lastItem.FindControl("hidFooterFrequency"), HtmlInputHidden).Value = "" Or DirectCast(lastItem.FindControl("hidFooterFrequency"), HtmlInputHidden).Value.Trim.Length <= 0 Then
                    GenFun.RunScript(Me, "ShowError('Warning','Frequency cannot be blank ');", False)
                    Exit Select
                End If

                If DirectCast(lastItem.FindControl("hidFooterDuration"), HtmlInputHidden).Value = "" Or DirectCast(lastItem.FindControl("hidFooterDuration"), HtmlInputHidden).Value.Trim.Length <= 0 Then
                    GenFun.RunScript(Me, "ShowError('Warning','Duration cannot be blank ');", False)
                    Exit Select
                End If

                If DirectCast(lastItem.FindControl("hidfooterCharater"), HtmlInputHidden).Value = "" Then
                    GenFun.RunScript(Me, "ShowError('Warning','Select character of pain ');", False)
                    Exit Select
                End If

                ' Releases the validation reference; the footer is looked up again below as
                ' footerItem after the existing rows are copied.
                lastItem = Nothing

                With Me.RptrPainAssess
                    dtResult.Clear()

                    ' Copies every rendered row, cancelled ones included, so the "C" mark survives
                    ' the rebind and the renumbering counts those rows too.
                    For Count As Integer = 0 To RptrPainAssess.Items.Count - 1
                        dr = dtResult.NewRow
                        intSlno = intSlno + 1
                        dr.Item("slno") = intSlno
                        dr.Item("NP_location") = CType(.Items(Count).FindControl("hdnPainLocation"), HtmlInputHidden).Value
                        dr.Item("NP_INTENSITY") = CType(.Items(Count).FindControl("hdnPainIntensity"), HtmlInputHidden).Value
                        dr.Item("NP_INTENSITYDESC") = CType(.Items(Count).FindControl("hdnpainintensityDesc"), HtmlInputHidden).Value
                        dr.Item("NP_FREQ") = CType(.Items(Count).FindControl("hdnPainFrequency"), HtmlInputHidden).Value
                        dr.Item("NP_DURATION") = CType(.Items(Count).FindControl("hdnPainDuration"), HtmlInputHidden).Value
                        dr.Item("NP_CHAR") = CType(.Items(Count).FindControl("hidPainCharacter"), HtmlInputHidden).Value
                        dr.Item("NP_RADIATION") = CType(.Items(Count).FindControl("hdnRadiation"), HtmlInputHidden).Value
                        dr.Item("ItemCancel") = CType(.Items(Count).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        dr.Item("NP_CHARDESC") = CType(.Items(Count).FindControl("hidPainCharDesc"), HtmlInputHidden).Value
                        dr.Item("IPN_CNT") = CType(.Items(Count).FindControl("hdnipncntlist"), HtmlInputHidden).Value
                        dtResult.Rows.Add(dr)

                    Next
                End With

                'Added for Save Row issue while click add button
                Dim footerItem = RptrPainAssess.Controls(RptrPainAssess.Controls.Count - 1).Controls(0)
                ' A hidFootItemSlno set by EditRow names a row of the rebuilt table, and that row
                ' is overwritten with the footer values. Otherwise a new row with the next slno is
                ' made, unless a row with the same location, intensity, duration and frequency
                ' exists; character and radiation are not part of that duplicate test.
                If dtResult.Select("slno='" + EscapeFilterValue(CType(footerItem.FindControl("hidFootItemSlno"), HtmlInputHidden).Value) + "'").Count <> 0 Then
                    dr = dtResult.Select("slno='" + EscapeFilterValue(CType(footerItem.FindControl("hidFootItemSlno"), HtmlInputHidden).Value) + "'").FirstOrDefault
                Else
                    If dtResult.Select("NP_location='" + EscapeFilterValue(CType(footerItem.FindControl("hdnFooterLocation"), HtmlInputHidden).Value) + "' AND NP_INTENSITY='" + EscapeFilterValue(CType(footerItem.FindControl("hidFooterIntensity"), HtmlInputHidden).Value) + "' AND NP_DURATION='" + EscapeFilterValue(CType(footerItem.FindControl("hidFooterDuration"), HtmlInputHidden).Value) + "' AND NP_FREQ='" + EscapeFilterValue(CType(footerItem.FindControl("hidFooterFrequency"), HtmlInputHidden).Value) + "' ").Count = 0 Then
                        dr = dtResult.NewRow
                        intSlno = intSlno + 1
                        dr.Item("slno") = intSlno
                    Else
                        GenFun.RunScript(Me, "ShowError('Warning','Pain details  already added');", False)
                        Exit Select
                    End If
                End If

                dr.Item("NP_location") = CType(footerItem.FindControl("hdnFooterLocation"), HtmlInputHidden).Value
                dr.Item("NP_INTENSITY") = CType(footerItem.FindControl("hidFooterIntensity"), HtmlInputHidden).Value
                dr.Item("NP_INTENSITYDESC") = CType(footerItem.FindControl("hidfooterIntensitydesc"), HtmlInputHidden).Value
                dr.Item("NP_FREQ") = CType(footerItem.FindControl("hidFooterFrequency"), HtmlInputHidden).Value
                dr.Item("NP_DURATION") = CType(footerItem.FindControl("hidFooterDuration"), HtmlInputHidden).Value
                dr.Item("NP_RADIATION") = CType(footerItem.FindControl("hidFooterRadiation"), HtmlInputHidden).Value
                dr.Item("ItemCancel") = CType(footerItem.FindControl("hidFooterItemCancel"), HtmlInputHidden).Value
                dr.Item("NP_CHAR") = CType(footerItem.FindControl("hidfooterCharater"), HtmlInputHidden).Value
                dr.Item("NP_CHARDESC") = CType(footerItem.FindControl("hidfooterCharDesc"), HtmlInputHidden).Value
                ' IPN_CNT is cleared for new and edited rows alike.
                dr.Item("IPN_CNT") = ""
                ' The row is added only when no row matches the footer values. An edited row is
                ' already in the table and now matches itself, so it is not added twice; a new row
                ' is still detached and unseen by Select. Example: editing slno 2 writes into row
                ' 2, Select finds it, and Add is skipped.
                If dtResult.Select("NP_location='" + EscapeFilterValue(CType(footerItem.FindControl("hdnFooterLocation"), HtmlInputHidden).Value) + "' AND NP_INTENSITY='" + EscapeFilterValue(CType(footerItem.FindControl("hidFooterIntensity"), HtmlInputHidden).Value) + "' AND NP_DURATION='" + EscapeFilterValue(CType(footerItem.FindControl("hidFooterDuration"), HtmlInputHidden).Value) + "' AND NP_FREQ='" + EscapeFilterValue(CType(footerItem.FindControl("hidFooterFrequency"), HtmlInputHidden).Value) + "' ").Count = 0 Then
                    dtResult.Rows.Add(dr)
                End If
                footerItem = Nothing
                ' The rebuilt table is bound, so the footer is recreated and focus is set on the
                ' last repeater control for the next entry.
                dtResult.AcceptChanges()
                RptrPainAssess.DataSource = dtResult
                RptrPainAssess.DataBind()
                RptrPainAssess.Controls(RptrPainAssess.Controls.Count - 1).Focus()
            ' EditRow only copies the chosen row into the footer's inputs and hidden fields and
            ' does not rebind, so the footer keeps those values for the next AddRow;
            ' hidFootItemSlno is what turns that AddRow into an update.
            Case "EditRow"
                With Me.RptrPainAssess

                    dtResult.Clear()
                    For Count As Integer = 0 To RptrPainAssess.Items.Count - 1

                        If e.CommandArgument = CType(.Items(Count).FindControl("hdnPainSlno"), HtmlInputHidden).Value Then
                            Dim lastItem = RptrPainAssess.Controls(RptrPainAssess.Controls.Count - 1).Controls(0)
                            CType(lastItem.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnPainSlno"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("hidFooterSerialNo"), HtmlInputHidden).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnPainSlno"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("txt_Location"), HtmlInputText).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnPainLocation"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("hdnFooterLocation"), HtmlInputHidden).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnPainLocation"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("ddlIntensity"), DropDownList).SelectedValue = CType(RptrPainAssess.Items(Count).FindControl("hdnPainIntensity"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("hidFooterIntensity"), HtmlInputHidden).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnPainIntensity"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("hidfooterIntensitydesc"), HtmlInputHidden).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnpainintensityDesc"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("txt_Frequency"), HtmlInputText).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnPainFrequency"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("hidFooterFrequency"), HtmlInputHidden).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnPainFrequency"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("txt_Duration"), HtmlInputText).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnPainDuration"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("hidFooterDuration"), HtmlInputHidden).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnPainDuration"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("hidFooterRadiation"), HtmlInputHidden).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnRadiation"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("ddlCharacter"), DropDownList).SelectedValue = CType(RptrPainAssess.Items(Count).FindControl("hidPainCharacter"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("hidfooterCharater"), HtmlInputHidden).Value = CType(RptrPainAssess.Items(Count).FindControl("hidPainCharacter"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("hidfooterCharDesc"), HtmlInputHidden).Value = CType(RptrPainAssess.Items(Count).FindControl("hidPainCharDesc"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("hidFooterItemCancel"), HtmlInputHidden).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("txt_Radiation"), HtmlInputText).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnRadiation"), HtmlInputHidden).Value
                            CType(lastItem.FindControl("hdnipncntlistfoot"), HtmlInputHidden).Value = CType(RptrPainAssess.Items(Count).FindControl("hdnipncntlist"), HtmlInputHidden).Value
                            lastItem = Nothing
                        End If

                    Next
                End With
            ' Delete is a soft delete: the row whose slno equals the command argument is kept but
            ' marked "C", which hides it in ItemDataBound and keeps it out of the lists
            ' FillCareDeskDTO builds. The argument is compared with the renumbered slno values 1
            ' to n.
            Case "DeleteRow"
                With Me.RptrPainAssess

                    dtResult.Clear()
                    For Count As Integer = 0 To RptrPainAssess.Items.Count - 1
                        dr = dtResult.NewRow
                        intSlno = intSlno + 1
                        dr.Item("slno") = intSlno
                        dr.Item("NP_location") = CType(.Items(Count).FindControl("hdnPainLocation"), HtmlInputHidden).Value
                        dr.Item("NP_FREQ") = CType(.Items(Count).FindControl("hdnPainFrequency"), HtmlInputHidden).Value
                        dr.Item("NP_INTENSITY") = CType(.Items(Count).FindControl("hdnPainIntensity"), HtmlInputHidden).Value
                        dr.Item("NP_INTENSITYDESC") = CType(.Items(Count).FindControl("hdnpainintensityDesc"), HtmlInputHidden).Value
                        dr.Item("NP_CHAR") = CType(.Items(Count).FindControl("hidPainCharacter"), HtmlInputHidden).Value
                        dr.Item("NP_CHARDESC") = CType(.Items(Count).FindControl("hidPainCharDesc"), HtmlInputHidden).Value
                        dr.Item("NP_DURATION") = CType(.Items(Count).FindControl("hdnPainDuration"), HtmlInputHidden).Value
                        dr.Item("NP_RADIATION") = CType(.Items(Count).FindControl("hdnRadiation"), HtmlInputHidden).Value
                        dr.Item("ItemCancel") = CType(.Items(Count).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        dr.Item("IPN_CNT") = CType(.Items(Count).FindControl("hdnipncntlist"), HtmlInputHidden).Value
                        dtResult.Rows.Add(dr)

                    Next

                End With
                dr = dtResult.Select("slno='" + EscapeFilterValue(e.CommandArgument.ToString) + "'").FirstOrDefault
                dr.Item("ItemCancel") = "C"
                dtResult.AcceptChanges()
                RptrPainAssess.DataSource = dtResult
                RptrPainAssess.DataBind()
        End Select
    End Sub

    ''' <summary>
    ''' The footer dropdowns are refilled on each bind. Characters come from GetPainAssesscharacters
    ''' with a blank entry of code 0 put first.
    ''' </summary>
    Protected Sub RptrPainAssess_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles RptrPainAssess.ItemDataBound
        If e.Item.ItemType = ListItemType.Footer Then
            Dim ddlCharacter = DirectCast(e.Item.FindControl("ddlCharacter"), DropDownList)
            If ddlCharacter IsNot Nothing Then
                Dim dtCharacter As New DataTable
                Dim dr As DataRow

                dtCharacter = _objCaredeskBLL.GetPainAssesscharacters

                dr = dtCharacter.NewRow()
                dr.Item("NCH_CODE") = 0
                dr.Item("NCH_DESC") = ""
                dtCharacter.Rows.InsertAt(dr, 0)

                ddlCharacter.DataSource = dtCharacter
                ddlCharacter.DataTextField = dtCharacter.Columns("NCH_DESC").ToString()
                ddlCharacter.DataValueField = dtCharacter.Columns("NCH_CODE").ToString()
                ddlCharacter.DataBind()

            End If

            Dim ddlIntensity = DirectCast(e.Item.FindControl("ddlIntensity"), DropDownList)
            If ddlIntensity IsNot Nothing Then
                Dim dtIntensity As New DataTable
                Dim dr As DataRow
                Dim drs As DataRow

                dtIntensity.Columns.Add("IntensityNo")
                dtIntensity.Columns.Add("IntensityDesc")

                ' DataRowCollection.InsertAt appends when the position is past the last row, so
                ' positions 1 to 11 on a table holding 0 to 10 rows build the list 0 to 10 in
                ' order. The blank row then goes to position 0, giving 12 entries with "" first,
                ' which AddRow rejects as a blank intensity.
                For p = 1 To 11
                    Dim i As Integer = p - 1
                    drs = dtIntensity.NewRow
                    drs.Item("IntensityNo") = i
                    If i = 0 Then
                        drs.Item("IntensityDesc") = "0-No Pain"
                    ElseIf i = 1 Then
                        drs.Item("IntensityDesc") = "1"
                    ElseIf i = 2 Then
                        drs.Item("IntensityDesc") = "2-Mild Pain"
                    ElseIf i = 3 Then
                        drs.Item("IntensityDesc") = "3"
                    ElseIf i = 4 Then
                        drs.Item("IntensityDesc") = "4-Moderate Pain"
                    ElseIf i = 5 Then
                        drs.Item("IntensityDesc") = "5"
                    ElseIf i = 6 Then
                        drs.Item("IntensityDesc") = "6-Severe Pain"
                    ElseIf i = 7 Then
                        drs.Item("IntensityDesc") = "7"
                    ElseIf i = 8 Then
                        drs.Item("IntensityDesc") = "8-Very Severe Pain"
                    ElseIf i = 9 Then
                        drs.Item("IntensityDesc") = "9"
                    ElseIf i = 10 Then
                        drs.Item("IntensityDesc") = "10-Worst Possible Pain"
                    End If
                    dtIntensity.Rows.InsertAt(drs, p)
                Next

                dr = dtIntensity.NewRow()
                dr.Item("IntensityNo") = ""
                dr.Item("IntensityDesc") = ""
                dtIntensity.Rows.InsertAt(dr, 0)

                ddlIntensity.DataSource = dtIntensity
                ddlIntensity.DataTextField = dtIntensity.Columns("IntensityDesc").ToString()
                ddlIntensity.DataValueField = dtIntensity.Columns("IntensityNo").ToString()
                ddlIntensity.DataBind()

            End If
        End If
        ' Rows that DeleteRow marked "C" stay in the repeater but are not rendered.
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hdnItemCancel"), HtmlInputHidden).Value = "C" Then
                e.Item.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills _objCareDeskdto on the ER path or _objAssessmentDto otherwise, adding pain sites only
    ''' when the selection is "0". btnSave_Click calls it only with selection "0" and a chosen
    ''' score, then saves the same DTO, so the path tests here and there must agree. An exception is
    ''' logged and not rethrown, so the save goes ahead with whatever was filled before it.
    ''' </summary>
    Public Sub FillCareDeskDTO()

        Dim _genFun As New GenFunction

        Try
            If IsNothing(Request("IpNo")) = True And Request("IpNo") = "" And Request("EntryFrom") <> "NS" Then
                'Add Assessment Pain Mode
                If Request("Pt_No").Length > 0 Then
                    _objCareDeskdto.MultiHospitalCode = Session("HoCode")

                    If Len(Request("IpNo")) > 0 Then
                        _genFun.ConvertToDate(Request("AdmitDate"), _objCareDeskdto.VisitDate, "dd/MM/yyyy")
                    Else
                        _genFun.ConvertToDate(Request("VisitDate"), _objCareDeskdto.VisitDate, "dd/MM/yyyy")
                    End If

                    _objCareDeskdto.PatientNo = Request("Pt_No")
                    _objCareDeskdto.DocCode = Request("DoCode")
                    _objCareDeskdto.UserCode = Session("UserCode").ToString
                    ' hdnPageMode, hdnNaCode and hdnNaSlno must hold integers for these CInt
                    ' calls; clearData, LoadPatientDetails and LoadValuestoControls set them.
                    _objCareDeskdto.PageMode = CInt(hdnPageMode.Value)
                    _objCareDeskdto.VisitStatus = Request("VisitStatus")

                    If Len(Request("IpNo")) > 0 Then
                        _objCareDeskdto.VisitSlNo = Request("IpNo")
                    Else
                        _objCareDeskdto.VisitSlNo = hdnVsSlno.Value
                    End If
                    _objCareDeskdto.NACode = CInt(hdnNaCode.Value)
                    _objCareDeskdto.NASlno = CInt(hdnNaSlno.Value)

                    ' ENT_DATE and EditDate are both taken from the current time through
                    ' ConvertToDate with the dd/MM/yyyy pattern.
                    _genFun.ConvertToDate(DateTime.Now.ToString(), _objCareDeskdto.ENT_DATE, "dd/MM/yyyy")
                    _genFun.ConvertToDate(DateTime.Now.ToString(), _objCareDeskdto.EditDate, "dd/MM/yyyy")

                    ' Selection "0" stores "Y" and "1" stores "N"; any other selection, an empty
                    ' one included, stores "", because the third test holds for every value.
                    If rbtnlPresenceofPain.SelectedValue = "0" Then
                        _objCareDeskdto.Pain = "Y"
                    ElseIf rbtnlPresenceofPain.SelectedValue = "1" Then
                        _objCareDeskdto.Pain = "N"
                    ElseIf Not rbtnlPresenceofPain.SelectedValue = "" Or Not rbtnlPresenceofPain.SelectedValue = "2" Then
                        _objCareDeskdto.Pain = ""
                    End If

                    _objCareDeskdto.PAIN_SCORE = getPainScore()

                    _objCareDeskdto.lstNursePain = New List(Of NurseAssesPain)

                    ' Sites are sent only with selection "0". Each row not marked "C" is numbered
                    ' from 1 in grid order, so rows A, B (cancelled) and C give NpSlno 1 and 2. An
                    ' empty character leaves NCHCode unset.
                    If rbtnlPresenceofPain.SelectedValue <> "2" AndAlso rbtnlPresenceofPain.SelectedValue <> "" Then
                        If rbtnlPresenceofPain.SelectedValue = 0 Then
                            Dim rptRow As Integer = 1
                            With Me.RptrPainAssess
                                For Count As Integer = 0 To RptrPainAssess.Items.Count - 1
                                    Dim _objNursePain As New NurseAssesPain
                                    If CType(.Items(Count).FindControl("hdnItemCancel"), HtmlInputHidden).Value <> "C" Then
                                        _objNursePain.NpLocation = CType(.Items(Count).FindControl("hdnPainLocation"), HtmlInputHidden).Value
                                        _objNursePain.NpIntensity = CType(.Items(Count).FindControl("hdnPainIntensity"), HtmlInputHidden).Value
                                        _objNursePain.NpFrequency = CType(.Items(Count).FindControl("hdnPainFrequency"), HtmlInputHidden).Value
                                        _objNursePain.NpDuration = CType(.Items(Count).FindControl("hdnPainDuration"), HtmlInputHidden).Value
                                        If CType(.Items(Count).FindControl("hidPainCharacter"), HtmlInputHidden).Value <> "" Then
                                            _objNursePain.NCHCode = CType(.Items(Count).FindControl("hidPainCharacter"), HtmlInputHidden).Value
                                        End If
                                        _objNursePain.NPRadiation = CType(.Items(Count).FindControl("hdnRadiation"), HtmlInputHidden).Value
                                        _objNursePain.NpSlno = rptRow
                                        _objCareDeskdto.lstNursePain.Add(_objNursePain)
                                        rptRow += 1
                                    End If
                                Next
                            End With
                        End If
                    End If

                End If

            Else  '**********IP Assessments Add Mode ********
                ' The inpatient DTO gets its keys from the session, the query string and the
                ' hidden fields set when the assessment was loaded; hdnNaSlno must hold an integer
                ' for CInt.
                _objAssessmentDto.Ho_code = Session("HoCode")
                _objAssessmentDto.PageMode = CInt(hdnPageMode.Value)

                _objAssessmentDto.PatientNo = Request("Pt_No")
                _objAssessmentDto.DocCode = Request("DoCode")
                _objAssessmentDto.UserCode = Session("UserCode").ToString
                _objAssessmentDto.IpNo = Request("IpNo") 'VisitNo
                _objAssessmentDto.ipnSlno = CInt(hdnNaSlno.Value)

                ' LoadPatientDetails leaves the count empty for an entry without one; that reads as 0.
                _objAssessmentDto.IpnCnt = CInt(Val(hdnIpnCnt.Value))

                ' Same mapping as on the ER path: "0" to "Y", "1" to "N", any other value to "".
                If rbtnlPresenceofPain.SelectedValue = "0" Then
                    _objAssessmentDto.Pain = "Y"
                ElseIf rbtnlPresenceofPain.SelectedValue = "1" Then
                    _objAssessmentDto.Pain = "N"
                ElseIf Not rbtnlPresenceofPain.SelectedValue = "" Or Not rbtnlPresenceofPain.SelectedValue = "2" Then
                    _objAssessmentDto.Pain = ""
                End If

                _objAssessmentDto.PAIN_SCORE = getPainScore()

                _objAssessmentDto.LstIpNursePain = New List(Of IpNurseAssesPain)

                If rbtnlPresenceofPain.SelectedValue <> "2" AndAlso rbtnlPresenceofPain.SelectedValue <> "" Then
                    If rbtnlPresenceofPain.SelectedValue = 0 Then
                        Dim rptRow As Integer = 1
                        With Me.RptrPainAssess
                            For Count As Integer = 0 To RptrPainAssess.Items.Count - 1
                                Dim _objIpNursePain As New IpNurseAssesPain
                                If CType(.Items(Count).FindControl("hdnItemCancel"), HtmlInputHidden).Value <> "C" Then
                                    _objIpNursePain.NpLocation = CType(.Items(Count).FindControl("hdnPainLocation"), HtmlInputHidden).Value
                                    _objIpNursePain.NpIntensity = CType(.Items(Count).FindControl("hdnPainIntensity"), HtmlInputHidden).Value
                                    _objIpNursePain.NpFrequency = CType(.Items(Count).FindControl("hdnPainFrequency"), HtmlInputHidden).Value
                                    _objIpNursePain.NpDuration = CType(.Items(Count).FindControl("hdnPainDuration"), HtmlInputHidden).Value
                                    If CType(.Items(Count).FindControl("hidPainCharacter"), HtmlInputHidden).Value <> "" Then
                                        _objIpNursePain.NCHCode = CType(.Items(Count).FindControl("hidPainCharacter"), HtmlInputHidden).Value
                                    End If
                                    _objIpNursePain.NPRadiation = CType(.Items(Count).FindControl("hdnRadiation"), HtmlInputHidden).Value
                                    ' Numbered like the ER list but stored as IPN_ORDER;
                                    ' ipncntlist carries each row's count from hdnipncntlist,
                                    ' which is empty for rows added through AddRow.
                                    _objIpNursePain.IPN_ORDER = rptRow
                                    _objIpNursePain.UserCode = Session("UserCode").ToString()
                                    _objIpNursePain.ipncntlist = CType(RptrPainAssess.Items(Count).FindControl("hdnipncntlist"), HtmlInputHidden).Value
                                    _objAssessmentDto.LstIpNursePain.Add(_objIpNursePain)
                                    rptRow += 1
                                End If
                            Next
                        End With
                    End If
                End If

            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    Protected Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Only selection "0" with a chosen score saves. "1" or "2" shows "No changes found" and
        ' disables the inputs again, and an empty selection does nothing.
        If rbtnlPresenceofPain.SelectedValue = "2" Or rbtnlPresenceofPain.SelectedValue = "1" Then
            _genFun.RunScript(Me, "ShowError('Warning','No changes found');", False)
            _genFun.RunScript(Me, "CheckPainType();", True)
            _genFun.RunScript(Me, "$('#div_PainAssess :input').prop('disabled', true);$('#div_painscore :input').prop('disabled', true);", True)
        ElseIf rbtnlPresenceofPain.SelectedValue = "0" AndAlso getPainScore() = "" Then
            _genFun.RunScript(Me, "ShowError('Warning','Please select pain score');", False)
            _genFun.RunScript(Me, "CheckPainType();", True)
            ' With no score the warning is shown, the site inputs are disabled and focus moves to
            ' the first input of the score div.
            _genFun.RunScript(Me, "$('#div_PainAssess :input').prop('disabled', true);$('#div_painscore :input').first().focus();", True)
        ElseIf rbtnlPresenceofPain.SelectedValue = "0" Then
            FillCareDeskDTO()

            ' Saves through the DTO that FillCareDeskDTO filled: the inpatient one unless the
            ' request takes the ER path there.
            If Not (IsNothing(Request("IpNo")) = True And Request("IpNo") = "" And Request("EntryFrom") <> "NS") Then
                If Request("Pt_No").Length > 0 Then
                    Dim result As Boolean = False
                    Dim strEdit As String = ""

                    ' strEdit is passed empty. On success the page reloads itself by script and
                    ' SetMode runs again on the server; a false result shows nothing.
                    result = _objNursestnBLL.SaveIpAssessments(_objAssessmentDto, "PAINASSESSMENT", strEdit)
                    If (result = True) Then
                        _genFun.RunScript(Me, "ShowError('Info','Data Saved');", False)
                        _genFun.RunScript(Me, "document.location.href = document.location.href;", False)
                        SetMode()
                    End If

                Else
                    _genFun.RunScript(Me, "ShowError('Error','Unable to save pain assessments');", False)
                End If
            Else
                If Request("Pt_No").Length > 0 Then
                    Dim result As Boolean = False
                    result = _objCaredeskBLL.SaveERCareDeskNote(_objCareDeskdto, Nothing, "PAINASSESSMENT")

                    If (result = True) Then
                        ' After an ER save the page reopens itself in the same window with NASLNO,
                        ' VisitDate, Pt_No, VisitNo and DoCode taken from the saved DTO; all but
                        ' NASLNO, an Integer, go through EncodeQueryValueForScript, so a Pt_No of
                        ' "A B" is written as "A+B". No IpNo is added, so the reopened page takes
                        ' the ER path again. A false result shows nothing.
                        _genFun.RunScript(Me, "window.open('PainAssessment.aspx?NASLNO=" + CStr(_objCareDeskdto.NASlno) + "&VisitDate=" + EncodeQueryValueForScript(_objCareDeskdto.VisitDate.ToString("dd/MM/yyyy")) + "&Pt_No=" + EncodeQueryValueForScript(_objCareDeskdto.PatientNo) + "&VisitNo=" + EncodeQueryValueForScript(_objCareDeskdto.VisitSlNo) + "&DoCode=" + EncodeQueryValueForScript(_objCareDeskdto.DocCode) + "','_self')", True)
                        _genFun.RunScript(Me, "ShowError('Info','Data Saved');", False)
                    End If
                Else
                    _genFun.RunScript(Me, "ShowError('Error','Unable to save pain assessments');", False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the form for a new entry within the same page: keys zeroed, visit number restored,
    ''' selection "2", hdnNewMode 0, empty grid, score boxes cleared and inputs disabled. SetMode is
    ''' not called, so no stored assessment is loaded again.
    ''' </summary>
    Public Sub btnNewClick(sender As Object, e As EventArgs)
        clearData()
        hdnVsSlno.Value = Request("VisitNo")
        rbtnlPresenceofPain.SelectedValue = "2"
        hdnNewMode.Value = 0
        fillGridPainAssess()
        LoadPainDiv()
        clearPain()
        If Request("EntryFrom") = "NS" Then
            Dim li = rbtnlPresenceofPain.Items.FindByValue("1")
            If li IsNot Nothing Then
                li.Attributes.Add("style", "display:none;")
            End If
            Dim li1 = rbtnlPresenceofPain.Items.FindByValue("2")
            If li1 IsNot Nothing Then
                li1.Attributes.Add("style", "display:none;")
            End If
        End If
        _genFun.RunScript(Me, "$('#div_PainAssess input,#div_PainAssess select').attr('disabled', 'disabled');$('#div_painscore input,#div_PainAssess select').attr('disabled', 'disabled');", True)
    End Sub

    ''' <summary>
    ''' Unchecks all eleven score boxes; LoadValuestoControls only ever checks boxes, so this is the
    ''' step that empties them before a new entry.
    ''' </summary>
    Public Sub clearPain()
        chkpain0.Checked = False
        chkpain1.Checked = False
        chkpain2.Checked = False
        chkpain3.Checked = False
        chkpain4.Checked = False
        chkpain5.Checked = False
        chkpain6.Checked = False
        chkpain7.Checked = False
        chkpain8.Checked = False
        chkpain9.Checked = False
        chkpain10.Checked = False
    End Sub

End Class
