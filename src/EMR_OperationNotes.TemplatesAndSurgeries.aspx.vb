Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports System.Math
Imports System.Web.Services
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.IO
Imports System.Globalization

Partial Class EMR_OperationNotes
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Code-behind for an operation-notes page. A web method builds the HTML for a template picker,
    ''' and the postback handlers keep the surgeon, assistant and procedure lists and react when
    ''' surgeries are ticked in RptTestStatusMainList. btnRowClick_Click checks that the ticked
    ''' surgeries lie within 24 hours of each other. It records the earliest and latest times in
    ''' hdnMindte and hdnMaxdte and puts a rejected row's name in hdncheck, then calls FillRepeater,
    ''' which reads those hidden fields to fill the dates and the staff repeaters. Each editable
    ''' grid is rebuilt from its current repeater items into a fresh DataTable on every change, so
    ''' the repeater itself holds the list between postbacks.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function load_Templates(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)

        Dim opNotes As New OperationNotesBLL
        Dim tblTemplates As New DataTable
        Dim strTemplates As New StringBuilder
        Dim iCount As Int64 = 1
        Dim strResult As New Dictionary(Of String, String)
        Dim strDPCodes As String = ""
        Dim strHead As String = "Template"

        ' Both keys must be present; Dictionary.Item throws KeyNotFoundException for a missing
        ' key.
        Dim DoCode As String = paramData.Item("DoCode")
        Dim OpprocedureType As String = paramData.Item("type")

        ' With an empty DoCode nothing is queried and the result maps "Details" to an empty
        ' string.
        If Not DoCode = "" Then
            DoCode = DoCode.Replace("""", "'")
            ' Double quotes become single quotes and each comma becomes ',' so that, for example,
            ' D1,D2 is passed on as D1','D2.
            DoCode = DoCode.Replace(",", "','")
            tblTemplates = opNotes.GetOpNotesDPCode(DoCode)
            ' The For Each only drives the loop; the row is read through the counter i, which
            ' advances once per pass, so rows are visited in order and codes X and Y yield
            ' 'X','Y'.
            Dim i As Integer
            If tblTemplates.Rows.Count > 0 Then
                For Each row In tblTemplates.Rows
                    If strDPCodes <> "" Then
                        strDPCodes = strDPCodes & ","
                    End If
                    strDPCodes = strDPCodes & "'" & tblTemplates.Rows(i).Item("Dp_code") & "'"
                    i = i + 1
                Next


            End If
            ' Runs even when no Dp_code rows were found, in which case strDPCodes is an empty
            ' string.
            tblTemplates = opNotes.GetOperationNotesTemplates(OpprocedureType, strDPCodes)

            If tblTemplates.Rows.Count > 0 Then
                ' The header div opened here is closed by the second </div> appended after the
                ' buttons.
                strTemplates.Append("<div class='ClsTemplateHead' id='DivTemplateHead' align='center'>" + strHead + "<img src='../img/boxclose.png' alt='' class='TemplateClose' /></div>")
                strTemplates.Append("<table style='width:100%;margin-bottom:10px;' id='tblTemplates' border='0' cellspacing='0' cellpadding='2' class='TableData FS11 TableDataHover'>")
                strTemplates.Append("<thead>")
                strTemplates.Append("<tr class='TableHead' style='height:28px' >")
                strTemplates.Append("<th style='width: 2%; height: 18px;'align='left' nowrap='nowrap'>SI#</th>")
                strTemplates.Append("<th style='width: 93%; height: 18px;' align='left'>Description</th>")
                strTemplates.Append("<th style='width: 5%; height: 18px;' align='center'>Select</th>")
                strTemplates.Append("</tr>")
                strTemplates.Append("</thead>")
                strTemplates.Append("<tbody>")
                ' iCount supplies the 1-based serial number shown in the first column.
                For Each lrow In tblTemplates.Rows

                    strTemplates.Append("<tr class='TableData'>")
                    strTemplates.Append("<td style='text-align: left;'>")
                    strTemplates.Append("" & iCount & " </td>")
                    ' OPPROCEDURE rows display OPERAT_NAME and carry it in hidTempName, while
                    ' other types display OPDESC; hidTempDesc is emitted for every row.
                    If OpprocedureType = "OPPROCEDURE" Then
                        strTemplates.Append("<td style='word-wrap:break-word;' align='left'> " & HttpUtility.HtmlEncode(lrow("OPERAT_NAME")) & "")
                        strTemplates.Append("<input type='hidden' id='hidTempName' name='hidTempName' value='" & HttpUtility.HtmlEncode(lrow("OPERAT_NAME")) & "'>")
                    Else
                        strTemplates.Append("<td style='word-wrap:break-word;' align='left'> " & HttpUtility.HtmlEncode(lrow("OPDESC")) & "")
                    End If
                    strTemplates.Append("<input type='hidden' id='hidTempDesc' name='hidTempDesc' value='" & HttpUtility.HtmlEncode(lrow("OPDESC")) & "'>")
                    ' The Code value is written without HTML encoding, and runat='server' inside
                    ' generated markup is plain text to the browser.
                    strTemplates.Append("<input runat='server' type='hidden' value='" & lrow("Code") & "' id='hidTempslno' /></td>")
                    strTemplates.Append("<td nowrap style='text-align: center;' > <input type='checkbox' id='chkSelect' /></td>")
                    strTemplates.Append("</tr>")
                    iCount = iCount + 1

                Next
                strTemplates.Append("</tbody>")
                strTemplates.Append("</table>")
                strTemplates.Append("<div style='position: absolute;bottom:0px;margin-top: 10px; margin-right: 5px;width:100%;background-color: #f1f1f1;text-align: right;padding: 10px 0px 4px 0px;'>")

                If tblTemplates.Rows.Count > 0 Then
                    ' data-type carries the encoded procedure type to the client with the Add
                    ' button.
                    strTemplates.Append(" <input type='button' id='btnAddTemplate' value='Add' title='Add Data' data-type='" & HttpUtility.HtmlEncode(OpprocedureType) & "' class='NewButton' style='margin-right: 5px;width: 50px;' >")
                End If
                strTemplates.Append("<input type='button' id='btnClose' value='Close' title='Close' class='NewButton' runat='server' style='margin-right:5px;width: 50px;'>")
                strTemplates.Append("</div></div>")

            End If
        End If
        ' The result always holds exactly one key, "Details", with the built HTML or an empty
        ' string.
        strResult.Add("Details", strTemplates.ToString)
        Return strResult
    End Function

    Protected Sub BtnSurgeon_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSurgeon.ServerClick
        ' The hidden surgeon code decides validity. The text box and the code are cleared after
        ' AddSurgeon whether or not it added a row.
        If Not hidSurgenCode.Value = String.Empty Then

            AddSurgeon()

            TxtSurgeon.Value = String.Empty
            hidSurgenCode.Value = String.Empty

            TxtSurgeon.Focus()
        Else
            RunScript("ShowError('Warning','Enter Valid Surgeon Name.');", False)
        End If
    End Sub
    Protected Sub btnRowClick_Click(sender As Object, e As System.EventArgs) Handles btnRowClick.Click
        Dim _genFn As New GenFunction
        Dim diffdate As Date
        Dim sameDay As Integer
        Dim diff As Double
        Dim surDate As Date

        ' All date fields and the min/max trackers are reset, so the range is rebuilt from scratch
        ' over the currently ticked rows on every click.
        TxtStartDate.Value = ""
        TxtEndDate.Value = ""
        hdnMindte.Value = ""
        hdnMaxdte.Value = ""
        hdncheck.Value = ""

        Dim chkbox As HtmlInputCheckBox
        Dim dtEndtime As String
        For i = 0 To RptTestStatusMainList.Items.Count - 1
            sameDay = 0
            diff = 0
            chkbox = CType(RptTestStatusMainList.Items(i).FindControl("checkSur"), HtmlInputCheckBox)
            If chkbox.Checked Then
                ' A row's end time is preferred; rows without one fall back to the surgery date in
                ' hdnSurDate.
                dtEndtime = CType(RptTestStatusMainList.Items(i).FindControl("hdnEndtime"), HtmlInputHidden).Value.ToString
                If dtEndtime = "" Then
                    dtEndtime = CType(RptTestStatusMainList.Items(i).FindControl("hdnSurDate"), HtmlInputHidden).Value.ToString
                    _genFn.ConvertToDate(dtEndtime, diffdate, "dd/MM/yyyy hh:mm:ss tt")
                    ' & binds tighter than = and Not applies last, so this is true when either
                    ' tracker already holds a value.
                    If Not hdnMindte.Value & hdnMaxdte.Value = "" Then

                        _genFn.ConvertToDate(hdnMindte.Value, surDate, "dd/MM/yyyy hh:mm:ss tt")
                        surDate = surDate.Date
                        ' Equality with the date part of the minimum only holds when the parsed
                        ' surgery date also has a zero time of day.
                        If diffdate = surDate Then
                            sameDay = 1
                        Else
                            ' DateDiff "h" counts hour boundaries. With a minimum of 01/03 10:00
                            ' (date part 01/03 00:00), a surgery date of 02/03 gives 24 and
                            ' passes, while 03/03 gives 48 and is rejected.
                            diff = Abs(DateDiff("h", surDate, diffdate))
                        End If
                    Else
                        ' The first ticked row without an end time seeds both trackers with its
                        ' surgery date and counts as same-day.
                        sameDay = 1
                        hdnMindte.Value = dtEndtime
                        hdnMaxdte.Value = dtEndtime
                    End If
                Else
                    _genFn.ConvertToDate(dtEndtime, diffdate, "dd/MM/yyyy hh:mm:ss tt")
                    ' The first ticked row with an end time seeds both trackers with it, so it is
                    ' compared against itself and gives diff 0.
                    If hdnMindte.Value & hdnMaxdte.Value = "" Then
                        hdnMindte.Value = dtEndtime
                        hdnMaxdte.Value = dtEndtime
                    End If
                    _genFn.ConvertToDate(hdnMindte.Value, surDate, "dd/MM/yyyy hh:mm:ss tt")
                    Dim maxDate As Date
                    _genFn.ConvertToDate(hdnMaxdte.Value, maxDate, "dd/MM/yyyy hh:mm:ss tt")
                    ' A later end time within 24 hours extends the maximum. With a max of 10:00, a
                    ' new end of 20:00 the same day gives 10 and moves the max, while 12:00 the
                    ' next day gives 26, leaving the max unchanged and diff at 26.
                    If diffdate >= maxDate Then
                        diff = Abs(DateDiff("h", diffdate, maxDate))
                        If diff <= 24 Then
                            hdnMaxdte.Value = dtEndtime
                        End If
                    End If
                    ' This mirrors the check for earlier times and can overwrite the diff from the
                    ' maximum check when both apply.
                    If diffdate <= surDate Then
                        diff = Abs(DateDiff("h", surDate, diffdate))
                        If diff <= 24 Then
                            hdnMindte.Value = dtEndtime
                        End If
                    End If
                End If
                ' Same-day rows never fail the 24-hour rule.
                If sameDay = 1 Then
                    diff = 0
                End If
                ' On failure the client checkbox whose id is in hdnchkid is unticked, and the
                ' rejected row's name is kept in hdncheck so FillRepeater skips it. Later failures
                ' overwrite earlier names.
                If diff > 24 Then
                    _genFn.RunScript(Me, "$('#" & hdnchkid.Value & "').attr('checked',false);", False)
                    hdncheck.Value = hdnchkname.Value
                    _genFn.RunScript(Me, "ShowError('Warning','Cannot add operation notes');", False)
                End If
            End If
        Next
        ' FillRepeater relies on hdnMindte, hdnMaxdte and hdncheck as left by the loop above.
        FillRepeater()
    End Sub
    Private Sub FillRepeater()
        Dim _genFn As New GenFunction
        Try
            Dim tblSurgerydetails As New DataTable
            Dim tblSurgeons As New DataTable
            Dim surgeryinfo As New DataTable
            Dim tblSurgeryList As New DataTable
            Dim objTheater As New TheaterBLL
            Dim tblCompleteSurgery As New DataTable
            Dim tblSurgery As New DataTable
            Dim surgeryDate As Date
            Dim strstarttime As String = ""
            Dim strendtime As String = ""
            Dim noStartTime As Integer = 0
            Dim tickedCount As Integer = 0
            ' Each ticked row not named in hdncheck adds to the ticked count, may lower the
            ' earliest start time, and has its surgery info and completed-surgery details appended
            ' to the running tables.
            For i = 0 To RptTestStatusMainList.Items.Count - 1
                Dim chkbox As HtmlInputCheckBox
                chkbox = CType(RptTestStatusMainList.Items(i).FindControl("checkSur"), HtmlInputCheckBox)
                If chkbox.Checked Then
                    Dim id As String
                    id = CType(RptTestStatusMainList.Items(i).FindControl("checkSur"), HtmlInputCheckBox).Name
                    ' The row rejected by btnRowClick_Click is unticked again on the client and
                    ' contributes nothing.
                    If id = hdncheck.Value Then
                        _genFn.RunScript(Me, "$('#" & hdnchkid.Value & "').attr('checked',false);", False)
                    Else
                        Dim strstarttimenew = CType(RptTestStatusMainList.Items(i).FindControl("hdnStarttime"), HtmlInputHidden).Value.ToString
                        tickedCount = tickedCount + 1
                        If strstarttimenew = "" Then
                            noStartTime = 1
                        Else

                            Dim startNew As Date, startSoFar As Date
                            ' OrElse takes the first non-empty start unparsed. After that, a new
                            ' start replaces it only when both parse and the new one is earlier,
                            ' so unparsable values never replace it.
                            If strstarttime = "" OrElse (_genFn.ConvertToDate(strstarttimenew, startNew, "dd/MM/yyyy hh:mm:ss tt") AndAlso _genFn.ConvertToDate(strstarttime, startSoFar, "dd/MM/yyyy hh:mm:ss tt") AndAlso startNew < startSoFar) Then
                                strstarttime = strstarttimenew
                            End If
                        End If
                        Dim strsurgerynumber = CType(RptTestStatusMainList.Items(i).FindControl("hidSurno"), HtmlInputHidden).Value.ToString
                        tblSurgery = objTheater.GetSurgeryInfo(strsurgerynumber)
                        ' The surgery date shown ends up as that of the last processed row; an
                        ' empty result makes Rows(0) throw, and the catch below logs it.
                        TxtSurgeryDate.Value = Format(tblSurgery.Rows(0)("SRD_DATE"), "dd/MM/yyyy")

                        'Operation notes
                        If tblSurgeryList.Rows.Count <= 0 Then
                            ' The first surgery's table becomes the accumulator and later tables'
                            ' rows are copied in with ImportRow, which relies on matching column
                            ' names.
                            tblSurgeryList = objTheater.GetSurgeryInfo(strsurgerynumber)
                        Else
                            If tblSurgery.Rows.Count > 0 Then
                                For Each row In tblSurgery.Rows
                                    tblSurgeryList.ImportRow(row)
                                Next
                            End If
                        End If
                        'INVASIVEINFO
                        tblCompleteSurgery = objTheater.GetCompletedSurgeryDetails(Trim(CStr(Session("HoCode"))), strsurgerynumber)
                        If tblSurgerydetails.Rows.Count <= 0 Then
                            ' The same accumulate-or-seed pattern is used for completed details.
                            ' For the first surgery the details are fetched twice and the second
                            ' fetch is kept.
                            tblSurgerydetails = objTheater.GetCompletedSurgeryDetails(Trim(CStr(Session("HoCode"))), strsurgerynumber)
                        Else
                            If tblCompleteSurgery.Rows.Count > 0 Then
                                For Each row In tblCompleteSurgery.Rows
                                    tblSurgerydetails.ImportRow(row)
                                Next
                            End If
                        End If

                    End If
                End If
            Next
            ' The end time is the maximum tracked by btnRowClick_Click, not derived from the rows
            ' here.
            strendtime = hdnMaxdte.Value
            ' If any ticked row lacks a start time the start is blanked. With exactly one ticked
            ' row the end is blanked as well, so one row without a start leaves both fields empty.
            If noStartTime = 1 Then
                strstarttime = ""
                If tickedCount = 1 Then
                    strendtime = ""
                End If
            End If
            ' Empty or unparsable strings fail conversion and leave the fields blank as reset
            ' earlier. Output drops the seconds and uses the invariant culture for the AM/PM
            ' marker.
            If _genFn.ConvertToDate(strstarttime, surgeryDate, "dd/MM/yyyy hh:mm:ss tt") Then
                TxtStartDate.Value = surgeryDate.ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture)
            End If
            If _genFn.ConvertToDate(strendtime, surgeryDate, "dd/MM/yyyy hh:mm:ss tt") Then
                TxtEndDate.Value = surgeryDate.ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture)
            End If
            ' Each role is filtered by EmpType and SurgenType, then reduced to distinct
            ' DO_CODE/DOC_NAME pairs with ToTable(True, ...), so a person appearing in several
            ' surgeries is listed once.
            If tblSurgerydetails.Rows.Count > 0 Then
                'Surgeons
                Dim CheifSurgeon = tblSurgerydetails.Select("EmpType='SR' and SurgenType='CHEIFSURG'")
                ' An empty match unbinds the repeater so names from an earlier selection
                ' disappear.
                If CheifSurgeon.Count > 0 Then
                    tblSurgeons = CheifSurgeon.CopyToDataTable
                    surgeryinfo = New DataView(tblSurgeons).ToTable(True, "DO_CODE", "DOC_NAME")
                    rptSurgeon.DataSource = surgeryinfo
                    rptSurgeon.DataBind()
                Else
                    rptSurgeon.DataSource = Nothing
                    rptSurgeon.DataBind()
                End If
                'Assistants
                Dim Assistants = tblSurgerydetails.Select("EmpType='SR' and (SurgenType like '%ASTSURG%' or SurgenType like '%NONE%')")
                If Assistants.Count > 0 Then
                    tblSurgeons = Assistants.CopyToDataTable
                    surgeryinfo = New DataView(tblSurgeons).ToTable(True, "DO_CODE", "DOC_NAME")
                    RptAssistants.DataSource = surgeryinfo
                    RptAssistants.DataBind()
                Else
                    RptAssistants.DataSource = Nothing
                    RptAssistants.DataBind()
                End If
                'Anaesthesiologist
                Dim Anaesthesiologist = tblSurgerydetails.Select("EmpType='AN' and (SurgenType like '%ANAS%' or SurgenType like '%NONE%')")
                If Anaesthesiologist.Count > 0 Then
                    tblSurgeons = Anaesthesiologist.CopyToDataTable
                    surgeryinfo = New DataView(tblSurgeons).ToTable(True, "DO_CODE", "DOC_NAME")
                    RptAnaesthasiologist.DataSource = surgeryinfo
                    RptAnaesthasiologist.DataBind()
                Else
                    RptAnaesthasiologist.DataSource = Nothing
                    RptAnaesthasiologist.DataBind()
                End If
                'Scrubnurse
                Dim Scrub = tblSurgerydetails.Select("EmpType='SN'")
                If Scrub.Count > 0 Then
                    tblSurgeons = Scrub.CopyToDataTable
                    surgeryinfo = New DataView(tblSurgeons).ToTable(True, "DO_CODE", "DOC_NAME")
                    RptScrub.DataSource = surgeryinfo
                    RptScrub.DataBind()
                Else
                    RptScrub.DataSource = Nothing
                    RptScrub.DataBind()
                End If
                'Circlenurse
                Dim Circle = tblSurgerydetails.Select("EmpType='CN'")
                If Circle.Count > 0 Then
                    tblSurgeons = Circle.CopyToDataTable
                    surgeryinfo = New DataView(tblSurgeons).ToTable(True, "DO_CODE", "DOC_NAME")
                    RptCirc.DataSource = surgeryinfo
                    RptCirc.DataBind()
                Else
                    RptCirc.DataSource = Nothing
                    RptCirc.DataBind()
                End If

                ' RptAnaesthasia is bound from the surgery info list rather than the completed
                ' details.
                If tblSurgeryList.Rows.Count > 0 Then

                    surgeryinfo = New DataView(tblSurgeryList).ToTable(True, "DO_CODE", "DOC_NAME")
                    RptAnaesthasia.DataSource = surgeryinfo
                    RptAnaesthasia.DataBind()
                Else
                    RptAnaesthasia.DataSource = Nothing
                    RptAnaesthasia.DataBind()
                End If

            Else
                ' RptAnaesthasia is not cleared on this branch and keeps its previous binding.
                rptSurgeon.DataSource = Nothing
                rptSurgeon.DataBind()
                RptAssistants.DataSource = Nothing
                RptAssistants.DataBind()
                RptAnaesthasiologist.DataSource = Nothing
                RptAnaesthasiologist.DataBind()
                RptScrub.DataSource = Nothing
                RptScrub.DataBind()
                RptCirc.DataSource = Nothing
                RptCirc.DataBind()
            End If
        Catch ex As Exception
            ' Errors are logged and swallowed, so repeaters bound before the failure keep their
            ' new data and the rest keep their old data.
            _genFn.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Protected Sub BtnNameofProcd_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNameofProcd.ServerClick
        ' Only the text is checked here; AddProcedure checks the hidden code.
        If Not txtNameofProcedure.Value = String.Empty Then
            AddProcedure()
            txtNameofProcedure.Value = String.Empty
            hidProcedureCOde.Value = String.Empty
            txtNameofProcedure.Focus()
        Else
            RunScript("ShowError('Warning','Enter name of procedure.');", False)
        End If
    End Sub
    ' Add new row to the procedure grid
    Private Function AddProcedure() As Boolean
        ' The list is rebuilt from the repeater's current items plus the new entry, then rebound.
        Dim dtProcedureLog As New DataTable
        dtProcedureLog.Columns.Add("SRC_DESC")
        dtProcedureLog.Columns.Add("SR_CODE")
        Dim lblProcedure As Label
        Dim HidProcdCode As HtmlInputHidden
        For i = 0 To rptProcedure.Items.Count - 1
            lblProcedure = CType(rptProcedure.Items(i).FindControl("lblProcedure"), Label)
            HidProcdCode = CType(rptProcedure.Items(i).FindControl("HidProcdCode"), HtmlInputHidden)
            ' A duplicate code aborts before rebinding, so the grid is left unchanged. An empty
            ' hidden code matches any existing item with an empty code.
            If HidProcdCode.Value = hidProcedureCOde.Value Then
                RunScript("ShowError('Warning','Procedure Already Selected');", False)
                Return False
            End If
            dtProcedureLog.Rows.Add(lblProcedure.Text, HidProcdCode.Value)

        Next
        ' Without a code the warning is shown, but the existing rows are still rebound and True is
        ' returned.
        If Not hidProcedureCOde.Value = String.Empty Then
            dtProcedureLog.Rows.Add(txtNameofProcedure.Value.Trim, hidProcedureCOde.Value)
        Else
            RunScript("ShowError('Warning','Enter Valid Procedure Name.');", False)
        End If

        rptProcedure.DataSource = dtProcedureLog
        rptProcedure.DataBind()
        Return True

    End Function
    ''' <summary>
    ''' DBNull yields an empty string.
    ''' </summary>
    Protected Function TrimString(ByVal obj As Object, ByVal Len As Integer) As String
        Dim TrimStr As String

        If IsDBNull(obj) Then
            TrimStr = ""
        ElseIf obj.ToString.Trim.Length > Len Then
            TrimStr = obj.ToString.Substring(0, Len)
        Else
            TrimStr = obj.ToString
        End If

        Return TrimStr
    End Function
    Protected Sub rptProcedure_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptProcedure.ItemCommand
        ' DeleteRow keeps every item whose code differs from the command argument, so all items
        ' sharing that code are removed.
        If e.CommandName = "DeleteRow" Then
            Dim dtProcedureLog As New DataTable
            dtProcedureLog.Columns.Add("SRC_DESC")
            dtProcedureLog.Columns.Add("SR_CODE")
            Dim lblProcedure As Label
            Dim HidProcdCode As HtmlInputHidden
            For i = 0 To rptProcedure.Items.Count - 1
                lblProcedure = CType(rptProcedure.Items(i).FindControl("lblProcedure"), Label)
                HidProcdCode = CType(rptProcedure.Items(i).FindControl("HidProcdCode"), HtmlInputHidden)
                If Not HidProcdCode.Value = e.CommandArgument.ToString Then
                    dtProcedureLog.Rows.Add(lblProcedure.Text, HidProcdCode.Value)
                End If
            Next
            ' When nothing remains the repeater is bound to Nothing, which clears it.
            If dtProcedureLog.Rows.Count > 0 Then
                rptProcedure.DataSource = dtProcedureLog
                rptProcedure.DataBind()
            Else
                rptProcedure.DataSource = Nothing
                rptProcedure.DataBind()
            End If
        End If

    End Sub
    ' Add new row to the surgeon grid
    Private Function AddSurgeon() As Boolean
        ' Works like AddProcedure but checks for duplicates only when the name box is non-empty.
        ' And is not short-circuiting, so both sides are evaluated.
        Dim dtSurgeons As New DataTable
        dtSurgeons.Columns.Add("DOC_NAME")
        dtSurgeons.Columns.Add("DO_CODE")
        Dim lblSurgeon As Label
        Dim rptSurgeonCode As HtmlInputHidden
        For i = 0 To rptSurgeon.Items.Count - 1
            lblSurgeon = CType(rptSurgeon.Items(i).FindControl("lblSurgeon"), Label)
            rptSurgeonCode = CType(rptSurgeon.Items(i).FindControl("rptSurgeonCode"), HtmlInputHidden)
            If rptSurgeonCode.Value = hidSurgenCode.Value And Not TxtSurgeon.Value.Trim = "" Then
                RunScript("ShowError('Warning','Surgeon Already Selected');", False)
                Return False
            End If
            dtSurgeons.Rows.Add(lblSurgeon.Text, rptSurgeonCode.Value)

        Next
        ' An empty name returns False without rebinding, leaving the grid as it was.
        If Not TxtSurgeon.Value.Trim = "" Then
            dtSurgeons.Rows.Add(TxtSurgeon.Value.Trim, hidSurgenCode.Value)
        Else
            RunScript("ShowError('Warning','Enter Valid Surgeon Name.');", False)
            Return False
        End If

        rptSurgeon.DataSource = dtSurgeons
        rptSurgeon.DataBind()
        Return True

    End Function
    ''' <summary>
    ''' Same pattern as AddSurgeon for the assistants grid: a duplicate code or an empty name
    ''' returns False without rebinding, otherwise the existing items plus the new name and code are
    ''' rebound.
    ''' </summary>
    Private Function AddAssistants() As Boolean
        Dim dtAssistants As New DataTable
        dtAssistants.Columns.Add("DOC_NAME")
        dtAssistants.Columns.Add("DO_CODE")
        Dim lblAssistants As Label
        Dim rptAssistantsCode As HtmlInputHidden
        For i = 0 To RptAssistants.Items.Count - 1
            lblAssistants = CType(RptAssistants.Items(i).FindControl("lblAssistants"), Label)
            rptAssistantsCode = CType(RptAssistants.Items(i).FindControl("rptAssistantsCode"), HtmlInputHidden)
            If rptAssistantsCode.Value = hidAssistantsCode.Value And Not TxtAssistants.Value.Trim = "" Then
                RunScript("ShowError('Warning','Assistant Already Selected');", False)
                Return False
            End If
            dtAssistants.Rows.Add(lblAssistants.Text, rptAssistantsCode.Value)

        Next
        If Not TxtAssistants.Value.Trim = "" Then
            dtAssistants.Rows.Add(TxtAssistants.Value.Trim, hidAssistantsCode.Value)
        Else
            RunScript("ShowError('Warning','Enter Valid Assistant Name.');", False)
            Return False
        End If

        RptAssistants.DataSource = dtAssistants
        RptAssistants.DataBind()
        Return True

    End Function

End Class
