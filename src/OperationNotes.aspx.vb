' Runs the operation notes entry page. On the first request, Page_Load reads the query string,
' checks the session and loads the doctor's note format and department. It then fills every lookup
' dropdown with a blank first entry, loads earlier note dates and the current notes, and disables
' the edit buttons on the client. On later postbacks it only marks the form as changed. On every
' request, including postbacks, the PageFor value picks between two layouts, shown through server
' Visible flags and injected jQuery. FillMainRepeater is reached only when Surgery=Y and binds the
' patient's surgery list.
Imports System.IO
Imports System.Web
Imports System.Web.Script.Serialization
Imports Cylaza.Mediware.CAS.Core

Partial Public Class EMR_OperationNotes
    Inherits System.Web.UI.Page

    '''<summary>
    '''OptLateralNotDone control.
    '''</summary>
    Protected WithEvents OptLateralNotDone As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''ChkGutters control.
    '''</summary>
    Protected WithEvents ChkGutters As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''TxtGutters control.
    '''</summary>
    Protected WithEvents TxtGutters As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ChkACL control.
    '''</summary>
    Protected WithEvents ChkACL As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''txtACL control.
    '''</summary>
    Protected WithEvents txtACL As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ChkMeniscus control.
    '''</summary>
    Protected WithEvents ChkMeniscus As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''TxtMeniscus control.
    '''</summary>
    Protected WithEvents TxtMeniscus As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ChkBodies control.
    '''</summary>
    Protected WithEvents ChkBodies As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''TxtBodies control.
    '''</summary>
    Protected WithEvents TxtBodies As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''RemarksEntries control.
    '''</summary>
    Protected WithEvents RemarksEntries As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtRemarks control.
    '''</summary>
    Protected WithEvents txtRemarks As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''UpdatePanel5 control.
    '''</summary>
    Protected WithEvents UpdatePanel5 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''tab5 control.
    '''</summary>
    Protected WithEvents tab5 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtProcOpProcedure control.
    '''</summary>
    Protected WithEvents txtProcOpProcedure As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''Tr1 control.
    '''</summary>
    Protected WithEvents Tr1 As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''txtProcSurgeryDescription control.
    '''</summary>
    Protected WithEvents txtProcSurgeryDescription As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''Tr2 control.
    '''</summary>
    Protected WithEvents Tr2 As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''txtProcPostOpDiagnosis control.
    '''</summary>
    Protected WithEvents txtProcPostOpDiagnosis As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''TxtProcOpFindings control.
    '''</summary>
    Protected WithEvents TxtProcOpFindings As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''Tr3 control.
    '''</summary>
    Protected WithEvents Tr3 As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''txtPreOpDiagnosisFormat1 control.
    '''</summary>
    Protected WithEvents txtPreOpDiagnosisFormat1 As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''txtpostopInstructions control.
    '''</summary>
    Protected WithEvents txtpostopInstructions As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''Tr4 control.
    '''</summary>
    Protected WithEvents Tr4 As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''UpdatePanel8 control.
    '''</summary>
    Protected WithEvents UpdatePanel8 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''divTabProcedures control.
    '''</summary>
    Protected WithEvents divTabProcedures As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''rptImage control.
    '''</summary>
    Protected WithEvents rptImage As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''divFile control.
    '''</summary>
    Protected WithEvents divFile As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divFilename control.
    '''</summary>
    Protected WithEvents divFilename As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''btnImage control.
    '''</summary>
    Protected WithEvents btnImage As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hdnImageUrl control.
    '''</summary>
    Protected WithEvents hdnImageUrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''UpdatePanel7 control.
    '''</summary>
    Protected WithEvents UpdatePanel7 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''tab6 control.
    '''</summary>
    Protected WithEvents tab6 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''BtnNew control.
    '''</summary>
    Protected WithEvents BtnNew As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''BtnDelete control.
    '''</summary>
    Protected WithEvents BtnDelete As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''BtnPreview control.
    '''</summary>
    Protected WithEvents BtnPreview As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''BtnCancel control.
    '''</summary>
    Protected WithEvents BtnCancel As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''BtnSave control.
    '''</summary>
    Protected WithEvents BtnSave As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnRowClick control.
    '''</summary>
    Protected WithEvents btnRowClick As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnLoadDraw control.
    '''</summary>
    Protected WithEvents btnLoadDraw As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''UpdatePanel6 control.
    '''</summary>
    Protected WithEvents UpdatePanel6 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''divOperTemplates control.
    '''</summary>
    Protected WithEvents divOperTemplates As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''formOpNotes control.
    '''</summary>
    Protected WithEvents formOpNotes As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Handles every request. Lookup binding and note loading happen only when IsPostBack is False,
    ''' while the layout switch and the DrawStartPicker call after the If block run on postbacks
    ''' too. This keeps visibility and the client-side element moves in force each time the page is
    ''' rendered.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim _genFn As New GenFunction
        Dim _opt As New Cylaza.Mediware.CAS.Domain.OperationNotesBLL
        Dim _doc As New Cylaza.Mediware.CAS.Domain.DoctorBLL
        Dim _dt As New DataTable
        Dim deptcode As String = ""
        Dim _bloodBank As New Cylaza.Mediware.CAS.Domain.BloodBankBLL
        Dim _setDom As New Cylaza.Mediware.CAS.Domain.SettingsBLL
        Dim _docsettings As New Cylaza.Mediware.CAS.Core.DoctorSettingsDto

        ' Len returns 0 for a missing parameter as well as an empty one, so either case sets
        ' tblMedi to "Y".
        If Len(Request("TBLMEDI")) > 0 Then
            tblMedi = Request("TBLMEDI")
        Else
            tblMedi = "Y"
        End If

        ' The session check runs before any lookup or database call, on both first loads and
        ' postbacks.
        _genFn.CheckSession()

        If Not IsPostBack Then

            If Request("Surgery") = "Y" Then
                ' The surgery list is bound only on the first load and only when the Surgery
                ' parameter is exactly "Y".
                FillMainRepeater()
            End If

            ' The close button is shown only when the page is opened with CallFrom=CRD; any other
            ' value or no value hides it.
            If Request("CallFrom") = "CRD" Then
                DivRightCloseButton.Visible = True

            Else
                DivRightCloseButton.Visible = False
            End If
            CheckAttachRights()
            ' Settings are fetched with the raw DoCode parameter, even when it is absent. The note
            ' format is copied into a hidden field so client script can read which layout to use.
            _docsettings = _setDom.GetDoctorSettings(Request("DoCode"))
            hdnOperationFormat.Value = _docsettings.OperationNoteFormat
            ' Both tourniquet times default to the server's current time, with day before month
            ' and a 12-hour clock, so a quarter past two in the afternoon ends in "02:15 PM".
            TxtStartTourn.Value = DateTime.Now.ToString("dd/MM/yyyy hh:mm tt")
            TxtEndTourn.Value = DateTime.Now.ToString("dd/MM/yyyy hh:mm tt")

            ' VB compares a string with Nothing as an empty string, so this block is skipped when
            ' DoCode is missing or empty, and deptcode stays "".
            If Request("DoCode") <> Nothing Then
                deptcode = _doc.GetDoctorDepartment(Request("DoCode").ToString, True)
                hidDeptCode.Value = deptcode
            End If

            ' On first load, Cancel, Save and every .ForDisable element are disabled on the
            ' client, so editing stays blocked until client script enables it.
            RunScript(" $('#BtnCancel,#BtnSave,.ForDisable').attr('disabled', 'disabled');", True)

            'Fill Data on Load
            _dt = _opt.GetOTTable(Request("TBLMEDI"))
            ' The OT table list is fetched and its columns chosen from the raw TBLMEDI value, not
            ' from tblMedi. A missing parameter therefore takes the OT_desc branch even though
            ' tblMedi defaults to "Y".
            CmbOttable.DataSource = _dt
            If Request("TBLMEDI") = "Y" Then
                CmbOttable.DataTextField = "OTC_DESC"
                CmbOttable.DataValueField = "OT_CODE"
            Else
                CmbOttable.DataTextField = "OT_desc"
                CmbOttable.DataValueField = "OT_CODE"
            End If

            CmbOttable.DataBind()
            ' Inserting an empty item at index 0 and setting Value to "" makes each dropdown start
            ' with no choice. The same three steps follow every DataBind below.
            CmbOttable.Items.Insert(0, "")
            CmbOttable.Value = ""

            'Position
            _dt = _opt.GetPosition()
            CmbPosition.DataSource = _dt
            CmbPosition.DataTextField = "POS_DESC"
            CmbPosition.DataValueField = "POS_CODE"
            CmbPosition.DataBind()
            CmbPosition.Items.Insert(0, "")
            CmbPosition.Value = ""

            'IntraOperative investigation
            _dt = _opt.GetIntraOperativeInvgst()
            CmbIntraOperative.DataSource = _dt
            CmbIntraOperative.DataTextField = "INTRA_DESC"
            CmbIntraOperative.DataValueField = "INTRA_CODE"
            CmbIntraOperative.DataBind()
            CmbIntraOperative.Items.Insert(0, "")
            CmbIntraOperative.Value = ""

            ' When no department was resolved, an empty code is passed, so specimens and drain
            ' types are looked up with "" instead of a department.
            If deptcode <> "" Then
                _dt = _opt.GetSpecimens(deptcode)
            Else
                _dt = _opt.GetSpecimens("")
            End If
            CmbSpecimens.DataSource = _dt
            CmbSpecimens.DataTextField = "SPECI_DESC"
            CmbSpecimens.DataValueField = "SPECI_CODE"
            CmbSpecimens.DataBind()
            CmbSpecimens.Items.Insert(0, "")
            CmbSpecimens.Value = ""

            If deptcode <> "" Then
                _dt = _opt.GetDrainType(deptcode)
            Else
                _dt = _opt.GetDrainType("")
            End If

            CmbDrainType.DataSource = _dt
            CmbDrainType.DataTextField = "DRAINTYPE_DESC"
            CmbDrainType.DataValueField = "DRAINTYPE_CODE"
            CmbDrainType.DataBind()
            CmbDrainType.Items.Insert(0, "")
            CmbDrainType.Value = ""

            'Dressing
            _dt = _opt.GetDressings()

            CmbDressings.DataSource = _dt
            CmbDressings.DataTextField = "DRES_DESC"
            CmbDressings.DataValueField = "DRES_CODE"
            CmbDressings.DataBind()
            CmbDressings.Items.Insert(0, "")
            CmbDressings.Value = ""

            'Room type
            _dt = _opt.GetRoomType()

            CmbTransfer.DataSource = _dt
            CmbTransfer.DataTextField = "RTC_DESC"
            CmbTransfer.DataValueField = "RT_CODE"
            CmbTransfer.DataBind()
            CmbTransfer.Items.Insert(0, "")
            CmbTransfer.Value = ""

            'PostOperativeRecovery
            _dt = _opt.GetPostOperativeRecovery()

            CmbRecovery.DataSource = _dt
            CmbRecovery.DataTextField = "RECOVER_DESC"
            CmbRecovery.DataValueField = "RECOVER_CODE"
            CmbRecovery.DataBind()
            CmbRecovery.Items.Insert(0, "")
            CmbRecovery.Value = ""

            ' Text and value are both BGC_Alias, so the value posted back for a blood group is the
            ' alias itself, not a code.
            _dt = _bloodBank.GetBloodGroups("", "")
            CmbBloodgroup.DataSource = _dt
            CmbBloodgroup.DataTextField = "BGC_Alias"
            CmbBloodgroup.DataValueField = "BGC_Alias"
            CmbBloodgroup.DataBind()
            CmbBloodgroup.Items.Insert(0, "")
            CmbBloodgroup.Value = ""

            ' Earlier note dates are loaded before Load_OperationNotes, as the last steps of the
            ' first-load path, after all dropdowns are bound.
            LoadPreviousOPNotesDate()

            'Bind Details
            Load_OperationNotes()

        Else
            ' On a postback the change flag is set in two places: the server control, and by
            ' script, so the client value is also "1" after a partial update.
            hdnChanged.Value = "1"
            RunScript("$('#hdnChanged').val('1')", True)
        End If


        ' The GI layout is chosen only when PageFor is present and equals "GI". It hides the
        ' tourniquet, OT table, dressing, skin-suture, implant, remarks and general procedure
        ' rows, and shows the GI procedure rows instead.
        If Request("PageFor") <> Nothing AndAlso Request("PageFor").ToString = "GI" Then
            TblTourniquet.Visible = False
            TblTourniquetDurtn.Visible = False
            TblTrOTTbl.Visible = False
            TblTrDressings.Visible = False
            TdSuturdtoSkin.Visible = False
            TdSuturdtoSkinY.Visible = False
            TdSuturdtoSkinN.Visible = False
            DivImplantsUsed.Visible = False
            TrOpPrcd.Visible = False
            TrDesc.Visible = False

            trProcdHGI.Visible = True
            trProcdDGI.Visible = True
            RemarksEntries.Visible = False

            RunScript(" $('#DivWoundClosure').css('height', '150px');", True)
            'Move blood transfused

            RunScript(" var element = $('#TblBloodTrans').detach(); $('#DivLeftParent').append(element);", True)
            ' jQuery detach removes an element but keeps its data and event handlers, so appending
            ' it elsewhere moves the blood transfusion table and the right panel intact. The first
            ' move must run before the right panel is placed into TRBlood.
            RunScript(" var element2 = $('#RightDIV').detach(); $('#TRBlood').append(element2);", True)
            RunScript(" $('#TblSpeciman').attr('width', '75%');", True)
            ' These three width changes pass False as the second RunScript argument, unlike the
            ' surrounding calls, which pass True.
            RunScript(" $('#TxtBloodLose').css('width', '83%');", False)
            RunScript(" $('#TxtTransfused').css('width', '83%');", False)
            RunScript(" $('#CmbBloodgroup').css('width', '86%');", False)

            RunScript(" $('#txtPreOpDiagnosis').css('height', '65px');", True)
            RunScript(" $('#txtApproach').css('height', '65px');", True)
            RunScript(" $('#txtPostOpDiagnosis').css('height', '65px');", True)

        Else
            ' Outside GI mode the general procedure and description rows and the remarks section
            ' are shown. The right panel is pinned to the left edge with CSS.
            TrOpPrcd.Visible = True
            TrDesc.Visible = True
            trProcdHGI.Visible = False
            trProcdDGI.Visible = False
            RemarksEntries.Visible = True
            RunScript("$('#TxtOpFindings').css('height', '80px');", True)
            RunScript("$('#TxtCourseSurgery').css('height', '80px');", True)
            RunScript(" $('#RightDIV').css('left', '0px');", True)

        End If

        ' The picker setup script is queued last, after any layout scripts, on every request.
        RunScript("DrawStartPicker()", True)
    End Sub

    ''' <summary>
    ''' Loads surgeries for the hospital code in the session and the PT_NO patient number into the
    ''' main repeater. It toggles the no-data message to match.
    ''' </summary>
    Private Sub FillMainRepeater()
        Try
            Dim _surBll As New Cylaza.Mediware.CAS.Domain.TheaterBLL
            Dim _dtSur As New DataTable
            _dtSur = _surBll.GetSurgeryLists(Session("HoCode"), Request("PT_NO"))
            ' With rows, the repeater is bound and #divNoData hidden. With none, binding Nothing
            ' clears any earlier items, and the message is shown.
            If _dtSur.Rows.Count > 0 Then

                RptTestStatusMainList.DataSource = _dtSur
                RptTestStatusMainList.DataBind()
                _genFn.RunScript(Me, "$('#divNoData').hide();", True)
            Else
                RptTestStatusMainList.DataSource = Nothing
                RptTestStatusMainList.DataBind()
                _genFn.RunScript(Me, "$('#divNoData').show();", True)
            End If

        Catch ex As Exception
            ' Failures are logged with the method name, the message and the raw request URL. They
            ' are not rethrown, so Page_Load goes on filling the rest of the page after the error
            ' dialog is queued.
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

            _genFn.RunScript(Me, "ShowError('Error','Error On Load Repeater');", True)

        End Try

    End Sub


End Class
