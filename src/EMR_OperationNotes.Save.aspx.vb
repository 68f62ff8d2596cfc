Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.IO
Imports System.Web
Imports System.Web.Script.Services
Imports System.Web.Services
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Partial Class EMR_OperationNotes
    Inherits System.Web.UI.Page

#Region "Save Functions"

    ''' <summary>
    ''' Validates the form, copies every field and repeater row into an OperationNotesDto, and saves
    ''' the attached images through SaveImage. The whole note is then passed to SaveOperationNotes
    ''' together with the current note code, which is 0 for a new note. It returns False after a
    ''' failed check, a zero result or an exception, and True after a successful save.
    ''' </summary>
    Private Function OperationNoteSave() As Boolean
        Dim objOPNotesDto As New Cylaza.Mediware.CAS.Core.OperationNotesDto
        Dim objOPNotesBLL As New OperationNotesBLL
        Dim objGenClass As New GenFunction
        Dim EndTime As DateTime
        Dim StartTime As DateTime
        ' NullDate is never assigned, so empty start or end fields leave those DTO times with no
        ' value.
        Dim NullDate As Nullable(Of DateTime)
        Dim saveStatus As Long
        Dim objOPProcDtoList As New List(Of OPProceduresDto)
        Dim objOpNoteSurgeonDtoList As New List(Of OPNotesSurgeonDto)
        Dim objOpNotesAssistDtoList As New List(Of OPNotesAssistDto)
        Dim objOpNotesAnasthDtoList As New List(Of OPNotesAnasthDto)
        Dim objOpNotesAnasthTypeDtoList As New List(Of OPNotesAnasthTypeDto)
        Dim objOpNotesScrubDtoList As New List(Of OPNotesScrubDto)
        Dim objOpNotesCircDtoList As New List(Of OPNotesCircDto)
        Dim objOPNotesWoundDtoList As New List(Of OPNotesWoundDto)
        Dim objOPNOtesImplantsDtoList As New List(Of OPNotesImplantsDto)
        Try

            ' The Save button is turned back on at the start and again on every path that ends
            ' after a save attempt, so the button stays usable.
            Me.BtnSave.Disabled = False
            ' A surgery date and at least one surgeon row are required. Each check shows a
            ' warning, sets focus and returns False before anything is written.
            If TxtSurgeryDate.Value.Trim = "" Then
                RunScript("ShowError('Warning','Enter date of surgery.');", False)
                TxtSurgeryDate.Focus()
                RunScript("$('.ImgDraw').removeAttr('data-init');", True) 'New Draw
                Return False
            End If
            If rptSurgeon.Items.Count < 1 Then
                RunScript("ShowError('Warning','Select Surgeons.');", False)
                RunScript("$('.ImgDraw').removeAttr('data-init');", True) 'New Draw
                TxtSurgeon.Focus()
                Return False
            End If
            ' Sponge count and "by whom" must be filled together or left empty together. For
            ' example, count "5" with no name is rejected, and so is a name with no count.
            If txtSpongeCount.Value <> "" Then
                If txtSpongeWhom.Value = "" Then
                    RunScript("ShowError('Warning','Enter Sponge Count by Whom.');", False)
                    txtSpongeWhom.Focus()
                    Return False
                End If
            End If
            If txtSpongeWhom.Value <> "" Then
                If txtSpongeCount.Value = "" Then
                    RunScript("ShowError('Warning','Enter Sponge Count.');", False)
                    txtSpongeCount.Focus()
                    Return False
                End If
            End If

            ' Prepared-by text typed without picking an entry leaves the hidden code empty and is
            ' rejected. An empty text with an empty code passes.
            If hidPreparedByCode.Value = "" Then
                If TxtPreparedBy.Value <> "" Then
                    objOPNotesDto.PREP_BY = hidPreparedByCode.Value
                    RunScript("ShowError('Warning','Enter valid prepared by information.');", False)
                    TxtPreparedBy.Focus()
                    Return False
                End If
            End If

            '==Properties values from page to DTO 
            objOPNotesDto.DO_CODE = Request("DoCode")
            objOPNotesDto.PT_NO = Request("Pt_No")
            objOPNotesDto.IP_NO = Request("IPNo")
            objOPNotesDto.DEPT_CODE = ""
            objOPNotesDto.US_CODE = Session("usercode")
            objOPNotesDto.OPIP = Request("OPIP")
            ' The parsed date comes back through ConvertToDate's second argument, as the StartTime
            ' and EndTime calls below show by reading their variables afterwards.
            objGenClass.ConvertToDate(TxtSurgeryDate.Value, objOPNotesDto.OT_DATE, "dd/MM/yyyy")


            If TxtStartDate.Value <> "" Then
                objGenClass.ConvertToDate(TxtStartDate.Value, StartTime, "dd/MM/yyyy hh:mm tt")
                objOPNotesDto.OTSTARTTIME = StartTime
            Else
                objOPNotesDto.OTSTARTTIME = NullDate
            End If
            If TxtEndDate.Value <> "" Then
                objGenClass.ConvertToDate(TxtEndDate.Value, EndTime, "dd/MM/yyyy hh:mm tt")
                objOPNotesDto.OTENDTIME = EndTime
            Else
                objOPNotesDto.OTENDTIME = NullDate
            End If

            ' Val turns an empty or non-numeric entry into 0 and reads leading digits only, so "12
            ' ml" gives 12.
            objOPNotesDto.ESTBLOODLOSS = Val(TxtBloodLose.Value)
            objOPNotesDto.BLOODTRUNITS = Val(TxtTransfused.Value)
            objOPNotesDto.BG_ALIAS = CmbBloodgroup.Value
            objOPNotesDto.SPEC_CODE = ""
            objOPNotesDto.SENTOBIOPSYYESNO = IIf(OptBiopsyYes.Checked, "Y", "N")
            objOPNotesDto.FROZENSECTIONYESNO = IIf(OptFrozenYes.Checked, "Y", "N")
            objOPNotesDto.INTRA_CODE = Val(CmbIntraOperative.Value)
            ' The tourniquet times are parsed only when Yes is picked. Otherwise STARTTOUNIQUET
            ' and ENDTOURNIQUET keep their default values.
            If OptTourniquetYes.Checked = True Then
                objGenClass.ConvertToDate(TxtStartTourn.Value, objOPNotesDto.STARTTOUNIQUET, "dd/MM/yyyy hh:mm tt")
                objGenClass.ConvertToDate(TxtEndTourn.Value, objOPNotesDto.ENDTOURNIQUET, "dd/MM/yyyy hh:mm tt")
            End If

            objOPNotesDto.POS_CODE = Val(CmbPosition.Value)

            If Request("PageFor") = Nothing Then
                ' Single quotes are doubled before the text reaches OperationNotesBLL, so O'Neil
                ' is passed on as O''Neil.
                objOPNotesDto.DESC_PROC = txtDescription.Value.Replace("'", "''")
            Else
                objOPNotesDto.DESC_PROC = ""
            End If

            objOPNotesDto.OPER_FINDINGS = TxtOpFindings.Value.Replace("'", "''")
            objOPNotesDto.DRES_CODE = Val(CmbDressings.Value)
            objOPNotesDto.DRAINTYPE_CODE = Val(CmbDrainType.Value)
            objOPNotesDto.DRAIN_NO = Val(TxtNoDrain.Value)
            objOPNotesDto.OtTableCode = Val(CmbOttable.Value)
            objOPNotesDto.SUTUREDTOSKINYESNO = IIf(OptSuturedYes.Checked, "Y", "N")
            objOPNotesDto.SPONGECHECKYESNO = IIf(ChkSponge.Checked, "Y", "N")
            objOPNotesDto.SpongeCount = Val(txtSpongeCount.Value)
            objOPNotesDto.SpongeWhome = txtSpongeWhom.Value.Replace("'", "''")
            objOPNotesDto.RECOVER_CODE = Val(CmbRecovery.Value)
            objOPNotesDto.RT_CODE = CmbTransfer.Value
            objOPNotesDto.SPECI_CODE = Val(CmbSpecimens.Value)
            objOPNotesDto.PREP_BY = hidPreparedByCode.Value
            objOPNotesDto.CULTUREYESNO = IIf(OptCultureYes.Checked, "Y", "N")
            objOPNotesDto.OTHERADV = ""
            objOPNotesDto.REMARKS = txtRemarks.Value.Replace("'", "''")
            '=======For Knee Operation=====
            objOPNotesDto.FATPAD = IIf(ChkFat.Checked, "Y", "N")
            ' Each of these pairs gives three states: "Y" for done, "N" for not done, and "" when
            ' neither option is checked.
            objOPNotesDto.FATPADDN = (IIf(optFatdone.Checked, "Y", IIf(optFatNotdone.Checked, "N", "")))
            objOPNotesDto.KLEBISH = (IIf(ChkKlebish.Checked, "Y", "N"))
            objOPNotesDto.KLEBISHDN = (IIf(OptKlebishDone.Checked, "Y", IIf(OptKlebishNotDone.Checked, "N", "")))
            objOPNotesDto.PATELLAR = (IIf(ChkPatellar.Checked, "Y", "N"))
            objOPNotesDto.PATELLARDN = (IIf(OptPatellarDone.Checked, "Y", IIf(OptPatellarNotDone.Checked, "N", "")))
            objOPNotesDto.LATERALREL = (IIf(ChkLateral.Checked, "Y", "N"))
            objOPNotesDto.LATERALRELDN = (IIf(OptLateralDone.Checked, "Y", IIf(OptLateralNotDone.Checked, "N", "")))
            objOPNotesDto.GUTTERS = (IIf(ChkGutters.Checked, "Y", "N"))
            objOPNotesDto.GUTTERSDN = TxtGutters.Value.Replace("'", "''")
            objOPNotesDto.ACL = (IIf(ChkACL.Checked, "Y", "N"))
            objOPNotesDto.ACLDN = txtACL.Value.Replace("'", "''")
            objOPNotesDto.LATERALMENI = (IIf(ChkMeniscus.Checked, "Y", "N"))
            objOPNotesDto.LATERALMENIDN = TxtMeniscus.Value.Replace("'", "''")
            objOPNotesDto.LOOSE = (IIf(ChkBodies.Checked, "Y", "N"))
            objOPNotesDto.LOOSEDN = TxtBodies.Value.Replace("'", "''")
            objOPNotesDto.TOURNIQUETDURN = Val(TxtDuration.Value)
            objOPNotesDto.ADMBED = (IIf(ChkAdmitted.Checked, "Y", "N"))
            objOPNotesDto.POSTOPER = txtPostOpDiagnosis.Value.Replace("'", "''")
            objOPNotesDto.APPROACHINCISION = txtApproach.Value.Replace("'", "''")
            ' GI pages take the procedure from the GI box and record "GI" as the entry source.
            ' Every other page uses the general box and an empty source.
            If Request("PageFor") <> Nothing AndAlso Request("PageFor").ToString = "GI" Then
                objOPNotesDto.OPRPROCEDURE = txtOpProcedureGI.Value.Replace("'", "''")
                objOPNotesDto.ONC_ENTRYFROM = Request("PageFor")
            Else
                objOPNotesDto.OPRPROCEDURE = txtOpProcedure.Value.Replace("'", "''")
                objOPNotesDto.ONC_ENTRYFROM = ""
            End If

            objOPNotesDto.PREOPER = txtPreOpDiagnosis.Value.Replace("'", "''")
            objOPNotesDto.TOURNIQUET = IIf(OptTourniquetYes.Checked, "Y", "N")
            objOPNotesDto.COURSESURG = TxtCourseSurgery.Value.Replace("'", "''")
            ' Format 1 overwrites six fields set above with the procedure-format boxes, so this
            ' block must stay after those assignments.
            If hdnOperationFormat.Value = "1" Then
                objOPNotesDto.OPRPROCEDURE = txtProcOpProcedure.Value.Replace("'", "''")
                objOPNotesDto.DESC_PROC = txtProcSurgeryDescription.Value.Replace("'", "''")
                objOPNotesDto.POSTOPER = txtProcPostOpDiagnosis.Value.Replace("'", "''")
                objOPNotesDto.OPER_FINDINGS = TxtProcOpFindings.Value.Replace("'", "''")
                objOPNotesDto.PostOPInstructions = txtpostopInstructions.Value.Replace("'", "''")
                objOPNotesDto.PREOPER = txtPreOpDiagnosisFormat1.Value.Replace("'", "''")
            End If
            '==Surgeon List=== 
            Dim surgeonRpt As Repeater = rptSurgeon
            ' slno is the zero-based repeater index, so each list keeps its on-screen order.
            For lD As Integer = 0 To rptSurgeon.Items.Count - 1
                Dim objSurgeonList As New OPNotesSurgeonDto
                objSurgeonList.slno = lD
                objSurgeonList.asst_code = CType(surgeonRpt.Items.Item(lD).FindControl("rptSurgeonCode"), HtmlInputHidden).Value
                objSurgeonList.asst_name = CType(surgeonRpt.Items.Item(lD).FindControl("lblSurgeon"), Label).Text
                objSurgeonList.SURGASST = 2
                objSurgeonList.us_code = objOPNotesDto.US_CODE
                objOpNoteSurgeonDtoList.Add(objSurgeonList)
            Next lD
            surgeonRpt = Nothing

            '==Assitant List
            Dim assistantRpt As Repeater = RptAssistants
            For lD As Integer = 0 To RptAssistants.Items.Count - 1
                Dim objAssistantList As New OPNotesAssistDto
                objAssistantList.slno = lD
                objAssistantList.asst_code = CType(assistantRpt.Items.Item(lD).FindControl("rptAssistantsCode"), HtmlInputHidden).Value
                objAssistantList.asst_name = CType(assistantRpt.Items.Item(lD).FindControl("lblAssistants"), Label).Text
                objAssistantList.SURGASST = 3
                objAssistantList.us_code = objOPNotesDto.US_CODE
                objOpNotesAssistDtoList.Add(objAssistantList)
            Next lD
            assistantRpt = Nothing

            '==Anaesthasiologist List
            Dim anaesRpt As Repeater = RptAnaesthasiologist
            For lD As Integer = 0 To RptAnaesthasiologist.Items.Count - 1
                Dim objanaesthasiologistList As New OPNotesAnasthDto
                objanaesthasiologistList.slno = lD
                objanaesthasiologistList.aneasth_code = CType(anaesRpt.Items.Item(lD).FindControl("rptAnaesthasiologistCode"), HtmlInputHidden).Value
                objanaesthasiologistList.aneasth_name = CType(anaesRpt.Items.Item(lD).FindControl("lblAnaesthasiologist"), Label).Text
                objanaesthasiologistList.us_code = objOPNotesDto.US_CODE
                objOpNotesAnasthDtoList.Add(objanaesthasiologistList)
            Next lD
            anaesRpt = Nothing
            '==Anaesthasia List
            Dim anasthasiaRpt As Repeater = RptAnaesthasia
            For lD As Integer = 0 To RptAnaesthasia.Items.Count - 1
                Dim objanaesthasiaList As New OPNotesAnasthTypeDto
                objanaesthasiaList.slno = lD
                objanaesthasiaList.AS_CODE = CType(anasthasiaRpt.Items.Item(lD).FindControl("rptAnaesthasiaCode"), HtmlInputHidden).Value
                objanaesthasiaList.us_code = objOPNotesDto.US_CODE
                objOpNotesAnasthTypeDtoList.Add(objanaesthasiaList)
            Next lD
            anasthasiaRpt = Nothing
            '==Scrub List
            Dim scrubRpt As Repeater = RptScrub
            For lD As Integer = 0 To RptScrub.Items.Count - 1
                Dim objscrubList As New OPNotesScrubDto
                objscrubList.slno = lD
                objscrubList.SCRUBNURSECODE = CType(scrubRpt.Items.Item(lD).FindControl("rptScrubNurseCode"), HtmlInputHidden).Value
                objscrubList.SCRUBNURSENAME = CType(scrubRpt.Items.Item(lD).FindControl("lblScrub"), Label).Text

                objscrubList.us_code = objOPNotesDto.US_CODE
                objOpNotesScrubDtoList.Add(objscrubList)
            Next lD
            scrubRpt = Nothing
            '==Circulating List
            Dim circRpt As Repeater = RptCirc
            For lD As Integer = 0 To RptCirc.Items.Count - 1
                Dim objcircList As New OPNotesCircDto
                objcircList.slno = lD
                objcircList.CIRCULATINGCODE = CType(circRpt.Items.Item(lD).FindControl("rptCirculatingCode"), HtmlInputHidden).Value
                objcircList.CIRCULATINGENAME = CType(circRpt.Items.Item(lD).FindControl("lblCirc"), Label).Text
                objcircList.us_code = objOPNotesDto.US_CODE
                objOpNotesCircDtoList.Add(objcircList)
            Next lD
            circRpt = Nothing
            '==Wound List
            Dim WoundRpt As Repeater = RptWound
            For lD As Integer = 0 To RptWound.Items.Count - 1
                Dim objWoundList As New OPNotesWoundDto
                objWoundList.slno = lD
                objWoundList.SM_CODE = CType(WoundRpt.Items.Item(lD).FindControl("RptStutureCode"), HtmlInputHidden).Value
                objWoundList.WO_CODE = CType(WoundRpt.Items.Item(lD).FindControl("rptWoundCode"), HtmlInputHidden).Value
                objWoundList.us_code = objOPNotesDto.US_CODE
                objOPNotesWoundDtoList.Add(objWoundList)
            Next lD
            ' The wound and suture entry boxes are blanked once their rows have been collected.
            TxtWound.Value = ""
            TxtStuture.Value = ""
            WoundRpt = Nothing

            '==Implants List
            Dim ImplantsRpt As Repeater = RptImplants
            For lD As Integer = 0 To RptImplants.Items.Count - 1
                Dim objImplantsList As New OPNotesImplantsDto
                objImplantsList.slno = lD
                objImplantsList.IMPLANT_CODE = CType(ImplantsRpt.Items.Item(lD).FindControl("rptImplantsCode"), HtmlInputHidden).Value
                ' Implant description, size and count have their quotes doubled; the implant code
                ' does not.
                objImplantsList.itc_desc = CType(ImplantsRpt.Items.Item(lD).FindControl("lblImplants"), Label).Text.Replace("'", "''")
                objImplantsList.SIZES = CType(ImplantsRpt.Items.Item(lD).FindControl("LblImplantsSize"), Label).Text.Replace("'", "''")
                objImplantsList.ImplantsNo = CType(ImplantsRpt.Items.Item(lD).FindControl("LblImplantsNo"), Label).Text.Replace("'", "''")
                objImplantsList.us_code = objOPNotesDto.US_CODE
                objOPNOtesImplantsDtoList.Add(objImplantsList)
            Next lD
            ImplantsRpt = Nothing

            Dim HdrRpt As Repeater = Me.RptTestStatusMainList
            ' Only ticked procedures are sent. opn_SLNO keeps the repeater index, so ticking rows
            ' 0 and 2 sends 0 and 2 with no renumbering.
            For lD As Integer = 0 To Me.RptTestStatusMainList.Items.Count - 1
                Dim objOpProcDto As New OPProceduresDto
                Dim checkSur As System.Web.UI.HtmlControls.HtmlInputCheckBox
                checkSur = CType(HdrRpt.Items(lD).FindControl("checkSur"), System.Web.UI.HtmlControls.HtmlInputCheckBox)
                If checkSur.Checked = True Then
                    objOpProcDto.opn_SLNO = lD
                    objOpProcDto.SR_CODE = CType(HdrRpt.Items(lD).FindControl("hdnsurCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    objOpProcDto.SR_SLNO = CType(HdrRpt.Items(lD).FindControl("hidSurno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    objOpProcDto.us_code = objOPNotesDto.US_CODE
                    objOPProcDtoList.Add(objOpProcDto)
                End If
            Next
            HdrRpt = Nothing

            objOPNotesDto.OPNotesSurgeonList = objOpNoteSurgeonDtoList
            objOPNotesDto.OPNotesAssistList = objOpNotesAssistDtoList
            objOPNotesDto.OPNotesScrubList = objOpNotesScrubDtoList
            objOPNotesDto.OPNotesCircList = objOpNotesCircDtoList
            objOPNotesDto.OPNotesanasthList = objOpNotesAnasthDtoList
            objOPNotesDto.OPNotesAnasthTypeList = objOpNotesAnasthTypeDtoList
            objOPNotesDto.OPNotesWoundList = objOPNotesWoundDtoList
            objOPNotesDto.OPNotesImplantsList = objOPNOtesImplantsDtoList
            objOPNotesDto.OPProcedureList = objOPProcDtoList

            ''======Image matters================
            Dim imageList As New List(Of OPImageDto)
            ' A row is saved only when it has drawing data or an image source. Hidden drawing data
            ' is preferred. Otherwise the img src is passed through SetImage first. SaveImage
            ' writes under the OPNOTEIMAGES category, and its return value becomes imagePath.
            For lD As Integer = 0 To rptImage.Items.Count - 1
                Dim objOPImageDto As New OPImageDto
                If (CType(rptImage.Items(lD).FindControl("hdnimagedata"), HtmlInputHidden).Value <> "") Or _
                    (CType(rptImage.Items(lD).FindControl("imgImagesData"), HtmlImage).Attributes("src") <> "") Then
                    If CType(rptImage.Items(lD).FindControl("hdnimagedata"), HtmlInputHidden).Value <> "" Then
                        objOPImageDto.imagePath = SaveImage(Request("Pt_No"), CType(rptImage.Items(lD).FindControl("hdnimagedata"), HtmlInputHidden).Value, CType(rptImage.Items(lD).FindControl("hdnFileName"), HtmlInputHidden).Value, "OPNOTEIMAGES")
                    Else
                        Dim strImgData = SetImage(CType(rptImage.Items(lD).FindControl("imgImagesData"), HtmlImage).Attributes("src"))
                        objOPImageDto.imagePath = SaveImage(Request("Pt_No"), strImgData, CType(rptImage.Items(lD).FindControl("hdnFileName"), HtmlInputHidden).Value, "OPNOTEIMAGES")
                    End If
                    objOPImageDto.PatientFileSize = "0"
                    objOPImageDto.PatientFileType = "Image"
                    ' An empty hidden image slno becomes 0 through Val.
                    objOPImageDto.imageSlno = Val(CType(rptImage.Items(lD).FindControl("hdnImageSlno"), HtmlInputHidden).Value)
                    imageList.Add(objOPImageDto)
                End If
            Next lD
            objOPNotesDto.OpImageList = imageList

            '=====Fro Save=============
            saveStatus = objOPNotesBLL.SaveOperationNotes(objOPNotesDto, Val(hidOPNoteCode.Value), tblMedi)
            ' saveStatus is a Long, so comparing with Nothing means comparing with 0; any non-zero
            ' result counts as success and becomes the note code. The dates list reloads before
            ' the new code is stored. LoadImages runs after it, so saved images are looked up
            ' under the returned code.
            If saveStatus <> Nothing Then
                RunScript("ShowError('Info','Data Saved Successfully');", False)
                hdnNew.Value = "E"
                LoadPreviousOPNotesDate()
                hidOPNoteCode.Value = saveStatus
                '========Image==========
                hdnChanged.Value = "0"
                LoadImages()
                RunScript("$('#hdnChanged').val('0')", True)
                RunScript("$('#btnPostOpOrder').removeAttr('disabled');", True)
                RunScript("$('.ImgDraw').removeAttr('data-init');", True) 'New Draw
                Me.BtnSave.Disabled = False
            Else
                ' A zero result from SaveOperationNotes shows the error and returns False without
                ' reloading the dates list or the images.
                RunScript("ShowError('Error','Failed to Save Operation Notes.');", False)
                Return False
            End If
        Catch ex As Exception
            ' The exception is logged with the method name and the request URL, then reported to
            ' the user as a failed save.
            objGenClass.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Save Operation Notes.');", False)
            Me.BtnSave.Disabled = False
            Return False
        End Try
        Return True
    End Function
#End Region

    ''' <summary>
    ''' The Boolean returned by OperationNoteSave is ignored here; all feedback reaches the user
    ''' through the scripts it registers.
    ''' </summary>
    Protected Sub BtnSave_ServerClick(sender As Object, e As EventArgs) Handles BtnSave.ServerClick
        OperationNoteSave()
    End Sub

End Class
