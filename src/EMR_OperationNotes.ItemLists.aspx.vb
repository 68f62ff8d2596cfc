Imports Cylaza.Mediware.CAS.Domain
Imports System.Web.Services
Imports System.IO
Imports System.Data.SqlClient
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.HttpContext
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Class EMR_OperationNotes
    Inherits System.Web.UI.Page

#Region "Add Record"

    ''' <summary>
    ''' Runs AddAssistants only when a code was picked into hidAssistantsCode. The name box and code
    ''' are then cleared and focus returned, whatever the call did.
    ''' </summary>
    Protected Sub BtnAssistants_ServerClick(sender As Object, e As EventArgs) Handles BtnAssistants.ServerClick
        If hidAssistantsCode.Value <> String.Empty Then
            AddAssistants()
            TxtAssistants.Value = String.Empty
            hidAssistantsCode.Value = String.Empty
            TxtAssistants.Focus()
        Else
            RunScript("ShowError('Warning','Enter Valid Assistants Name.');", False)
        End If
    End Sub

    ''' <summary>
    ''' Registers Script to run on the client. addScriptTag wraps it in a jQuery document-ready
    ''' handler, while the script tags themselves are always added by the final True.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            ' For example, ShowError('x') becomes $(document).ready(function() {
            ' ShowError('x')});.
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ' ScriptManager keeps only the first block registered for a given type and key, so the key
        ' joins a timestamp with a Rnd fraction to let several calls in one postback each
        ' register.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' Deletes from the surgeon list by rebuilding its DOC_NAME/DO_CODE table from the rendered
    ''' items and rebinding without the chosen code. The rebuild is needed because the repeater
    ''' keeps its items across postbacks but not its source table.
    ''' </summary>
    Protected Sub rptSurgeon_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptSurgeon.ItemCommand
        If e.CommandName = "DeleteRow" Then
            Dim dt As New DataTable
            dt.Columns.Add("DOC_NAME")
            dt.Columns.Add("DO_CODE")
            Dim lbl As Label
            Dim HidID As HtmlInputHidden
            ' Each item template must contain lblSurgeon and rptSurgeonCode, since the FindControl
            ' results are used without a Nothing check.
            For i As Integer = 0 To rptSurgeon.Items.Count - 1
                lbl = rptSurgeon.Items.Item(i).FindControl("lblSurgeon")
                HidID = rptSurgeon.Items.Item(i).FindControl("rptSurgeonCode")
                ' Every row whose code equals the command argument is dropped, so duplicates of
                ' one code all go at once.
                If HidID.Value <> e.CommandArgument.ToString() Then
                    dt.Rows.Add(lbl.Text, HidID.Value)
                End If
            Next i
            ' An emptied list is bound to Nothing, which clears the repeater instead of leaving
            ' the old items showing.
            If dt.Rows.Count > 0 Then
                rptSurgeon.DataSource = dt
                rptSurgeon.DataBind()
            Else
                rptSurgeon.DataSource = Nothing
                rptSurgeon.DataBind()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same rebuild-and-rebind removal as rptSurgeon_ItemCommand, applied to the assistants list.
    ''' </summary>
    Protected Sub RptAssistants_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptAssistants.ItemCommand
        If e.CommandName = "DeleteRow" Then
            Dim dt As New DataTable
            dt.Columns.Add("DOC_NAME")
            dt.Columns.Add("DO_CODE")
            Dim lbl As Label
            Dim HidID As HtmlInputHidden
            For i As Integer = 0 To RptAssistants.Items.Count - 1
                lbl = RptAssistants.Items.Item(i).FindControl("lblAssistants")
                HidID = RptAssistants.Items.Item(i).FindControl("rptAssistantsCode")
                If HidID.Value <> e.CommandArgument.ToString() Then
                    dt.Rows.Add(lbl.Text, HidID.Value)
                End If
            Next i
            If dt.Rows.Count > 0 Then

                RptAssistants.DataSource = dt
                RptAssistants.DataBind()
            Else

                RptAssistants.DataSource = Nothing
                RptAssistants.DataBind()
            End If
        End If
    End Sub


    ''' <summary>
    ''' The add only runs once a nurse code was picked. The inputs are cleared even when
    ''' AddScrubNurse refuses a duplicate, so the user must pick again.
    ''' </summary>
    Protected Sub BtnScrub_ServerClick(sender As Object, e As EventArgs) Handles BtnScrub.ServerClick
        If hidScrubNurseCode.Value <> String.Empty Then
            AddScrubNurse()
            TxtScrubNurse.Value = String.Empty
            hidScrubNurseCode.Value = String.Empty
            TxtScrubNurse.Focus()
        Else
            RunScript("ShowError('Warning','Enter Valid Scrub Nurse Name.');", False)
        End If
    End Sub

    ''' <summary>
    ''' Appends the typed scrub nurse to RptScrub and returns True, or shows a warning and returns
    ''' False leaving the list unchanged.
    ''' </summary>
    Private Function AddScrubNurse() As Boolean
        Dim dt As New DataTable
        dt.Columns.Add("DOC_NAME")
        dt.Columns.Add("DO_CODE")
        Dim lbl As Label
        Dim HidID As HtmlInputHidden
        For i As Integer = 0 To RptScrub.Items.Count - 1
            lbl = RptScrub.Items.Item(i).FindControl("lblScrub")
            HidID = RptScrub.Items.Item(i).FindControl("rptScrubNurseCode")
            ' A row with the same code as the pending one counts as a duplicate only while the
            ' name box is non-empty; an empty name falls through to the check below.
            If HidID.Value = hidScrubNurseCode.Value And TxtScrubNurse.Value.Trim <> "" Then
                RunScript("ShowError('Warning','Scrub Nurse Already Selected');", False)
                Return False
            Else
                ' Existing rows are copied in display order so the new nurse ends up last.
                dt.Rows.Add(lbl.Text, HidID.Value)
            End If
        Next i
        ' The typed name, not a looked-up one, is stored as DOC_NAME alongside the code from the
        ' hidden field.
        If TxtScrubNurse.Value.Trim <> "" Then
            dt.Rows.Add(TxtScrubNurse.Value.Trim, hidScrubNurseCode.Value)
        Else
            RunScript("ShowError('Warning','Enter Valid Scrub Nurse Name.');", False)
            Return False
        End If
        ' Binding happens only after every check passed, so a False return never alters the list.
        RptScrub.DataSource = dt
        RptScrub.DataBind()
        Return True
    End Function

    ''' <summary>
    ''' Follows the same flow as AddScrubNurse for the circulating nurse list. It refuses a code
    ''' already listed; otherwise it appends the typed name and code and rebinds.
    ''' </summary>
    Private Function AddCircNurse() As Boolean
        Dim dt As New DataTable
        dt.Columns.Add("DOC_NAME")
        dt.Columns.Add("DO_CODE")
        Dim lbl As Label
        Dim HidID As HtmlInputHidden
        For i As Integer = 0 To RptCirc.Items.Count - 1
            lbl = RptCirc.Items.Item(i).FindControl("lblCirc")
            HidID = RptCirc.Items.Item(i).FindControl("rptCirculatingCode")
            If HidID.Value = hidCirculatingCode.Value And TxtCirculating.Value.Trim <> "" Then
                RunScript("ShowError('Warning','Circulating Nurse Already Selected');", False)
                Return False
            Else
                dt.Rows.Add(lbl.Text, HidID.Value)
            End If
        Next i
        If TxtCirculating.Value.Trim <> "" Then
            dt.Rows.Add(TxtCirculating.Value.Trim, hidCirculatingCode.Value)
        Else
            RunScript("ShowError('Warning','Enter Valid Circulating Nurse Name.');", False)
            Return False
        End If
        RptCirc.DataSource = dt
        RptCirc.DataBind()
        Return True
    End Function


    ''' <summary>
    ''' Guarded and cleared like BtnScrub_ServerClick; the Boolean from AddCircNurse is not used.
    ''' </summary>
    Protected Sub BtnCirculating_ServerClick(sender As Object, e As EventArgs) Handles BtnCirculating.ServerClick
        If hidCirculatingCode.Value <> String.Empty Then
            AddCircNurse()
            TxtCirculating.Value = String.Empty
            hidCirculatingCode.Value = String.Empty
            TxtCirculating.Focus()
        Else
            RunScript("ShowError('Warning','Enter Valid Circulating Nurse Name.');", False)
        End If
    End Sub


    ''' <summary>
    ''' Removes the scrub nurse rows whose code matches the command argument by rebuilding and
    ''' rebinding the list.
    ''' </summary>
    Protected Sub RptScrub_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptScrub.ItemCommand
        If e.CommandName = "DeleteRow" Then
            Dim dt As New DataTable
            dt.Columns.Add("DOC_NAME")
            dt.Columns.Add("DO_CODE")
            Dim lbl As Label
            Dim HidID As HtmlInputHidden
            For i As Integer = 0 To RptScrub.Items.Count - 1
                lbl = RptScrub.Items.Item(i).FindControl("lblScrub")
                HidID = RptScrub.Items.Item(i).FindControl("rptScrubNurseCode")
                If HidID.Value <> e.CommandArgument.ToString() Then
                    dt.Rows.Add(lbl.Text, HidID.Value)
                End If
            Next i
            If dt.Rows.Count > 0 Then
                RptScrub.DataSource = dt
                RptScrub.DataBind()
            Else
                RptScrub.DataSource = Nothing
                RptScrub.DataBind()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Circulating nurse removal, built the same way as RptScrub_ItemCommand.
    ''' </summary>
    Protected Sub RptCirc_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptCirc.ItemCommand
        If e.CommandName = "DeleteRow" Then
            Dim dt As New DataTable
            dt.Columns.Add("DOC_NAME")
            dt.Columns.Add("DO_CODE")
            Dim lbl As Label
            Dim HidID As HtmlInputHidden
            For i As Integer = 0 To RptCirc.Items.Count - 1
                lbl = RptCirc.Items.Item(i).FindControl("lblCirc")
                HidID = RptCirc.Items.Item(i).FindControl("rptCirculatingCode")
                If HidID.Value <> e.CommandArgument.ToString() Then
                    dt.Rows.Add(lbl.Text, HidID.Value)
                End If
            Next i
            If dt.Rows.Count > 0 Then
                RptCirc.DataSource = dt
                RptCirc.DataBind()
            Else
                RptCirc.DataSource = Nothing
                RptCirc.DataBind()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the typed anaesthesiologist with the duplicate and empty-name checks used by
    ''' AddScrubNurse.
    ''' </summary>
    Private Function AddAnaesthasiologist() As Boolean
        Dim dt As New DataTable
        dt.Columns.Add("DOC_NAME")
        dt.Columns.Add("DO_CODE")
        Dim lbl As Label
        Dim HidID As HtmlInputHidden
        For i As Integer = 0 To RptAnaesthasiologist.Items.Count - 1
            lbl = RptAnaesthasiologist.Items.Item(i).FindControl("lblAnaesthasiologist")
            HidID = RptAnaesthasiologist.Items.Item(i).FindControl("rptAnaesthasiologistCode")
            If HidID.Value = hidAnaesthasiologistCode.Value And TxtAnaesthasiologist.Value.Trim <> "" Then
                RunScript("ShowError('Warning','Anesthesiologist Already Selected');", False)
                Return False
            Else
                dt.Rows.Add(lbl.Text, HidID.Value)
            End If
        Next i
        If TxtAnaesthasiologist.Value.Trim <> "" Then
            dt.Rows.Add(TxtAnaesthasiologist.Value.Trim, hidAnaesthasiologistCode.Value)
        Else
            RunScript("ShowError('Warning','Enter Valid Anesthesiologist.');", False)
            Return False
        End If
        RptAnaesthasiologist.DataSource = dt
        RptAnaesthasiologist.DataBind()
        Return True
    End Function

    ''' <summary>
    ''' Anaesthesia types share the DOC_NAME/DO_CODE columns of the staff lists, the same names
    ''' GetSurgeryInfo gives them.
    ''' </summary>
    Private Function AddAnaesthasia() As Boolean
        Dim dt As New DataTable
        dt.Columns.Add("DOC_NAME")
        dt.Columns.Add("DO_CODE")
        Dim lbl As Label
        Dim HidID As HtmlInputHidden
        For i As Integer = 0 To RptAnaesthasia.Items.Count - 1
            lbl = RptAnaesthasia.Items.Item(i).FindControl("lblAnaesthasia")
            HidID = RptAnaesthasia.Items.Item(i).FindControl("rptAnaesthasiaCode")
            If HidID.Value = hidAnaesthasiaCode.Value And TxtAnaesthasia.Value.Trim <> "" Then
                RunScript("ShowError('Warning','Anesthesia Already Selected');", False)
                Return False
            Else
                dt.Rows.Add(lbl.Text, HidID.Value)
            End If
        Next i
        If TxtAnaesthasia.Value.Trim <> "" Then
            dt.Rows.Add(TxtAnaesthasia.Value.Trim, hidAnaesthasiaCode.Value)
        Else
            RunScript("ShowError('Warning','Enter Valid Type of Anesthesia.');", False)
            Return False
        End If
        RptAnaesthasia.DataSource = dt
        RptAnaesthasia.DataBind()
        Return True
    End Function

    ''' <summary>
    ''' Adds only with a picked anaesthesia code, then clears the inputs whatever AddAnaesthasia
    ''' returned.
    ''' </summary>
    Protected Sub BtnAnaesthasia_ServerClick(sender As Object, e As EventArgs) Handles BtnAnaesthasia.ServerClick
        If hidAnaesthasiaCode.Value <> String.Empty Then
            AddAnaesthasia()
            TxtAnaesthasia.Value = String.Empty
            hidAnaesthasiaCode.Value = String.Empty
            TxtAnaesthasia.Focus()
        Else
            RunScript("ShowError('Warning','Enter Valid Anesthesia Name.');", False)
        End If
    End Sub

    ''' <summary>
    ''' Same guard and reset, applied to the anaesthesiologist inputs.
    ''' </summary>
    Protected Sub BtnAnaesthasiologist_ServerClick(sender As Object, e As EventArgs) Handles BtnAnaesthasiologist.ServerClick
        If hidAnaesthasiologistCode.Value <> String.Empty Then
            AddAnaesthasiologist()
            TxtAnaesthasiologist.Value = String.Empty
            hidAnaesthasiologistCode.Value = String.Empty
            TxtAnaesthasiologist.Focus()
        Else
            RunScript("ShowError('Warning','Enter Valid Anesthesiologist Name.');", False)
        End If
    End Sub

    ''' <summary>
    ''' Drops the anaesthesia type rows whose code matches the command argument.
    ''' </summary>
    Protected Sub RptAnaesthasia_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptAnaesthasia.ItemCommand
        If e.CommandName = "DeleteRow" Then
            Dim dt As New DataTable
            dt.Columns.Add("DOC_NAME")
            dt.Columns.Add("DO_CODE")
            Dim lbl As Label
            Dim HidID As HtmlInputHidden
            For i As Integer = 0 To RptAnaesthasia.Items.Count - 1
                lbl = RptAnaesthasia.Items.Item(i).FindControl("lblAnaesthasia")
                HidID = RptAnaesthasia.Items.Item(i).FindControl("rptAnaesthasiaCode")
                If HidID.Value <> e.CommandArgument.ToString() Then
                    dt.Rows.Add(lbl.Text, HidID.Value)
                End If
            Next i
            If dt.Rows.Count > 0 Then
                RptAnaesthasia.DataSource = dt
                RptAnaesthasia.DataBind()
            Else
                RptAnaesthasia.DataSource = Nothing
                RptAnaesthasia.DataBind()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops the anaesthesiologist rows whose code matches the command argument; an emptied list is
    ''' cleared by binding Nothing.
    ''' </summary>
    Protected Sub RptAnaesthasiologist_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptAnaesthasiologist.ItemCommand
        If e.CommandName = "DeleteRow" Then
            Dim dt As New DataTable
            dt.Columns.Add("DOC_NAME")
            dt.Columns.Add("DO_CODE")
            Dim lbl As Label
            Dim HidID As HtmlInputHidden
            For i As Integer = 0 To RptAnaesthasiologist.Items.Count - 1
                lbl = RptAnaesthasiologist.Items.Item(i).FindControl("lblAnaesthasiologist")
                HidID = RptAnaesthasiologist.Items.Item(i).FindControl("rptAnaesthasiologistCode")
                If HidID.Value <> e.CommandArgument.ToString() Then
                    dt.Rows.Add(lbl.Text, HidID.Value)
                End If
            Next i
            If dt.Rows.Count > 0 Then
                RptAnaesthasiologist.DataSource = dt
                RptAnaesthasiologist.DataBind()
            Else
                RptAnaesthasiologist.DataSource = Nothing
                RptAnaesthasiologist.DataBind()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Wound rows pair a closure (WO_DESC, WO_CODE) with a suture material (SM_DESC, SM_CODE), and
    ''' both must be given to add one.
    ''' </summary>
    Private Function AddWound() As Boolean
        Dim dt As New DataTable
        dt.Columns.Add("WO_DESC")
        dt.Columns.Add("WO_CODE")
        dt.Columns.Add("SM_DESC")
        dt.Columns.Add("SM_CODE")
        Dim lbl As Label
        Dim HidID As HtmlInputHidden
        Dim lblS As Label
        Dim HidIDS As HtmlInputHidden

        For i As Integer = 0 To RptWound.Items.Count - 1
            lbl = RptWound.Items.Item(i).FindControl("lblWound")
            HidID = RptWound.Items.Item(i).FindControl("rptWoundCode")
            lblS = RptWound.Items.Item(i).FindControl("LblStuture")
            HidIDS = RptWound.Items.Item(i).FindControl("RptStutureCode")
            ' Only the pair is checked. With row W1/S1 listed, adding W1 with S2 is accepted and
            ' W1 with S1 is refused.
            If (HidID.Value = hidWoundCode.Value And TxtWound.Value.Trim <> "") AndAlso (HidIDS.Value = hidStutureCode.Value And TxtStuture.Value.Trim <> "") Then
                RunScript("ShowError('Warning','Wound Closure & Suture Material Already Selected');", False)
                Return False
            Else
                dt.Rows.Add(lbl.Text, HidID.Value, lblS.Text, HidIDS.Value)
            End If
        Next i
        ' Both names must be typed; either one missing refuses the add, even if the codes are set.
        If TxtWound.Value.Trim <> "" And TxtStuture.Value.Trim <> "" Then
            dt.Rows.Add(TxtWound.Value.Trim, hidWoundCode.Value, TxtStuture.Value.Trim, hidStutureCode.Value)
        Else
            RunScript("ShowError('Warning','Enter Valid Wound Closure & Suture Material Name.');", False)
            Return False
        End If
        RptWound.DataSource = dt
        RptWound.DataBind()
        Return True
    End Function

    ''' <summary>
    ''' Both codes must be picked before AddWound runs, since only the codes are checked here. All
    ''' four inputs are then cleared and focus returns to the wound box.
    ''' </summary>
    Protected Sub BtnWound_ServerClick(sender As Object, e As EventArgs) Handles BtnWound.ServerClick
        If hidWoundCode.Value <> String.Empty And hidStutureCode.Value <> String.Empty Then
            AddWound()
            TxtWound.Value = String.Empty
            hidWoundCode.Value = String.Empty
            TxtStuture.Value = String.Empty
            hidStutureCode.Value = String.Empty
            TxtWound.Focus()
        Else
            RunScript("ShowError('Warning','Enter Valid Wound Closure/Suture Material Name.');", False)
        End If
    End Sub

    ''' <summary>
    ''' Implant rows carry a size and a count as free text taken from TxtSize and TxtNo; neither is
    ''' checked as a number.
    ''' </summary>
    Private Function AddImplants() As Boolean
        Dim dt As New DataTable
        dt.Columns.Add("IMPLANT_DESC")
        dt.Columns.Add("IMPLANT_CODE")
        dt.Columns.Add("SIZES")
        dt.Columns.Add("TOTALNO")
        Dim lbl As Label
        Dim HidID As HtmlInputHidden
        Dim lblSize As Label
        Dim lblNo As Label

        For i As Integer = 0 To RptImplants.Items.Count - 1
            lbl = RptImplants.Items.Item(i).FindControl("lblImplants")
            HidID = RptImplants.Items.Item(i).FindControl("rptImplantsCode")
            lblSize = RptImplants.Items.Item(i).FindControl("LblImplantsSize")
            lblNo = RptImplants.Items.Item(i).FindControl("LblImplantsNo")
            ' Only the implant code is compared: with implant I1 listed in size 10, adding I1 in
            ' size 12 is refused. An empty size or count skips this check and is refused below
            ' instead.
            If HidID.Value = hidImplantsCode.Value And TxtImplants.Value.Trim <> "" And TxtSize.Value.Trim <> "" And TxtNo.Value.Trim <> "" Then
                RunScript("ShowError('Warning','Implants Already Selected');", False)
                Return False
            Else
                dt.Rows.Add(lbl.Text, HidID.Value, lblSize.Text, lblNo.Text)
            End If
        Next i
        ' Name, size and count must all be typed for the new row.
        If TxtImplants.Value.Trim <> "" And TxtSize.Value.Trim <> "" And TxtNo.Value.Trim <> "" Then
            dt.Rows.Add(TxtImplants.Value.Trim, hidImplantsCode.Value, TxtSize.Value.Trim, TxtNo.Value.Trim)
        Else
            RunScript("ShowError('Warning','Enter Valid Implants Details.');", False)
            Return False
        End If
        RptImplants.DataSource = dt
        RptImplants.DataBind()
        Return True
    End Function

    ''' <summary>
    ''' Trim makes a blank-only code count as no selection.
    ''' </summary>
    Protected Sub BtnImplants_ServerClick(sender As Object, e As EventArgs) Handles BtnImplants.ServerClick
        If Trim(hidImplantsCode.Value) <> String.Empty Then
            AddImplants()
            TxtImplants.Value = String.Empty
            hidImplantsCode.Value = String.Empty
            TxtSize.Value = String.Empty
            TxtNo.Value = String.Empty
            TxtImplants.Focus()
        Else
            RunScript("ShowError('Warning','Enter Valid Implants Name.');", False)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Page method that deletes the operation note whose code is in paramData("OtCode") and returns
    ''' "True" or "False" as text.
    ''' </summary>
    <WebMethod()>
    Public Shared Function DeleteOpNotes(ByVal paramData As Dictionary(Of String, String)) As String
        Dim objBLL As OperationNotesBLL
        Dim blnResult As Boolean
        Dim strResult As String = Nothing
        Dim objGen As New GenFunction
        objBLL = New OperationNotesBLL
        Try
            ' A missing OtCode key, or a value CLng cannot convert, throws here; the error is
            ' logged and strResult stays Nothing.
            blnResult = objBLL.DeleteOperationNotes(CLng(paramData("OtCode")))
            strResult = CStr(blnResult)
        Catch ex As Exception
            objGen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        ' Callers receive Nothing rather than "False" when an exception was logged.
        Return strResult
    End Function

End Class
