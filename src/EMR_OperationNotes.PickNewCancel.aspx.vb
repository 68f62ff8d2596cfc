Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Drawing
Imports System.IO

Partial Public Class EMR_OperationNotes
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Server-side click handler whose only work is to rerun Load_OperationNotes; it clears no
    ''' fields and does not reload the dates list or the image list.
    ''' </summary>
    Protected Sub btnotcode_ServerClick(sender As Object, e As EventArgs) Handles btnotcode.ServerClick
        Call Load_OperationNotes()
    End Sub
    ''' <summary>
    ''' Builds the list of this patient's earlier operation notes as an HTML table. It has one row
    ''' per row that GetOperationDate returns for the pt_no, Docode and OPIP query values, and it
    ''' puts the markup into divViewVisitDates both on the server and through client script. Any
    ''' exception is logged and swallowed. The div was cleared first, so after a failure it is left
    ''' empty and the caller carries on.
    ''' </summary>
    Private Sub LoadPreviousOPNotesDate()
        Dim dt As DataTable
        Dim genFun As New GenFunction

        Dim opNotes As New OperationNotesBLL
        Dim strNotesTable, scheduleInfo As String
        scheduleInfo = ""
        strNotesTable = ""
        Try

            ' The change flag is reset on the server control and again in the browser, so both
            ' copies read "0" after the list reloads.
            hdnChanged.Value = "0"
            RunScript("$('#hdnChanged').val('0')", True)
            divViewVisitDates.InnerHtml = ""
            dt = opNotes.GetOperationDate(Request("pt_no"), Request("Docode"), Request("OPIP"), "")

            ' With no earlier notes, the dates panel is closed by clicking its close button, the
            ' menu selector is hidden and Delete is disabled. The method then exits, so
            ' divViewVisitDates keeps the empty content set above.
            If dt.Rows.Count = 0 Then

                RunScript("$('#btnCloseIPAdmission').click();", True)
                RunScript("$('#imgMenuSelector').hide();", True)

                BtnDelete.Disabled = True

                Exit Sub
            Else
                RunScript("$('#imgMenuSelector').show();", True)
            End If


            ' The small box at the top right of the list is the panel's close control.
            strNotesTable = "<div id='DivCloseVisitdet' style='cursor:pointer;position: absolute; right: 6px;border: 1px solid #8e8888; padding: 1px;width: 20px;"
            strNotesTable &= "margin:1px;height: 20px;'><img src='../img/boxclose.png' alt='' ></div>"
            strNotesTable &= "<table style='width:100%; border:none;' cellspacing='0' cellpadding='5'>"
            strNotesTable &= "<thead><tr style='background: rgb(88, 88, 88);color: White;' class='DatelistHead'>"
            strNotesTable &= "<td style='border-bottom: 1px solid white;width:40%;'>Date</td>"
            strNotesTable &= "<td style='border-bottom: 1px solid white;'>Doctor Name</td>"

            strNotesTable &= "</tr></thead><tbody>"
            For j As Integer = 0 To dt.Rows.Count - 1

                ' Only the first row gets ClsSelectedDate, so whichever note GetOperationDate
                ' returns first is shown as the selected one.
                If j = 0 Then

                    ' data-OTCode carries the note code for the row; a DBNull code becomes an
                    ' empty string. HtmlEncode keeps any quote in the code from ending the
                    ' single-quoted attribute early.
                    strNotesTable &= "<tr class='ClsSelectedDate' data-OTCode='" & System.Web.HttpUtility.HtmlEncode(IIf(IsDBNull(dt.Rows(j)("OTNOTE_CODE")), "", dt.Rows(j)("OTNOTE_CODE"))) & "' >"

                Else
                    strNotesTable &= "<tr data-OTCode='" & System.Web.HttpUtility.HtmlEncode(IIf(IsDBNull(dt.Rows(j)("OTNOTE_CODE")), "", dt.Rows(j)("OTNOTE_CODE"))) & "'>"
                End If
                ' The start time is preferred and is shown with hours, minutes and AM/PM. When it
                ' is DBNull the row falls back to OT_DATE with the day, month and year only.
                If Not IsDBNull(dt.Rows(j)("OTSTARTTIME")) Then
                    scheduleInfo = genFun.GetDateString(dt.Rows(j)("OTSTARTTIME"), "dd MMM yyyy hh:mm tt")
                Else
                    scheduleInfo = genFun.GetDateString(dt.Rows(j)("OT_DATE"), "dd MMM yyyy")
                End If

                strNotesTable &= "<td>" & scheduleInfo & "</td>"
                strNotesTable &= "<td>" & System.Web.HttpUtility.HtmlEncode(dt.Rows(j)("Doc_Name")) & "</td>"

                strNotesTable &= "</tr>"

            Next
            strNotesTable &= "</tbody></table>"

            divViewVisitDates.InnerHtml = strNotesTable

            ' The same markup is also pushed to the client. JavaScriptStringEncode escapes quotes,
            ' backslashes and line breaks so the HTML fits inside the double-quoted script
            ' literal.
            RunScript(" $('#divViewVisitDates').html(""" & System.Web.HttpUtility.JavaScriptStringEncode(strNotesTable) & """);", True)

        Catch ex As Exception
            ' The log entry records the method name, the message and the raw request URL; the
            ' exception is not rethrown.
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")



        End Try
    End Sub

    ''' <summary>
    ''' Builds the file-list table of operation images for the doctor's department and this patient,
    ''' then rebinds rptImage with the images already saved against the current note. Every image is
    ''' fetched as a data URI. Images wider than 600 pixels are halved through temporary files and
    ''' embedded inline; all others are linked by URL. LogImages=Y writes progress markers to the
    ''' log, and errors are logged and swallowed.
    ''' </summary>
    Sub LoadImages()
        Dim genFun As New GenFunction
        Try

            Dim dt As DataTable
            Dim strFilesTable, strDeptCode As String
            Dim i As Integer
            Dim imgPath As String


            Dim strRowClass As String
            dt = New DataTable

            strFilesTable = ""
            strRowClass = ""
            i = 0
            strDeptCode = ""
            Dim dtSavedImages As New DataTable

            Dim opNotes = New OperationNotesBLL()
            Dim hosSetting As New HospitalSettingsDto
            Dim objSett As New SettingsBLL
            hosSetting = objSett.GetHospitalSettings()
            ' The department code is read from the first row only and stays empty when the doctor
            ' has no row.
            dt = opNotes.GetOpNotesDPCode(Request("DoCode"))
            If dt.Rows.Count > 0 Then
                ' Appending "" turns a DBNull department code into an empty string, so the later
                ' GetImages call never receives DBNull.
                strDeptCode = dt.Rows(0)("Dp_code") & ""
            End If
            ' HideImages=Y returns after the department lookup but before any markup is built. In
            ' that case divFilename and rptImage keep whatever they already held.
            If Request("HideImages") = "Y" Then
                Exit Sub
            End If

            If Request("LogImages") = "Y" Then
                genFun.AddToLogFile("Start Images", Nothing, "", "")
            End If

            dt = opNotes.GetImages(strDeptCode, Request("PT_NO"))
            If Request("LogImages") = "Y" Then
                genFun.AddToLogFile("After GetImages", Nothing, "", "")
            End If

            strFilesTable = "<table border='0' cellspacing='0' cellpadding='0' style='width: 100%;' class='CommonTable dataTable' id='tblFileList'>"
            strFilesTable = strFilesTable & "<thead>"
            strFilesTable = strFilesTable & "<tr>"
            strFilesTable = strFilesTable & "<th>Sl#</th><th>Description</th><th>File Name</th><th></th>"
            strFilesTable = strFilesTable & "</tr>"
            strFilesTable = strFilesTable & "</thead>"
            strFilesTable = strFilesTable & "<tbody>"
            Dim strOrgHeight, strOrgWidth As String
            strOrgWidth = ""
            strOrgHeight = ""

            If dt.Rows.Count > 0 Then

                Dim strImagePath = ""
                ' Each request sizes its images in its own temporary files.
                Dim tempImage As String = Server.MapPath("..") & "/Documents/Temp/OperSizeCheck" & Guid.NewGuid().ToString("N")
                ' The counter i is raised before the row can be skipped. If fetching an image
                ' fails, the next row's Sl# therefore jumps by one.
                For Each Item As DataRow In dt.Rows
                    i = i + 1
                    strRowClass = ""
                    strOrgHeight = ""
                    strOrgWidth = ""
                    Dim blnResized As Boolean = False
                    ' Val of an empty or non-numeric hidden value is 0, so a new note skips the
                    ' saved-image lookup. When a saved copy exists for this OIN_SLNO, its file in
                    ' the patient folder is used and the row is marked ClsSelectedImg. Otherwise
                    ' patFile="Y" picks the patient's Phy_DESC subfolder and any other value picks
                    ' the shared OPerImages folder.
                    If Val(hidOPNoteCode.Value) > 0 Then
                        dtSavedImages = opNotes.GetSavedImages(Val(hidOPNoteCode.Value), Val(Item("OIN_SLNO")))
                        If dtSavedImages.Rows.Count > 0 Then
                            strImagePath = hosSetting.WebImagePath & "/" & Request("Pt_no") & "/" & dtSavedImages.Rows(0)("Phy_DESC") & "/" & dtSavedImages.Rows(0)("FILENAME")
                            ' If several rows have saved copies, the hidden field ends up holding
                            ' the slno of the last one in row order.
                            Me.hdnImageSlno.Value = Item("OIN_SLNO")
                            strRowClass = " Class='ClsSelectedImg' "
                        Else
                            If Item("patFile") = "Y" Then
                                strImagePath = hosSetting.WebImagePath & "/" & Request("Pt_no") & "/" & Item("Phy_DESC") & "/" & Item("OIC_FILENAME")
                            Else
                                strImagePath = hosSetting.WebImagePath & "/OPerImages/" & Item("OIC_FILENAME")

                            End If
                        End If
                    Else
                        If Item("patFile") = "Y" Then
                            strImagePath = hosSetting.WebImagePath & "/" & Request("Pt_no") & "/" & Item("Phy_DESC") & "/" & Item("OIC_FILENAME")
                        Else
                            strImagePath = hosSetting.WebImagePath & "/OPerImages/" & Item("OIC_FILENAME")

                        End If
                    End If
                    If Request("LogImages") = "Y" Then
                        genFun.AddToLogFile("Before Write Images", Nothing, "", "")
                    End If

                    ' The leftover file from the previous row is removed because
                    ' FileMode.CreateNew below throws when the file already exists.
                    If (File.Exists(tempImage & ".png")) Then
                        File.Delete(tempImage & ".png")
                    End If

                    Dim base64 = ""
                    ' A failed fetch drops the row entirely: no table row is written and no
                    ' temporary file is created for it.
                    Try
                        base64 = GetImageDataAsBase64(strImagePath)
                    Catch ex As Exception
                        Continue For
                    End Try

                    ' The data URI has the form "data:image/png;base64, payload". Splitting on the
                    ' comma keeps the payload, and FromBase64String ignores the space left in
                    ' front of it.
                    Dim bytes() As Byte = Convert.FromBase64String(base64.Split(","c)(1))
                    ' The bytes are written to disk only so that Bitmap can read the image's pixel
                    ' width and height.
                    Dim fls As New System.IO.FileStream(tempImage & ".png", IO.FileMode.CreateNew)
                    fls.Write(bytes, 0, bytes.Length)
                    fls.Close()
                    fls.Dispose()

                    ' GetFiles is asked for the exact temporary file name, so the loop below runs
                    ' at most once.
                    Dim di As New IO.DirectoryInfo(Server.MapPath("..") & "/Documents/Temp/")
                    Dim aryFi As IO.FileInfo() = di.GetFiles(Path.GetFileName(tempImage & ".png"))

                    For Each fi As IO.FileInfo In aryFi
                        Dim img As New Drawing.Bitmap(fi.FullName)
                        strOrgWidth = img.Width.ToString()

                        strOrgHeight = img.Height.ToString()

                        ' Wide images are redrawn at half size, and the row then embeds that copy
                        ' as a data URI. data-orgwidth and data-orgheight still carry the original
                        ' size. For example, 1200x800 becomes 600x400, and 601x401 becomes 300x200
                        ' because CType to Int32 rounds 300.5 and 200.5 to the even neighbour.
                        If Val(strOrgWidth) > 600 Then

                            If File.Exists(tempImage & "ORG.png") Then
                                File.Delete(tempImage & "ORG.png")

                            End If
                            ' Format24bppRgb has no alpha channel, so transparent areas of the
                            ' original do not stay transparent in the copy.
                            Dim thumbImage As Bitmap = New Bitmap(CType((img.Width * 0.5), Int32), CType((img.Height * 0.5), Int32), System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                            Dim g As Graphics = Graphics.FromImage(thumbImage)

                            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic


                            g.DrawImage(img, 0, 0, thumbImage.Width, thumbImage.Height)

                            thumbImage.Save(tempImage & "ORG.png")
                            g.Dispose()
                            thumbImage.Dispose()

                            ' From here strImagePath holds a data URI rather than a URL. That is
                            ' why the resized branch below appends no query string.
                            strImagePath = tempImage & "ORG.png"
                            strImagePath = GetImageDataAsBase64(strImagePath)

                            blnResized = True

                        End If

                        ' Bitmap keeps its source file locked until it is disposed. Disposing it
                        ' lets the next row delete and recreate the same temporary file.
                        img.Dispose()

                    Next

                    If Request("LogImages") = "Y" Then
                        genFun.AddToLogFile("After Write Images", Nothing, "", "")
                    End If

                    ' data-filename holds either the image URL or, for a resized image, the full
                    ' data URI.
                    strFilesTable &= "<tr " & strRowClass & " data-filename='" & System.Web.HttpUtility.HtmlEncode(strImagePath) & "'  data-slno='" & System.Web.HttpUtility.HtmlEncode(Item("OIN_SLNO")) & "'>"

                    strFilesTable &= "<td>" & i & "<input type='hidden' id='hdnImgEditor_" & System.Web.HttpUtility.HtmlEncode(Item("OIN_SLNO")) & "' /> </td><td style='white-space: normal; word-break: break-word;'>" & System.Web.HttpUtility.HtmlEncode(Item("OIC_DESC")) & "</td>"
                    ' The ticks query string changes on every render, so the browser cannot serve
                    ' a cached copy of an image saved again under the same URL.
                    If blnResized = False Then
                        strFilesTable &= "<td><img data-orgwidth='" & strOrgWidth & "' data-orgheight='" _
                                                           & strOrgHeight & "' src='" & System.Web.HttpUtility.HtmlEncode(strImagePath) & "?" & DateTime.Now.Ticks.ToString() & "' "
                    Else
                        strFilesTable &= "<td><img data-orgwidth='" & strOrgWidth & "' data-orgheight='" _
                                                           & strOrgHeight & "' src='" & System.Web.HttpUtility.HtmlEncode(strImagePath) & "' "
                    End If
                    strFilesTable &= "style='float:left;width:40px;height:40px;vertical-align: middle;border: 1px solid #ccc4c4; padding: 3px; background-color: #f7f5f5;margin-right: 4px;' >"
                    strFilesTable &= "<div style='float:left;white-space: normal; word-break: break-word;' class='ftpfile'>" & System.Web.HttpUtility.HtmlEncode(Item("OIC_FILENAME")) & "</div></td>"
                    strFilesTable &= "<td><input type='button' id='btnadd' class='btnadd NewButton' value='Add' /></td>"
                    strFilesTable &= "</tr>"
                Next
                ' The two temporary files are shared by all rows and are removed once after the
                ' loop, not per row.
                If File.Exists(tempImage & ".png") Then File.Delete(tempImage & ".png")
                If File.Exists(tempImage & "ORG.png") Then File.Delete(tempImage & "ORG.png")
            End If
            strFilesTable &= "</tbody>"
            strFilesTable &= "</table>"
            divFilename.InnerHtml = strFilesTable

            ' The repeater is emptied first, so it stays empty when the note has no saved images.
            rptImage.DataSource = Nothing
            rptImage.DataBind()
            Dim dtpatImages As New DataTable
            dtpatImages.Columns.Add("imagesrc")
            dtpatImages.Columns.Add("Slno")
            dtpatImages.Columns.Add("FileName")

            imgPath = ""
            ' Here the slno argument is 0, whereas the loop above passes each row's OIN_SLNO. A
            ' new note has code 0 after Val, as above.
            dtSavedImages = opNotes.GetSavedImages(Val(hidOPNoteCode.Value), 0)
            If dtSavedImages.Rows.Count > 0 Then
                For Each dritem As DataRow In dtSavedImages.Rows
                    imgPath = hosSetting.WebImagePath & "/" & Request("Pt_no") & "/" & dritem("Phy_DESC") & "/" & dritem("FILENAME")

                    ' Values are added in column order imagesrc, Slno, FileName. The source again
                    ' carries a ticks query string so that a re-saved image is fetched fresh.
                    dtpatImages.Rows.Add(imgPath & "?" & DateTime.Now.Ticks.ToString(), dritem("OIN_SLNO"), dritem("FILENAME"))

                Next
                dtpatImages.AcceptChanges()
                rptImage.DataSource = dtpatImages
                rptImage.DataBind()
            End If

            If Request("LogImages") = "Y" Then
                genFun.AddToLogFile("End Images", Nothing, "", "")
            End If
        Catch ex As Exception
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Discards unsaved edits. Fields, check boxes and repeaters are cleared, and the tourniquet
    ''' times are reset to now. The method then reloads the dates list and the note, puts the page
    ''' into read-only mode and reloads the images. The blanking runs before Load_OperationNotes, so
    ''' any field that call fills ends up with the stored value.
    ''' </summary>
    Protected Sub BtnCancel_ServerClick(sender As Object, e As EventArgs) Handles BtnCancel.ServerClick
        hdnNew.Value = ""
        TxtSurgeryDate.Value = ""
        TxtStartDate.Value = ""
        TxtEndDate.Value = ""
        ' The tourniquet fields use the same "dd/MM/yyyy hh:mm tt" pattern that OperationNoteSave
        ' parses them with.
        TxtStartTourn.Value = DateTime.Now.ToString("dd/MM/yyyy hh:mm tt")
        TxtEndTourn.Value = DateTime.Now.ToString("dd/MM/yyyy hh:mm tt")

        ChkSponge.Checked = False
        OptTourniquetYes.Checked = False
        OptTourniquetNo.Checked = False
        RptAssistants.DataSource = Nothing
        RptAssistants.DataBind()
        rptSurgeon.DataSource = Nothing
        rptSurgeon.DataBind()
        RptScrub.DataSource = Nothing
        RptScrub.DataBind()
        RptCirc.DataSource = Nothing
        RptCirc.DataBind()
        RptAnaesthasia.DataSource = Nothing
        RptAnaesthasia.DataBind()
        RptAnaesthasiologist.DataSource = Nothing
        RptAnaesthasiologist.DataBind()
        RptWound.DataSource = Nothing
        RptWound.DataBind()
        RptImplants.DataSource = Nothing
        RptImplants.DataBind()
        If Request("Surgery") = "Y" Then
            FillMainRepeater()
        End If

        rptProcedure.DataSource = Nothing
        rptProcedure.DataBind()



        ' The culture, biopsy and frozen-section options go back to No, which OperationNoteSave
        ' reads as "N".
        OptCultureNo.Checked = True
        OptBiopsyNo.Checked = True
        OptFrozenNo.Checked = True
        OptFrozenYes.Checked = False
        OptCultureYes.Checked = False
        OptBiopsyYes.Checked = False

        ChkSponge.Checked = False
        txtSpongeWhom.Value = ""
        txtSpongeCount.Value = ""
        TxtPreparedBy.Value = ""
        hidPreparedByCode.Value = ""
        CmbDrainType.Value = ""
        CmbBloodgroup.Value = ""
        CmbDressings.Value = ""
        CmbIntraOperative.Value = ""
        CmbOttable.Value = ""
        CmbPosition.Value = ""
        CmbRecovery.Value = ""
        CmbSpecimens.Value = ""
        CmbTransfer.Value = ""
        TxtBloodLose.Value = ""
        TxtTransfused.Value = ""
        TxtNoDrain.Value = ""

        txtPreOpDiagnosis.Value = ""
        txtPreOpDiagnosisFormat1.Value = ""
        txtPostOpDiagnosis.Value = ""
        txtApproach.Value = ""
        txtOpProcedureGI.Value = ""
        TxtOpFindings.Value = ""
        TxtCourseSurgery.Value = ""
        TxtPreparedBy.Value = ""
        txtRemarks.Value = ""

        txtOpProcedure.Value = ""
        txtDescription.Value = ""
        TxtGutters.Value = ""
        txtACL.Value = ""
        TxtMeniscus.Value = ""
        TxtBodies.Value = ""


        ChkGutters.Checked = False
        ChkACL.Checked = False
        ChkAdmitted.Checked = False
        ChkBodies.Checked = False
        ChkDuration.Checked = False
        ChkFat.Checked = False
        ChkKlebish.Checked = False
        ChkLateral.Checked = False
        ChkPatellar.Checked = False
        ChkSponge.Checked = False
        ChkMeniscus.Checked = False

        TxtWound.Value = ""
        TxtStuture.Value = ""
        txtProcOpProcedure.Value = ""
        txtProcSurgeryDescription.Value = ""
        txtProcPostOpDiagnosis.Value = ""
        TxtProcOpFindings.Value = ""
        txtpostopInstructions.Value = ""
        ' The selector is shown only when a note code is present. LoadPreviousOPNotesDate, called
        ' next, hides it again if the patient has no earlier notes.
        If hidOPNoteCode.Value <> "" Then
            RunScript("$('#imgMenuSelector').show();", True)
        End If
        LoadPreviousOPNotesDate()
        Call Load_OperationNotes()
        ' Every input is disabled, then only New, Edit, Delete and Preview are re-enabled, so the
        ' form stays read-only until New or Edit.
        RunScript("$('Select,textarea,input').attr('disabled', 'disabled')", True)
        RunScript(" $('#BtnNew,#BtnEdit,#BtnDelete,#BtnPreview').removeAttr('disabled');", True)

        RunScript("window.parent.$('#divPageLoad').hide();", True)

        ' LoadImages runs last because it reads hidOPNoteCode to find the images saved against the
        ' note.
        LoadImages()

    End Sub
    ''' <summary>
    ''' Handles the DeleteRow command by rebuilding the implant list from the controls posted in the
    ''' repeater and leaving out the row whose hidden code equals the command argument. Every row
    ''' sharing that code is dropped. An empty result binds Nothing, which clears the repeater.
    ''' </summary>
    Protected Sub RptImplants_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptImplants.ItemCommand
        If e.CommandName = "DeleteRow" Then

            Dim dtimp As New DataTable
            ' These column names are the fields the rebuilt implant rows are bound from.
            dtimp.Columns.Add("IMPLANT_DESC")         '0
            dtimp.Columns.Add("IMPLANT_CODE")         '1
            dtimp.Columns.Add("SIZES")
            dtimp.Columns.Add("TOTALNO")


            Dim RptLblImplants As Label
            Dim RptLblImpCode As HtmlInputHidden

            Dim LblImplantsSize As Label
            Dim rptImplantsNo As Label
            For i As Integer = 0 To RptImplants.Items.Count - 1
                RptLblImplants = DirectCast(RptImplants.Items(i).FindControl("lblImplants"), Label)
                RptLblImpCode = DirectCast(RptImplants.Items(i).FindControl("rptImplantsCode"), HtmlInputHidden)
                LblImplantsSize = DirectCast(RptImplants.Items(i).FindControl("LblImplantsSize"), Label)
                rptImplantsNo = DirectCast(RptImplants.Items(i).FindControl("LblImplantsNo"), Label)

                If RptLblImpCode.Value <> e.CommandArgument.ToString Then
                    dtimp.Rows.Add(RptLblImplants.Text, RptLblImpCode.Value, LblImplantsSize.Text, rptImplantsNo.Text)
                End If
            Next
            If dtimp.Rows.Count > 0 Then
                RptImplants.DataSource = dtimp
                RptImplants.DataBind()
            Else
                RptImplants.DataSource = Nothing
                RptImplants.DataBind()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Handles the DeleteRow command for the wound list the same way as implants. Each row is
    ''' identified by its wound code followed directly by its suture code, for example "12" and "3"
    ''' give "123". The command argument must be built the same way for the comparison to match.
    ''' </summary>
    Protected Sub RptWound_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptWound.ItemCommand
        If e.CommandName = "DeleteRow" Then

            Dim dtwound As New DataTable
            dtwound.Columns.Add("WO_DESC")         '0
            dtwound.Columns.Add("WO_CODE")         '1
            dtwound.Columns.Add("SM_DESC")
            dtwound.Columns.Add("SM_CODE")


            Dim RptLblWound As Label
            Dim RptLblWoundCode As HtmlInputHidden
            Dim RptLblStuture As Label
            Dim RptLblStutureCode As HtmlInputHidden

            For i As Integer = 0 To RptWound.Items.Count - 1
                RptLblWound = DirectCast(RptWound.Items(i).FindControl("lblWound"), Label)
                RptLblWoundCode = DirectCast(RptWound.Items(i).FindControl("rptWoundCode"), HtmlInputHidden)
                RptLblStuture = DirectCast(RptWound.Items(i).FindControl("LblStuture"), Label)
                RptLblStutureCode = DirectCast(RptWound.Items(i).FindControl("RptStutureCode"), HtmlInputHidden)

                If RptLblWoundCode.Value & RptLblStutureCode.Value <> e.CommandArgument.ToString Then
                    dtwound.Rows.Add(RptLblWound.Text, RptLblWoundCode.Value, RptLblStuture.Text, RptLblStutureCode.Value)
                End If
            Next
            If dtwound.Rows.Count > 0 Then
                RptWound.DataSource = dtwound
                RptWound.DataBind()
            Else
                RptWound.DataSource = Nothing
                RptWound.DataBind()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Switches the page to entering a new note. The note code becomes 0, so a later save passes 0.
    ''' hdnNew becomes "N". Client scripts enable inputs, turn off New, Edit, Preview, Delete and
    ''' the post-op order button, and blank the text boxes. Server-side fields and every repeater,
    ''' including rptImage, are cleared. LoadImages is not called, so the file list keeps its
    ''' previous rows.
    ''' </summary>
    Protected Sub BtnNew_ServerClick(sender As Object, e As EventArgs) Handles BtnNew.ServerClick

        ' The Integer 0 is stored as the string "0", which Val reads back as 0 in LoadImages and
        ' OperationNoteSave.
        hidOPNoteCode.Value = 0
        hdnNew.Value = "N"
        RunScript(" $('input[type=checkbox]').prop('checked',false);", True)
        RunScript(" $('Select,textarea,input').removeAttr('disabled'); $('#BtnNew,#BtnEdit,#BtnPreview').attr('disabled', 'disabled'); $('#BtnSave,#BtnCancel').removeAttr('disabled');$('.ForDisable').removeAttr('disabled');$('Select,textarea').val('');", False)

        RunScript("$('.ClsText,#BtnDelete,#btnPostOpOrder').attr('disabled', 'disabled');", True)
        RunScript("$('input[type=text][class=ClsText]').val('');", True)
        RunScript("$('input[type=text][class=ClsTextClear]').val('');", True)
        RunScript("$('#imgMenuSelector').hide();", True)
        TxtSurgeryDate.Value = ""
        TxtStartDate.Value = ""
        TxtEndDate.Value = ""
        TxtStartTourn.Value = DateTime.Now.ToString("dd/MM/yyyy hh:mm tt")
        TxtEndTourn.Value = DateTime.Now.ToString("dd/MM/yyyy hh:mm tt")

        TxtPreparedBy.Value = ""
        ChkSponge.Checked = False

        txtSpongeWhom.Value = ""
        txtSpongeCount.Value = ""
        RptAssistants.DataSource = Nothing
        RptAssistants.DataBind()
        rptSurgeon.DataSource = Nothing
        rptSurgeon.DataBind()
        RptScrub.DataSource = Nothing
        RptScrub.DataBind()
        RptCirc.DataSource = Nothing
        RptCirc.DataBind()
        RptAnaesthasia.DataSource = Nothing
        RptAnaesthasia.DataBind()
        RptAnaesthasiologist.DataSource = Nothing
        RptAnaesthasiologist.DataBind()
        RptWound.DataSource = Nothing
        RptWound.DataBind()
        RptImplants.DataSource = Nothing
        RptImplants.DataBind()
        rptImage.DataSource = Nothing
        rptImage.DataBind()

        ' Only surgery pages refill the main repeater, empty the procedure list and move focus to
        ' the surgery date.
        If Request("Surgery") = "Y" Then
            FillMainRepeater()
            rptProcedure.DataSource = Nothing
            rptProcedure.DataBind()
            TxtSurgeryDate.Focus()
        End If


        OptCultureNo.Checked = True
        OptBiopsyNo.Checked = True
        OptFrozenNo.Checked = True
        OptFrozenYes.Checked = False
        OptCultureYes.Checked = False
        OptBiopsyYes.Checked = False

    End Sub

    ''' <summary>
    ''' Fetches the image bytes through GetImageFromUrl and wraps them as a PNG data URI with a
    ''' space after the comma. LoadImages splits on that comma to get the payload back. Any
    ''' exception from the fetch reaches the caller.
    ''' </summary>
    Private Function GetImageDataAsBase64(sFile As String) As String
        Dim strImg = "data:image/png;base64, " & Convert.ToBase64String(GetImageFromUrl(sFile))
        Return strImg
    End Function


End Class
