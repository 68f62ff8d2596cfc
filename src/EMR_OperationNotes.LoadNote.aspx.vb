' Fills the operation-note form for one patient from a stored note, or clears the note code when
' none matches the request. A single lookup built from query-string values and the hidden note
' code returns the main row, whose columns are copied into text boxes, dropdowns, checkboxes and
' radio buttons. The note code from that row is then written back to the hidden field and used for
' nine sub-data lookups, each bound to its own repeater. Some fields are also styled through
' jQuery snippets passed to RunScript. Any exception is logged and ends the load early.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Web
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Web.Script.Serialization
Imports System.Drawing.Imaging
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Imports Cylaza.Mediware.CAS.Domain

Partial Public Class EMR_OperationNotes
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True when the note loads or is missing, and False when it fails part way, which
    ''' leaves the form partly filled.
    ''' </summary>
    Private Function Load_OperationNotes() As Boolean

        ' The business object does all database access here; one instance serves the main lookup
        ' and every sub-data lookup below.
        Dim objOperationNotesBLL As New Cylaza.Mediware.CAS.Domain.OperationNotesBLL()
        ' Dt is reused for every query in this method, so each later assignment replaces the
        ' earlier table.
        Dim Dt As New DataTable
        ' Used only by the Catch block to write the log entry.
        Dim objGenFun As GenFunction = New GenFunction
        Try
            ' The patient number, doctor code, OP/IP flag and the medi value come from the query
            ' string. Val turns the hidden note code into a number, so an empty field is passed as
            ' 0. The two empty strings and DateTime.MinValue fill the remaining filters.
            Dt = objOperationNotesBLL.GetOperationNotes(Request("pt_no"), Val(hidOPNoteCode.Value), Request("Docode"), "", Request("OPIP"), Request("TBLMEDI"), "", DateTime.MinValue)
            ' Only the first row is read; any further rows are ignored.
            If Dt.Rows.Count > 0 Then
                ' The hidden field takes the code from the loaded row, and every sub-data lookup
                ' below reads it back through Val, so this step must come before them.
                hidOPNoteCode.Value = Dt.Rows(0)("OTNOTE_CODE")
                ' The menu selector image is shown only when a note was found.
                RunScript("$('#imgMenuSelector').show();", True)
                TxtSurgeryDate.Value = Format(Dt.Rows(0)("OT_DATE"), "dd/MM/yyyy")
                ' Times use a 12-hour clock with an AM/PM marker, so 14:05 on 3 March 2024 becomes
                ' "03/03/2024 02:05 PM". A null time blanks the box.
                If IsDBNull(Dt.Rows(0)("OTSTARTTIME")) = False Then TxtStartDate.Value = Format(Dt.Rows(0)("OTSTARTTIME"), "dd/MM/yyyy hh:mm tt") Else TxtStartDate.Value = ""
                If IsDBNull(Dt.Rows(0)("OTENDTIME")) = False Then TxtEndDate.Value = Format(Dt.Rows(0)("OTENDTIME"), "dd/MM/yyyy hh:mm tt") Else TxtEndDate.Value = ""
                If IsDBNull(Dt.Rows(0)("ESTBLOODLOSS")) = False Then
                    ' The null test runs first, so the comparison only ever sees a value; a zero
                    ' shows as an empty box rather than "0".
                    If (Dt.Rows(0)("ESTBLOODLOSS") <> 0) Then
                        ' Keeps at most the first four characters of the number's text, the box's
                        ' MaxLength. For example, 250.5 gives "250." and the TrimEnd below gives
                        ' "250", 12345 gives "1234", and a shorter text such as 5 stays "5".
                        TxtBloodLose.Value = Left(Dt.Rows(0)("ESTBLOODLOSS").ToString, 4)
                        TxtBloodLose.Value = TxtBloodLose.Value.TrimEnd(".")
                    Else
                        TxtBloodLose.Value = ""
                    End If
                Else
                    TxtBloodLose.Value = ""
                End If
                If IsDBNull(Dt.Rows(0)("BLOODTRUNITS")) = False Then
                    If (Dt.Rows(0)("BLOODTRUNITS") <> 0) Then
                        ' Uses the same four-character cut and trailing-dot trim as the blood loss
                        ' box, so 2 stays "2" and 1.5 stays "1.5".
                        TxtTransfused.Value = Left(Dt.Rows(0)("BLOODTRUNITS").ToString, 4)
                        TxtTransfused.Value = TxtTransfused.Value.TrimEnd(".")
                    Else
                        TxtTransfused.Value = ""
                    End If
                Else
                    TxtTransfused.Value = ""
                End If


                If IsDBNull(Dt.Rows(0)("BG_ALIAS")) = False Then
                    ' The hidden blood group is set only when a non-empty alias is present;
                    ' otherwise it keeps whatever value it already had.
                    If (Dt.Rows(0)("BG_ALIAS") <> "") Then
                        CmbBloodgroup.Value = Dt.Rows(0)("BG_ALIAS")
                        hidBloodGroup.Value = Dt.Rows(0)("BG_ALIAS")
                    Else
                        CmbBloodgroup.Value = ""
                    End If
                Else
                    CmbBloodgroup.Value = ""
                End If
                ' Any value other than "Y" checks No, and both buttons are set explicitly, so
                ' exactly one of the pair ends up checked.
                If Dt.Rows(0)("SENTOBIOPSYYESNO") = "Y" Then OptBiopsyYes.Checked = True : OptBiopsyNo.Checked = False Else OptBiopsyNo.Checked = True : OptBiopsyYes.Checked = False
                If Dt.Rows(0)("FROZENSECTIONYESNO") = "Y" Then OptFrozenYes.Checked = True : OptFrozenNo.Checked = False Else OptFrozenNo.Checked = True : OptFrozenYes.Checked = False
                If IsDBNull(Dt.Rows(0)("INTRA_CODE")) = False Then
                    ' As with the other lookup codes, zero stands for no selection and leaves the
                    ' dropdown empty.
                    If (Dt.Rows(0)("INTRA_CODE") <> 0) Then
                        CmbIntraOperative.Value = Dt.Rows(0)("INTRA_CODE")
                    Else
                        CmbIntraOperative.Value = ""
                    End If
                Else
                    CmbIntraOperative.Value = ""
                End If

                ' The tourniquet start and end boxes have no Else branch, so a null time leaves
                ' the box at its current value.
                If IsDBNull(Dt.Rows(0)("STARTTOUNIQUET")) = False Then TxtStartTourn.Value = Format(Dt.Rows(0)("STARTTOUNIQUET"), "dd/MM/yyyy hh:mm tt")

                If IsDBNull(Dt.Rows(0)("ENDTOURNIQUET")) = False Then TxtEndTourn.Value = Format(Dt.Rows(0)("ENDTOURNIQUET"), "dd/MM/yyyy hh:mm tt")

                If IsDBNull(Dt.Rows(0)("POS_CODE")) = False Then
                    If (Dt.Rows(0)("POS_CODE") <> 0) Then
                        CmbPosition.Value = Dt.Rows(0)("POS_CODE")
                    Else
                        CmbPosition.Value = ""
                    End If
                Else
                    CmbPosition.Value = ""
                End If

                If IsDBNull(Dt.Rows(0)("ot_CODE")) = False Then
                    If (Dt.Rows(0)("ot_CODE") <> 0) Then

                        CmbOttable.Value = Dt.Rows(0)("ot_CODE")
                    Else
                        CmbOttable.Value = ""

                    End If
                Else
                    CmbOttable.Value = ""

                End If
                ' The free-text description and findings are copied as stored, and a null becomes
                ' an empty box.
                If IsDBNull(Dt.Rows(0)("DESC_PROC")) = False Then txtDescription.Value = Dt.Rows(0)("DESC_PROC") Else txtDescription.Value = ""
                If IsDBNull(Dt.Rows(0)("OPER_FINDINGS")) = False Then TxtOpFindings.Value = Dt.Rows(0)("OPER_FINDINGS") Else TxtOpFindings.Value = ""

                If IsDBNull(Dt.Rows(0)("DRES_CODE")) = False Then
                    If (Dt.Rows(0)("DRES_CODE") <> 0) Then
                        CmbDressings.Value = Dt.Rows(0)("DRES_CODE")

                    Else
                        CmbDressings.Value = ""

                    End If
                Else
                    CmbDressings.Value = ""

                End If

                If IsDBNull(Dt.Rows(0)("DRAINTYPE_CODE")) = False Then
                    If (Dt.Rows(0)("DRAINTYPE_CODE") <> 0) Then
                        CmbDrainType.Value = Dt.Rows(0)("DRAINTYPE_CODE")


                    Else
                        CmbDrainType.Value = ""


                    End If
                Else
                    CmbDrainType.Value = ""


                End If

                If IsDBNull(Dt.Rows(0)("DRAIN_NO")) = False Then
                    ' The drain count follows the same cut as blood loss, so 12345 shows as "1234"
                    ' and zero shows as blank.
                    If (Dt.Rows(0)("DRAIN_NO") <> 0) Then
                        TxtNoDrain.Value = Left(Dt.Rows(0)("DRAIN_NO").ToString, 4)
                        TxtNoDrain.Value = TxtNoDrain.Value.TrimEnd(".")
                    Else
                        TxtNoDrain.Value = ""
                    End If
                Else
                    TxtNoDrain.Value = ""
                End If




                ' Only a "Y" sets Sutured Yes; any other value leaves both sutured buttons as they
                ' are.
                If Dt.Rows(0)("SUTUREDTOSKINYESNO") = "Y" Then OptSuturedYes.Checked = True

                If Dt.Rows(0)("SPONGECHECKYESNO") = "Y" Then ChkSponge.Checked = True
                ' A sponge count of zero shows as an empty box, just like a null.
                If IsDBNull(Dt.Rows(0)("ONN_SpongeCount")) = False Then
                    If (Dt.Rows(0)("ONN_SpongeCount") <> 0) Then
                        txtSpongeCount.Value = Dt.Rows(0)("ONN_SpongeCount")

                    Else
                        txtSpongeCount.Value = ""

                    End If
                Else
                    txtSpongeCount.Value = ""

                End If


                If IsDBNull(Dt.Rows(0)("ONC_SpongeWhome")) = False Then txtSpongeWhom.Value = Dt.Rows(0)("ONC_SpongeWhome") Else txtSpongeWhom.Value = ""

                If IsDBNull(Dt.Rows(0)("RECOVER_CODE")) = False Then
                    If (Dt.Rows(0)("RECOVER_CODE") <> 0) Then
                        CmbRecovery.Value = Dt.Rows(0)("RECOVER_CODE")
                    Else
                        CmbRecovery.Value = ""
                    End If
                Else
                    CmbRecovery.Value = ""
                End If

                ' Unlike the other code lookups, a zero RT_CODE is assigned as it is rather than
                ' blanked; only null clears the dropdown.
                If IsDBNull(Dt.Rows(0)("RT_CODE")) = False Then

                    CmbTransfer.Value = Dt.Rows(0)("RT_CODE")

                Else
                    CmbTransfer.Value = ""

                End If


                If IsDBNull(Dt.Rows(0)("SPECI_CODE")) = False Then

                    ' Zero or null specimen codes both leave the dropdown with no selection.
                    If (Dt.Rows(0)("SPECI_CODE") <> 0) Then
                        CmbSpecimens.Value = Dt.Rows(0)("SPECI_CODE")

                    Else
                        CmbSpecimens.Value = ""

                    End If

                Else
                    CmbSpecimens.Value = ""

                End If

                ' A non-null preparer fills both the hidden doctor code and the visible name from
                ' Doc_Name; otherwise both are cleared.
                If IsDBNull(Dt.Rows(0)("PREP_BY")) = False Then hidPreparedByCode.Value = Dt.Rows(0)("PREP_BY") : TxtPreparedBy.Value = Dt.Rows(0)("Doc_Name") Else hidPreparedByCode.Value = "" : TxtPreparedBy.Value = ""


                ' As with biopsy and frozen section, only "Y" checks Yes, and the other button is
                ' unchecked so the pair stays exclusive.
                If Dt.Rows(0)("CULTUREYESNO") = "Y" Then OptCultureYes.Checked = True : OptCultureNo.Checked = False Else OptCultureNo.Checked = True : OptCultureYes.Checked = False
                If IsDBNull(Dt.Rows(0)("REMARKS")) = False Then txtRemarks.Value = Dt.Rows(0)("REMARKS") Else txtRemarks.Value = ""

                ' The fat pad, Klebish, patellar and lateral release groups share one pattern: the
                ' checkbox follows the flag column, and the matching "DN" column checks the Done
                ' radio only when it is "Y".
                If Dt.Rows(0)("FATPAD") = "Y" Then ChkFat.Checked = True : optFatdone.Disabled = False : optFatNotdone.Disabled = False Else ChkFat.Checked = False : optFatdone.Disabled = False : optFatNotdone.Disabled = False
                If IsDBNull(Dt.Rows(0)("FATPADDN")) = False Then
                    If Dt.Rows(0)("FATPADDN") = "Y" Then optFatdone.Checked = True
                End If

                If Dt.Rows(0)("KLEBISH") = "Y" Then ChkKlebish.Checked = True : OptKlebishDone.Disabled = False : OptKlebishNotDone.Disabled = False Else ChkKlebish.Checked = False : OptKlebishDone.Disabled = False : OptKlebishNotDone.Disabled = False
                If IsDBNull(Dt.Rows(0)("KLEBISHDN")) = False Then
                    If Dt.Rows(0)("KLEBISHDN") = "Y" Then OptKlebishDone.Checked = True
                End If

                If Dt.Rows(0)("PATELLAR") = "Y" Then ChkPatellar.Checked = True : OptPatellarDone.Disabled = False : OptPatellarNotDone.Disabled = False Else ChkPatellar.Checked = False : OptPatellarDone.Disabled = False : OptPatellarNotDone.Disabled = False
                If IsDBNull(Dt.Rows(0)("PATELLARDN")) = False Then
                    If Dt.Rows(0)("PATELLARDN") = "Y" Then OptPatellarDone.Checked = True
                End If

                If Dt.Rows(0)("LATERALREL") = "Y" Then ChkLateral.Checked = True : OptLateralDone.Disabled = False : OptLateralNotDone.Disabled = False Else ChkLateral.Checked = False : OptLateralDone.Disabled = False : OptLateralNotDone.Disabled = False
                If IsDBNull(Dt.Rows(0)("LATERALRELDN")) = False Then
                    If Dt.Rows(0)("LATERALRELDN") = "Y" Then OptLateralDone.Checked = True
                End If
                ' A "Y" enables the text box and strips its ClsText class on the client through
                ' jQuery. Any other value unchecks the box and clears the text.
                If Dt.Rows(0)("GUTTERS") = "Y" Then
                    ChkGutters.Checked = True : TxtGutters.Disabled = False
                    RunScript("$('#TxtGutters').removeClass('ClsText');", True)
                Else : ChkGutters.Checked = False : TxtGutters.Value = ""
                End If
                ' The text comes from GUTTERSDN whatever the flag was, so this step sets the final
                ' value of the box.
                If IsDBNull(Dt.Rows(0)("GUTTERSDN")) = False Then
                    TxtGutters.Value = Dt.Rows(0)("GUTTERSDN")
                Else
                    TxtGutters.Value = ""
                End If


                ' ACL, lateral meniscus and loose bodies repeat the gutters pattern: the flag
                ' enables and unstyles the box, and the matching "DN" column then sets its text.
                If Dt.Rows(0)("ACL") = "Y" Then
                    ChkACL.Checked = True : txtACL.Disabled = False
                    RunScript("$('#txtACL').removeClass('ClsText');", True)
                Else : ChkACL.Checked = False : txtACL.Value = ""
                End If
                If IsDBNull(Dt.Rows(0)("ACLDN")) = False Then
                    txtACL.Value = Dt.Rows(0)("ACLDN")
                Else
                    txtACL.Value = ""
                End If


                If Dt.Rows(0)("LATERALMENI") = "Y" Then
                    ChkMeniscus.Checked = True : TxtMeniscus.Disabled = False : RunScript("$('#TxtMeniscus').removeClass('ClsText');", True)
                Else : ChkMeniscus.Checked = False : TxtMeniscus.Value = ""
                End If
                If IsDBNull(Dt.Rows(0)("LATERALMENIDN")) = False Then
                    TxtMeniscus.Value = Dt.Rows(0)("LATERALMENIDN")
                Else
                    TxtMeniscus.Value = ""
                End If

                If Dt.Rows(0)("LOOSE") = "Y" Then
                    ChkBodies.Checked = True : TxtBodies.Disabled = False : RunScript("$('#TxtBodies').removeClass('ClsText');", True)
                Else : ChkBodies.Checked = False : TxtBodies.Value = ""
                End If
                If IsDBNull(Dt.Rows(0)("LOOSEDN")) = False Then
                    TxtBodies.Value = Dt.Rows(0)("LOOSEDN")
                Else
                    TxtBodies.Value = ""
                End If


                ' Val reads the leading number of the stored duration, and any non-zero result
                ' counts as true. So "45" checks the box and shows "45", while "0" or "" gives 0
                ' and clears both.
                If (Val(Dt.Rows(0)("TOURNIQUETDURN"))) Then
                    TxtDuration.Value = (Dt.Rows(0)("TOURNIQUETDURN"))
                    ChkDuration.Checked = True
                    RunScript("$('#TxtDuration').removeClass('ClsText');", True)

                Else : ChkDuration.Checked = False : TxtDuration.Value = ""
                End If

                ' Only "Y" marks the bed-admitted box; every other value unchecks it.
                If Dt.Rows(0)("ADMBED") = "Y" Then ChkAdmitted.Checked = True Else ChkAdmitted.Checked = False

                If IsDBNull(Dt.Rows(0)("POSTOPER")) = False Then txtPostOpDiagnosis.Value = Dt.Rows(0)("POSTOPER") Else txtPostOpDiagnosis.Value = ""
                If IsDBNull(Dt.Rows(0)("APPROACHINCISION")) = False Then txtApproach.Value = Dt.Rows(0)("APPROACHINCISION") Else txtApproach.Value = ""

                If IsDBNull(Dt.Rows(0)("OPRPROCEDURE")) = False Then
                    ' Comparing with Nothing treats an empty PageFor the same as a missing one.
                    ' Only "GI" sends the procedure to the GI box, and the other box is cleared so
                    ' just one of the two shows it.
                    If Request("PageFor") <> Nothing AndAlso Request("PageFor").ToString() = "GI" Then
                        txtOpProcedureGI.Value = Dt.Rows(0)("OPRPROCEDURE")
                        txtOpProcedure.Value = ""
                    Else
                        txtOpProcedure.Value = Dt.Rows(0)("OPRPROCEDURE")
                        txtOpProcedureGI.Value = ""
                    End If
                Else
                    txtOpProcedure.Value = ""
                    txtOpProcedureGI.Value = ""
                End If

                If IsDBNull(Dt.Rows(0)("PREOPER")) = False Then txtPreOpDiagnosis.Value = Dt.Rows(0)("PREOPER") Else txtPreOpDiagnosis.Value = ""
                ' Only "Y" checks Tourniquet Yes; otherwise the Yes button is unchecked and the No
                ' button is not touched here.
                If Dt.Rows(0)("TOURNIQUET") = "Y" Then OptTourniquetYes.Checked = True Else OptTourniquetYes.Checked = False
                If IsDBNull(Dt.Rows(0)("COURSESURG")) = False Then TxtCourseSurgery.Value = Dt.Rows(0)("COURSESURG") Else TxtCourseSurgery.Value = ""
                'Procedure
                If hdnOperationFormat.Value = "1" Then
                    ' In operation format "1" the same procedure, description, diagnosis and
                    ' findings columns are also copied into that layout's fields, together with
                    ' the post-op instructions.
                    If IsDBNull(Dt.Rows(0)("OPRPROCEDURE")) = False Then
                        txtProcOpProcedure.Value = Dt.Rows(0)("OPRPROCEDURE")
                    Else
                        txtProcOpProcedure.Value = ""
                    End If
                    If IsDBNull(Dt.Rows(0)("DESC_PROC")) = False Then
                        txtProcSurgeryDescription.Value = Dt.Rows(0)("DESC_PROC")
                    Else
                        txtProcSurgeryDescription.Value = ""
                    End If

                    If IsDBNull(Dt.Rows(0)("POSTOPER")) = False Then
                        txtProcPostOpDiagnosis.Value = Dt.Rows(0)("POSTOPER")
                    Else
                        txtProcPostOpDiagnosis.Value = ""
                    End If

                    If IsDBNull(Dt.Rows(0)("OPER_FINDINGS")) = False Then
                        TxtProcOpFindings.Value = Dt.Rows(0)("OPER_FINDINGS")
                    Else
                        TxtProcOpFindings.Value = ""
                    End If

                    If IsDBNull(Dt.Rows(0)("ONC_POSTOPINSTRUCTIONS")) = False Then
                        txtpostopInstructions.Value = Dt.Rows(0)("ONC_POSTOPINSTRUCTIONS")
                    Else
                        txtpostopInstructions.Value = ""
                    End If


                    If IsDBNull(Dt.Rows(0)("PREOPER")) = False Then
                        txtPreOpDiagnosisFormat1.Value = Dt.Rows(0)("PREOPER")
                    Else
                        txtPreOpDiagnosisFormat1.Value = ""
                    End If

                End If


                'Load Sub Datas

                'Surgeon
                Dt = objOperationNotesBLL.GetOperationNotesSubdatas("SU", Val(hidOPNoteCode.Value), "")
                ' Dt now holds the surgeon rows and the main row is gone, so any new field from
                ' the main row must be read before this sub-data section. Binding Nothing clears
                ' items left over from an earlier binding.
                If Dt.Rows.Count > 0 Then
                    rptSurgeon.DataSource = Dt
                    rptSurgeon.DataBind()
                Else
                    rptSurgeon.DataSource = Nothing
                    rptSurgeon.DataBind()
                End If

                'Assistants
                Dt = objOperationNotesBLL.GetOperationNotesSubdatas("AS", Val(hidOPNoteCode.Value), "")
                ' The assistants use the same "AS" code lookup keyed by the note code read back
                ' from the hidden field.
                If Dt.Rows.Count > 0 Then
                    RptAssistants.DataSource = Dt
                    RptAssistants.DataBind()

                Else
                    RptAssistants.DataSource = Nothing
                    RptAssistants.DataBind()

                End If

                'Scrub Sisters
                Dt = objOperationNotesBLL.GetOperationNotesSubdatas("SC", Val(hidOPNoteCode.Value), "")
                ' Scrub sister rows come from the "SC" lookup and are bound, or cleared, the same
                ' way.
                If Dt.Rows.Count > 0 Then
                    RptScrub.DataSource = Dt
                    RptScrub.DataBind()
                Else
                    RptScrub.DataSource = Nothing
                    RptScrub.DataBind()
                End If

                'Circulating Sister
                Dt = objOperationNotesBLL.GetOperationNotesSubdatas("CI", Val(hidOPNoteCode.Value), "")
                ' Circulating sister rows come from the "CI" lookup, and an empty result rebinds
                ' the repeater with no items.
                If Dt.Rows.Count > 0 Then
                    RptCirc.DataSource = Dt
                    RptCirc.DataBind()
                Else
                    RptCirc.DataSource = Nothing
                    RptCirc.DataBind()
                End If


                'Anaesthasiologists
                Dt = objOperationNotesBLL.GetOperationNotesSubdatas("AN", Val(hidOPNoteCode.Value), "")
                ' Anaesthesiologist rows come from the "AN" lookup and follow the same
                ' bind-or-clear pattern.
                If Dt.Rows.Count > 0 Then
                    RptAnaesthasiologist.DataSource = Dt
                    RptAnaesthasiologist.DataBind()
                Else
                    RptAnaesthasiologist.DataSource = Nothing
                    RptAnaesthasiologist.DataBind()
                End If


                'Anaesthasia Type
                Dt = objOperationNotesBLL.GetOperationNotesSubdatas("AT", Val(hidOPNoteCode.Value), tblMedi)
                ' This is the only sub-data call whose third argument is not empty; it passes
                ' tblMedi.
                If Dt.Rows.Count > 0 Then
                    RptAnaesthasia.DataSource = Dt
                    RptAnaesthasia.DataBind()
                Else
                    RptAnaesthasia.DataSource = Nothing
                    RptAnaesthasia.DataBind()
                End If

                'Implants
                Dt = objOperationNotesBLL.GetOperationNotesSubdatas("IM", Val(hidOPNoteCode.Value), "")
                ' Implant rows come from "IM" and wound-closure rows from "WC", each bound the
                ' same way.
                If Dt.Rows.Count > 0 Then
                    RptImplants.DataSource = Dt
                    RptImplants.DataBind()
                Else
                    RptImplants.DataSource = Nothing
                    RptImplants.DataBind()
                End If

                'Wounds Closure 
                Dt = objOperationNotesBLL.GetOperationNotesSubdatas("WC", Val(hidOPNoteCode.Value), "")
                If Dt.Rows.Count > 0 Then
                    RptWound.DataSource = Dt
                    RptWound.DataBind()
                Else
                    RptWound.DataSource = Nothing
                    RptWound.DataBind()
                End If

                'phase repeter
                Dt = objOperationNotesBLL.GetOperationNotesSubdatas("PR", Val(hidOPNoteCode.Value), "")
                ' Phase rows come from "PR". When rows exist, every one is shown as selected.
                If Dt.Rows.Count > 0 Then
                    RptTestStatusMainList.DataSource = Dt
                    RptTestStatusMainList.DataBind()
                    ' The jQuery snippet ticks the .chkSur boxes on the client, while the loop
                    ' below sets Checked on each item's checkSur control on the server, so both
                    ' states agree.
                    RunScript("$('.chkSur').attr('checked', 'true');", False)
                    Dim chkCheckbox As HtmlInputCheckBox
                    With RptTestStatusMainList
                        For index As Integer = 0 To RptTestStatusMainList.Items.Count - 1
                            chkCheckbox = CType(.Items(index).FindControl("checkSur"), HtmlInputCheckBox)
                            chkCheckbox.Checked = True
                        Next
                    End With

                Else
                    RptTestStatusMainList.DataSource = Nothing
                    RptTestStatusMainList.DataBind()
                End If
            Else
                ' With no matching note the hidden code is cleared and the method still returns
                ' True, leaving the rest of the form untouched.
                hidOPNoteCode.Value = ""

            End If


        Catch ex As Exception
            ' The log entry records this method's name, the exception message and the raw request
            ' URL; the method then returns False without clearing the fields already filled.
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
        ' Reached both after a full load and when no note was found.
        Return True
    End Function
End Class
