Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class emr_operationnotes_aspx
    Inherits Global.EMR_OperationNotes

    ''' <summary>
    ''' Builds the content of UpdatePanel1's template. Each control is appended to the container in
    ''' the order it should render, with LiteralControl instances carrying the HTML between them, so
    ''' reordering these AddParsedSubObject calls reorders the page output. The method runs each
    ''' time the template is instantiated into the panel's content container, not when
    ''' __BuildControlUpdatePanel1 creates the panel itself.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub BuildUpdatePanel1Content(ByVal container As Control)
        ' These locals hold each control only from its build call until it is added to the
        ' container; nothing here keeps them afterwards.
        Dim hdnSurgNumCtrl As HtmlInputHidden
        Dim rptTestStatusMainListCtrl As Repeater
        Dim txtSurgeryDateCtrl, txtStartDateCtrl, txtEndDateCtrl, txtSurgeonCtrl As HtmlInputText
        Dim btnSurgeonCtrl As HtmlInputButton
        Dim txtAssistantsCtrl As HtmlInputText
        Dim btnAssistantsCtrl As HtmlInputButton
        Dim rptSurgeonCtrl, rptAssistantsCtrl As Repeater
        Dim hidOPNoteCodeCtrl As HtmlInputHidden
        Dim txtScrubNurseCtrl As HtmlInputText
        Dim btnScrubCtrl As HtmlInputButton
        Dim txtCirculatingCtrl As HtmlInputText
        Dim btnCirculatingCtrl As HtmlInputButton
        Dim rptScrubCtrl, rptCircCtrl As Repeater
        Dim txtAnaesthasiologistCtrl As HtmlInputText
        Dim btnAnaesthasiologistCtrl As HtmlInputButton
        Dim txtAnaesthasiaCtrl As HtmlInputText
        Dim btnAnaesthasiaCtrl As HtmlInputButton
        Dim hdnNewCtrl As HtmlInputHidden
        Dim rptAnaesthasiologistCtrl, rptAnaesthasiaCtrl As Repeater
        Dim hdnMindteCtrl, hdnMaxdteCtrl, hdnsurgnoCtrl, hdnchknameCtrl, hdnchkidCtrl, hdncheckCtrl As HtmlInputHidden
        ' Adding through IParserAccessor appends each child as if it had been parsed from markup,
        ' so the container owns the children and renders them in exactly this sequence.
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl("                       " & vbCrLf & "                        "))
        ' The first three hidden fields sit before the DivContentList markup, so they render
        ' outside that div but still inside the panel.
        hdnSurgNumCtrl = __BuildControlHdnSurgNum()
        parser.AddParsedSubObject(hdnSurgNumCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        hidOPNoteCodeCtrl = __BuildControlhidOPNoteCode()
        parser.AddParsedSubObject(hidOPNoteCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        hdnNewCtrl = __BuildControlhdnNew()
        parser.AddParsedSubObject(hdnNewCtrl)
        ' Opens the DivContentList div as plain literal markup rather than a server control, so it
        ' has no field or ID on the server. It is closed only by the last literal in this method,
        ' so every control added in between renders inside it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div id=""DivContentList"" style=""width: 100%; color: Black; box-sizing: border-box"">" & vbCrLf & vbCrLf & "                            "))
        ' Six hidden fields follow with only whitespace literals between them. They are added in a
        ' fixed order, so their rendered order matches these calls.
        hdnMindteCtrl = __BuildControlhdnMindte()
        parser.AddParsedSubObject(hdnMindteCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        hdnMaxdteCtrl = __BuildControlhdnMaxdte()
        parser.AddParsedSubObject(hdnMaxdteCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        hdnsurgnoCtrl = __BuildControlhdnsurgno()
        parser.AddParsedSubObject(hdnsurgnoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        hdnchknameCtrl = __BuildControlhdnchkname()
        parser.AddParsedSubObject(hdnchknameCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        hdnchkidCtrl = __BuildControlhdnchkid()
        parser.AddParsedSubObject(hdnchkidCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        hdncheckCtrl = __BuildControlhdncheck()
        parser.AddParsedSubObject(hdncheckCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            "))
        ' The repeater comes first inside the div, ahead of every text box, button and the later
        ' repeaters.
        rptTestStatusMainListCtrl = __BuildControlRptTestStatusMainList()
        parser.AddParsedSubObject(rptTestStatusMainListCtrl)
        ' CreateResourceBasedLiteralControl takes an offset and a length into the page's string
        ' resource. The slices used in this method are contiguous: each offset equals the previous
        ' offset plus its length, e.g. 5985 + 403 = 6388 for the next call and 6388 + 405 = 6793
        ' after that. Changing one pair without adjusting the others shifts the markup taken from
        ' the resource.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5985, 403, True))
        txtSurgeryDateCtrl = __BuildControlTxtSurgeryDate()
        parser.AddParsedSubObject(txtSurgeryDateCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6388, 405, True))
        txtStartDateCtrl = __BuildControlTxtStartDate()
        parser.AddParsedSubObject(txtStartDateCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6793, 259, True))
        txtEndDateCtrl = __BuildControlTxtEndDate()
        parser.AddParsedSubObject(txtEndDateCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7052, 425, True))
        txtSurgeonCtrl = __BuildControlTxtSurgeon()
        parser.AddParsedSubObject(txtSurgeonCtrl)
        ' Inline markup closes the cell that holds the preceding text box and opens a 9%-wide cell
        ' for its button. The later text box and button pairs use the same pattern, alternating
        ' between 9% and 5% cells.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 9%;"">" & vbCrLf & "                                        "))
        btnSurgeonCtrl = __BuildControlBtnSurgeon()
        parser.AddParsedSubObject(btnSurgeonCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7477, 280, True))
        txtAssistantsCtrl = __BuildControlTxtAssistants()
        parser.AddParsedSubObject(txtAssistantsCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        "))
        btnAssistantsCtrl = __BuildControlBtnAssistants()
        parser.AddParsedSubObject(btnAssistantsCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7757, 356, True))
        ' After each pair of text box and button rows, two repeaters are added one after the
        ' other, each wrapped in a resource-based literal.
        rptSurgeonCtrl = __BuildControlrptSurgeon()
        parser.AddParsedSubObject(rptSurgeonCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8113, 295, True))
        rptAssistantsCtrl = __BuildControlRptAssistants()
        parser.AddParsedSubObject(rptAssistantsCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8408, 344, True))
        txtScrubNurseCtrl = __BuildControlTxtScrubNurse()
        parser.AddParsedSubObject(txtScrubNurseCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 9%;"">" & vbCrLf & "                                        "))
        btnScrubCtrl = __BuildControlBtnScrub()
        parser.AddParsedSubObject(btnScrubCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8752, 287, True))
        txtCirculatingCtrl = __BuildControlTxtCirculating()
        parser.AddParsedSubObject(txtCirculatingCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        "))
        btnCirculatingCtrl = __BuildControlBtnCirculating()
        parser.AddParsedSubObject(btnCirculatingCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9039, 356, True))
        rptScrubCtrl = __BuildControlRptScrub()
        parser.AddParsedSubObject(rptScrubCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9395, 289, True))
        rptCircCtrl = __BuildControlRptCirc()
        parser.AddParsedSubObject(rptCircCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9684, 349, True))
        txtAnaesthasiologistCtrl = __BuildControlTxtAnaesthasiologist()
        parser.AddParsedSubObject(txtAnaesthasiologistCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 9%;"">" & vbCrLf & "                                        "))
        btnAnaesthasiologistCtrl = __BuildControlBtnAnaesthasiologist()
        parser.AddParsedSubObject(btnAnaesthasiologistCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10033, 288, True))
        txtAnaesthasiaCtrl = __BuildControlTxtAnaesthasia()
        parser.AddParsedSubObject(txtAnaesthasiaCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        "))
        btnAnaesthasiaCtrl = __BuildControlBtnAnaesthasia()
        parser.AddParsedSubObject(btnAnaesthasiaCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10321, 368, True))
        rptAnaesthasiologistCtrl = __BuildControlRptAnaesthasiologist()
        parser.AddParsedSubObject(rptAnaesthasiologistCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10689, 276, True))
        rptAnaesthasiaCtrl = __BuildControlRptAnaesthasia()
        parser.AddParsedSubObject(rptAnaesthasiaCtrl)
        ' Closes the DivContentList div opened earlier; removing this literal would leave that div
        ' unclosed in the rendered page.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        " & vbCrLf & "                    "))
    End Sub

    ''' <summary>
    ''' Builds a trigger so that a ServerClick on the control with ID BtnSave causes an asynchronous
    ''' postback that refreshes UpdatePanel1. The ID is a plain string resolved at run time, so
    ''' renaming that control without editing this string makes the panel fail when it tries to find
    ''' the trigger's control.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildSaveTrigger() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "BtnSave"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' Same shape as the save trigger, bound to BtnNew. Only its ServerClick event causes the
    ''' partial refresh, not other events on that control.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildNewTrigger() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "BtnNew"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' Same shape again, bound to BtnCancel with the ServerClick event.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildCancelTrigger() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "BtnCancel"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' Registers the save, new and cancel triggers on the panel. All three listen only for
    ''' ServerClick, so those buttons refresh UpdatePanel1 through their server-side click handler
    ''' and not through any other event they raise.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub BuildUpdatePanel1Triggers(ByVal triggers As UpdatePanelTriggerCollection)
        Dim saveTrigger As AsyncPostBackTrigger = BuildSaveTrigger()
        triggers.Add(saveTrigger)
        Dim newTrigger As AsyncPostBackTrigger = BuildNewTrigger()
        triggers.Add(newTrigger)
        Dim cancelTrigger As AsyncPostBackTrigger = BuildCancelTrigger()
        triggers.Add(cancelTrigger)
    End Sub

    ''' <summary>
    ''' Creates UpdatePanel1 and stores it in the page field first, so code elsewhere on the page
    ''' sees this same instance. Its content comes from BuildUpdatePanel1Content wrapped in a
    ''' CompiledTemplateBuilder, so the controls inside are created when the template is
    ''' instantiated, not during this call.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim panel As New UpdatePanel()
        UpdatePanel1 = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildUpdatePanel1Content))
        panel.ID = "UpdatePanel1"
        ' The style is applied only if the panel exposes IAttributeAccessor; if it does not, the
        ' null-conditional call is skipped and no error is raised.
        TryCast(CObj(panel), IAttributeAccessor)?.SetAttribute("style", "width: 100%;")
        ' The triggers are attached after the ID is set, and each one refers to its button by ID
        ' string only.
        BuildUpdatePanel1Triggers(panel.Triggers)
        Return panel
    End Function

    ''' <summary>
    ''' Builds the tab1 div that hosts UpdatePanel1 and stores it in the tab1 field. Its inline
    ''' style starts it with display: none, so it stays invisible until its display is changed after
    ''' rendering. The 77vh height ties its size to the viewport height rather than to its content.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltab1() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        tab1 = div
        div.ID = "tab1"
        CType(div, IAttributeAccessor).SetAttribute("style", "height: 77vh; width: 100%; display: none; padding-left: 20px;box-sizing: border-box;")
        Dim panel As UpdatePanel
        ' The div's children are a whitespace literal, the update panel and another whitespace
        ' literal. The panel is the only server control directly inside it.
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        panel = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return div
    End Function

    ''' <summary>
    ''' Builds the first cell of the tourniquet row: a 15%-wide cell that holds only the static text
    ''' "Tourniquet" and no server control.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildTourniquetLabelCell() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 15%;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Tourniquet" & vbCrLf & "                                    "))
        Return cell
    End Function

    ''' <summary>
    ''' Creates the Yes radio button and stores it in OptTourniquetYes. It shares the Name
    ''' "Tourniquet" with OptTourniquetNo, so the browser treats the two buttons as one group:
    ''' checking one clears the other, and at most one of them is posted.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlOptTourniquetYes() As HtmlInputRadioButton
        Dim radio As New HtmlInputRadioButton()
        OptTourniquetYes = radio
        radio.Name = "Tourniquet"
        CType(radio, IAttributeAccessor).SetAttribute("type", "radio")
        radio.ID = "OptTourniquetYes"
        Return radio
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildTourniquetYesCell() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 6%;")
        Dim radio As HtmlInputRadioButton
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        radio = __BuildControlOptTourniquetYes()
        parser.AddParsedSubObject(radio)
        ' The label's for attribute is fixed text equal to the ID set on the radio button. It is
        ' not updated if that ID changes, so the two must be edited together.
        parser.AddParsedSubObject(New LiteralControl("<label" & vbCrLf & "                                            for=""OptTourniquetYes"">Yes</label>" & vbCrLf & "                                    "))
        Return cell
    End Function

    ''' <summary>
    ''' Creates the No radio button and stores it in OptTourniquetNo. It uses the same group name as
    ''' the Yes button so that the two are exclusive.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlOptTourniquetNo() As HtmlInputRadioButton
        Dim radio As New HtmlInputRadioButton()
        OptTourniquetNo = radio
        radio.Name = "Tourniquet"
        CType(radio, IAttributeAccessor).SetAttribute("type", "radio")
        radio.ID = "OptTourniquetNo"
        Return radio
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildTourniquetNoCell() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%;")
        Dim radio As HtmlInputRadioButton
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        radio = __BuildControlOptTourniquetNo()
        parser.AddParsedSubObject(radio)
        ' As with the Yes cell, the for attribute repeats the radio's ID as literal text.
        parser.AddParsedSubObject(New LiteralControl("<label" & vbCrLf & "                                            for=""OptTourniquetNo"">No</label>" & vbCrLf & "                                    "))
        Return cell
    End Function

    ''' <summary>
    ''' Adds the label, Yes and No cells in that order, giving the row widths of 15%, 6% and 10%
    ''' from left to right.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub BuildTourniquetCells(ByVal cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = BuildTourniquetLabelCell()
        cells.Add(labelCell)
        Dim yesCell As HtmlTableCell = BuildTourniquetYesCell()
        cells.Add(yesCell)
        Dim noCell As HtmlTableCell = BuildTourniquetNoCell()
        cells.Add(noCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildTourniquetRow() As HtmlTableRow
        Dim row As New HtmlTableRow()
        ' Cells are added to the row's own collection before the row is returned, so the caller
        ' receives a fully populated row.
        BuildTourniquetCells(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' The tourniquet table gets exactly one row: the label and the two radio cells.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub BuildTourniquetRows(ByVal rows As HtmlTableRowCollection)
        Dim row As HtmlTableRow = BuildTourniquetRow()
        rows.Add(row)
    End Sub

    ''' <summary>
    ''' Builds TblTourniquet at 100% width and stores it in its field. Its single row and the cells
    ''' in it get no ID or field of their own, so they can only be reached through Rows and Cells.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTblTourniquet() As HtmlTable
        Dim table As New HtmlTable()
        TblTourniquet = table
        table.TemplateControl = Me
        table.Width = "100%"
        table.ID = "TblTourniquet"
        BuildTourniquetRows(table.Rows)
        Return table
    End Function

    ''' <summary>
    ''' Creates ChkDuration. Its ID is what the label in the same cell points to, so clicking the
    ''' "Tourniquet Duration" text toggles this box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlChkDuration() As HtmlInputCheckBox
        Dim check As New HtmlInputCheckBox()
        ChkDuration = check
        CType(check, IAttributeAccessor).SetAttribute("type", "checkbox")
        check.ID = "ChkDuration"
        Return check
    End Function

    ''' <summary>
    ''' Builds the left half of the duration row: a 50% cell with the checkbox followed by its
    ''' label.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildDurationCheckCell() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Dim check As HtmlInputCheckBox
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        check = __BuildControlChkDuration()
        parser.AddParsedSubObject(check)
        parser.AddParsedSubObject(New LiteralControl("<label for=""ChkDuration"">Tourniquet" & vbCrLf & "                                    Duration</label>" & vbCrLf & "                                    "))
        Return cell
    End Function

    ''' <summary>
    ''' Creates TxtDuration, which renders disabled and limited to four characters. Browsers do not
    ''' submit disabled fields, so the server receives no posted value for it unless it is enabled
    ''' on the client before the form is sent. MaxLength is enforced only by the browser while
    ''' typing.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtDuration() As HtmlInputText
        Dim text As New HtmlInputText()
        TxtDuration = text
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "TxtDuration"
        CType(text, IAttributeAccessor).SetAttribute("class", "ClsText")
        text.Disabled = True
        text.MaxLength = 4
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 97%")
        Return text
    End Function

    ''' <summary>
    ''' Builds the right half of the duration row: a 50% cell holding only TxtDuration.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildDurationTextCell() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Dim text As HtmlInputText
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        text = __BuildControlTxtDuration()
        parser.AddParsedSubObject(text)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return cell
    End Function

    ''' <summary>
    ''' Puts the checkbox cell before the text cell, so the box and its label render to the left of
    ''' the duration field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub BuildDurationCells(ByVal cells As HtmlTableCellCollection)
        Dim checkCell As HtmlTableCell = BuildDurationCheckCell()
        cells.Add(checkCell)
        Dim textCell As HtmlTableCell = BuildDurationTextCell()
        cells.Add(textCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildDurationRow() As HtmlTableRow
        Dim row As New HtmlTableRow()
        BuildDurationCells(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Label cell for the start row. Its width is fixed inline at 54.5%, separate from the widths
    ''' used in the other rows.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildStartTournLabelCell() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 54.5%;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Start Tourniquet" & vbCrLf & "                                    "))
        Return cell
    End Function

    ''' <summary>
    ''' Creates TxtStartTourn. Unlike TxtDuration it is neither disabled nor length-limited, so it
    ''' is editable and posted by default.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtStartTourn() As HtmlInputText
        Dim text As New HtmlInputText()
        TxtStartTourn = text
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "TxtStartTourn"
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 97%;")
        Return text
    End Function

    ''' <summary>
    ''' Wraps TxtStartTourn in a 50% cell with whitespace literals on both sides.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildStartTournTextCell() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Dim text As HtmlInputText
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        text = __BuildControlTxtStartTourn()
        parser.AddParsedSubObject(text)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildStartTournCells(ByVal cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = BuildStartTournLabelCell()
        cells.Add(labelCell)
        Dim textCell As HtmlTableCell = BuildStartTournTextCell()
        cells.Add(textCell)
    End Sub

    ''' <summary>
    ''' The start row has two cells, the label and then the text box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildStartTournRow() As HtmlTableRow
        Dim row As New HtmlTableRow()
        BuildStartTournCells(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Label cell for the end row, with the same 54.5% width as the start label.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildEndTournLabelCell() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 54.5%;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("End Tourniquet" & vbCrLf & "                                    "))
        Return cell
    End Function

    ''' <summary>
    ''' Creates TxtEndTourn with the same settings as TxtStartTourn: editable, posted by default and
    ''' with no length limit.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtEndTourn() As HtmlInputText
        Dim text As New HtmlInputText()
        TxtEndTourn = text
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "TxtEndTourn"
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 97%")
        Return text
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildEndTournTextCell() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Dim text As HtmlInputText
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        text = __BuildControlTxtEndTourn()
        parser.AddParsedSubObject(text)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildEndTournCells(ByVal cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = BuildEndTournLabelCell()
        cells.Add(labelCell)
        Dim textCell As HtmlTableCell = BuildEndTournTextCell()
        cells.Add(textCell)
    End Sub

    ''' <summary>
    ''' The end row mirrors the start row: label cell first, then the text box cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildEndTournRow() As HtmlTableRow
        Dim row As New HtmlTableRow()
        BuildEndTournCells(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Adds the rows in a fixed order: duration, start, end. Code that reaches them by position in
    ''' Rows finds them at indexes 0, 1 and 2. None of these rows has an ID or field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub BuildTourniquetDurtnRows(ByVal rows As HtmlTableRowCollection)
        Dim durationRow As HtmlTableRow = BuildDurationRow()
        rows.Add(durationRow)
        Dim startRow As HtmlTableRow = BuildStartTournRow()
        rows.Add(startRow)
        Dim endRow As HtmlTableRow = BuildEndTournRow()
        rows.Add(endRow)
    End Sub

    ''' <summary>
    ''' Builds TblTourniquetDurtn at 92% width with the TableData class and stores it in its field.
    ''' The three rows are built and added before the table is returned.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTblTourniquetDurtn() As HtmlTable
        Dim table As New HtmlTable()
        TblTourniquetDurtn = table
        table.TemplateControl = Me
        table.Width = "92%"
        CType(table, IAttributeAccessor).SetAttribute("class", "TableData")
        table.ID = "TblTourniquetDurtn"
        BuildTourniquetDurtnRows(table.Rows)
        Return table
    End Function

    ''' <summary>
    ''' Label cell for the OT table row, holding the static text "OT Table" at 50% width.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildOtTableLabelCell() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("OT Table" & vbCrLf & "                                    "))
        Return cell
    End Function

    ''' <summary>
    ''' Creates CmbOttable with no options and stores it in its field, so it renders as an empty
    ''' select until items are added to it. Its Name and ID are set to the same text.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCmbOttable() As HtmlSelect
        Dim combo As New HtmlSelect()
        CmbOttable = combo
        combo.Name = "CmbOttable"
        combo.ID = "CmbOttable"
        CType(combo, IAttributeAccessor).SetAttribute("style", "width: 85%")
        Return combo
    End Function

    ''' <summary>
    ''' Wraps the select in a 50% cell, pairing it with the label cell to fill the row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function BuildOtTableSelectCell() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Dim combo As HtmlSelect
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        combo = __BuildControlCmbOttable()
        parser.AddParsedSubObject(combo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildOtTableCells(ByVal cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = BuildOtTableLabelCell()
        cells.Add(labelCell)
        Dim selectCell As HtmlTableCell = BuildOtTableSelectCell()
        cells.Add(selectCell)
    End Sub

    ''' <summary>
    ''' Unlike the other rows built here, this row gets both an ID and a field, TblTrOTTbl, so code
    ''' can reach it directly rather than through a Rows index. It is returned to the caller, which
    ''' decides where it is placed.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTblTrOTTbl() As HtmlTableRow
        Dim row As New HtmlTableRow()
        TblTrOTTbl = row
        row.TemplateControl = Me
        row.ID = "TblTrOTTbl"
        BuildOtTableCells(row.Cells)
        Return row
    End Function
End Class
End Namespace
