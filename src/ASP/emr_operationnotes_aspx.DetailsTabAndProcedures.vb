' Builds the controls for the second tab of the operation notes page, plus the procedure repeater
' and the wound list's row parts, in the same order the markup appears. Each builder creates one
' control, often stores it in a page field so page code can reach it, sets its ID and attributes,
' and returns it. The caller appends it with AddParsedSubObject, with whitespace or static markup
' literals placed between controls. The tab2 div holds UpdatePanel2, whose content is built from a
' template and refreshed asynchronously when BtnSave or BtnNew raise ServerClick. Repeater item
' templates fill their labels, hidden fields and delete buttons during data binding, from the
' current row's SRC_DESC, SR_CODE and WO_DESC columns.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class emr_operationnotes_aspx
    Inherits Global.EMR_OperationNotes

    ''' <summary>
    ''' Fills the UpdatePanel2 content container when its template is instantiated. Children are
    ''' appended strictly in call order, so every literal and control here must stay in sequence.
    ''' The literal strings open and close the DivLeftParent div and its tables across many calls,
    ''' and moving one would break the HTML nesting.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control76(ByVal __ctrl As Control)
        Dim tourniquet As HtmlTable
        Dim bloodLose, transfused As HtmlInputText
        Dim bloodGroup As HtmlSelect
        Dim biopsyYes, biopsyNo, frozenYes As HtmlInputRadioButton
        Dim frozenYesLabel As HtmlGenericControl
        Dim frozenNo As HtmlInputRadioButton
        Dim frozenNoLabel As HtmlGenericControl
        Dim cultureYes As HtmlInputRadioButton
        Dim tourniquetDuration As HtmlTable
        Dim cultureNo As HtmlInputRadioButton
        Dim suturedCell, suturedYesCell, suturedNoCell As HtmlTableCell
        Dim noDrain As HtmlInputText
        Dim preOpDiagnosis, postOpDiagnosis, approach As HtmlTextArea
        Dim otRow As HtmlTableRow
        Dim position, intraOperative, drainType As HtmlSelect
        Dim dressingsRow, opProcedureRow, descRow As HtmlTableRow
        ' Adding children through IParserAccessor treats them as parsed sub-objects, the same path
        ' used when markup is parsed, rather than calling Controls.Add directly.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div style=""float: left; width: 50%"" id=""DivLeftParent"">" & vbCrLf & "                            "))
        tourniquet = __BuildControlTblTourniquet()
        parser.AddParsedSubObject(tourniquet)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        tourniquetDuration = __BuildControlTblTourniquetDurtn()
        parser.AddParsedSubObject(tourniquetDuration)
        ' The nested tables opened by these literals are closed only by literals further down, so
        ' the open and close fragments come in pairs across the whole method.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <table width=""100%"">" & vbCrLf & "                                "))
        otRow = __BuildControlTblTrOTTbl()
        parser.AddParsedSubObject(otRow)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 50%;"">Position" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 50%;"">" & vbCrLf & "                                        "))
        position = __BuildControlCmbPosition()
        parser.AddParsedSubObject(position)
        ' Longer runs of static markup between controls are read from the page's resource by
        ' offset and length instead of being written inline. Their content is not visible here, so
        ' keep each one in its slot between the same two controls.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10965, 359, True))
        intraOperative = __BuildControlCmbIntraOperative()
        parser.AddParsedSubObject(intraOperative)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11324, 373, True))
        drainType = __BuildControlCmbDrainType()
        parser.AddParsedSubObject(drainType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                "))
        dressingsRow = __BuildControlTblTrDressings()
        parser.AddParsedSubObject(dressingsRow)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                            </table>" & vbCrLf & "                            <table width=""100%"">" & vbCrLf & "                                "))
        opProcedureRow = __BuildControlTrOpPrcd()
        parser.AddParsedSubObject(opProcedureRow)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        descRow = __BuildControlTrDesc()
        parser.AddParsedSubObject(descRow)
        ' This resource fragment and the ones that follow hold the markup around the blood,
        ' biopsy, frozen section, culture, drain and diagnosis fields. Their order has to match
        ' these controls one for one.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11697, 696, True))
        bloodLose = __BuildControlTxtBloodLose()
        parser.AddParsedSubObject(bloodLose)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12393, 351, True))
        transfused = __BuildControlTxtTransfused()
        parser.AddParsedSubObject(transfused)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12744, 389, True))
        bloodGroup = __BuildControlCmbBloodgroup()
        parser.AddParsedSubObject(bloodGroup)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13133, 1002, True))
        biopsyYes = __BuildControlOptBiopsyYes()
        parser.AddParsedSubObject(biopsyYes)
        ' The label's for attribute is the fixed string OptBiopsyYes. Clicking the text selects
        ' the radio only if the radio renders with that exact client id.
        parser.AddParsedSubObject(New LiteralControl("<label for=""OptBiopsyYes"">Yes</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 12%;"">" & vbCrLf & "                                            "))
        biopsyNo = __BuildControlOptBiopsyNo()
        parser.AddParsedSubObject(biopsyNo)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14135, 406, True))
        frozenYes = __BuildControlOptFrozenYes()
        parser.AddParsedSubObject(frozenYes)
        ' The frozen section labels are built as server controls, but the "Yes" text and the
        ' markup after them come from the next literal. Keep each label and its literal next to
        ' each other.
        frozenYesLabel = __BuildControl__control108()
        parser.AddParsedSubObject(frozenYesLabel)
        parser.AddParsedSubObject(New LiteralControl("Yes</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 12%;"">" & vbCrLf & "                                            "))
        frozenNo = __BuildControlOptFrozenNo()
        parser.AddParsedSubObject(frozenNo)
        frozenNoLabel = __BuildControl__control109()
        parser.AddParsedSubObject(frozenNoLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14541, 390, True))
        cultureYes = __BuildControlOptCultureYes()
        parser.AddParsedSubObject(cultureYes)
        parser.AddParsedSubObject(New LiteralControl("<label for=""OptCultureYes"">Yes</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 12%;"">" & vbCrLf & "                                            "))
        cultureNo = __BuildControlOptCultureNo()
        parser.AddParsedSubObject(cultureNo)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14931, 541, True))
        ' The three sutured-to-skin cells are server controls, not literal markup, so page code
        ' can change them through their fields.
        suturedCell = __BuildControlTdSuturdtoSkin()
        parser.AddParsedSubObject(suturedCell)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        suturedYesCell = __BuildControlTdSuturdtoSkinY()
        parser.AddParsedSubObject(suturedYesCell)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        suturedNoCell = __BuildControlTdSuturdtoSkinN()
        parser.AddParsedSubObject(suturedNoCell)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <td style=""width: 26%;"">No Of Drain" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 26%;"">" & vbCrLf & "                                        "))
        noDrain = __BuildControlTxtNoDrain()
        parser.AddParsedSubObject(noDrain)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15472, 612, True))
        preOpDiagnosis = __BuildControltxtPreOpDiagnosis()
        parser.AddParsedSubObject(preOpDiagnosis)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16084, 501, True))
        postOpDiagnosis = __BuildControltxtPostOpDiagnosis()
        parser.AddParsedSubObject(postOpDiagnosis)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16585, 491, True))
        approach = __BuildControltxtApproach()
        parser.AddParsedSubObject(approach)
        ' The closing textarea, row, table and DivLeftParent div tags here balance the fragments
        ' opened at the start of this method.
        parser.AddParsedSubObject(New LiteralControl("</textarea>" & vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        </div>" & vbCrLf & "                    "))
    End Sub

    ''' <summary>
    ''' The trigger is tied to its button only by the ID string BtnSave and the event name
    ''' ServerClick. Both are resolved at run time, so renaming the button breaks the trigger
    ''' without any build error.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control111() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "BtnSave"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' This is the same pattern for BtnNew: a ServerClick from it is posted back asynchronously and
    ''' refreshes UpdatePanel2 rather than the whole page.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control112() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "BtnNew"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' Registers the save trigger, then the new trigger, in UpdatePanel2's trigger collection.
    ''' Neither button is inside this panel's template.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control110(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim saveTrigger As AsyncPostBackTrigger = __BuildControl__control111()
        __ctrl.Add(saveTrigger)
        Dim newTrigger As AsyncPostBackTrigger = __BuildControl__control112()
        __ctrl.Add(newTrigger)
    End Sub

    ''' <summary>
    ''' The panel is stored in UpdatePanel2 before it is configured, so the field always points at
    ''' the live instance. The content template is a delegate to the tab's field builder, so the
    ''' fields are created only when the panel instantiates the template, not here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel2() As UpdatePanel
        Dim panel As New UpdatePanel()
        UpdatePanel2 = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control76))
        panel.ID = "UpdatePanel2"
        ' If the panel does not support IAttributeAccessor, TryCast yields Nothing and the
        ' null-conditional call skips setting the style without raising an error.
        TryCast(CObj(panel), IAttributeAccessor)?.SetAttribute("style", "width: 97%;")
        __BuildControl__control110(panel.Triggers)
        Return panel
    End Function

    ''' <summary>
    ''' The tab2 div is created with display: none, so it renders hidden until something changes its
    ''' style. It is stored in tab2 and wraps UpdatePanel2 between two whitespace literals.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltab2() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        tab2 = div
        div.ID = "tab2"
        CType(div, IAttributeAccessor).SetAttribute("style", "height: 77vh; width: 100%; display: none; padding-left: 20px;box-sizing: border-box;")
        Dim panel As UpdatePanel
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        panel = __BuildControlUpdatePanel2()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return div
    End Function

    ''' <summary>
    ''' The free-text procedure name box is stored in txtNameofProcedure. Unlike the fields inside
    ''' the update panel, this one has TemplateControl set to the page.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtNameofProcedure() As HtmlInputText
        Dim input As New HtmlInputText()
        txtNameofProcedure = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtNameofProcedure"
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 95%")
        Return input
    End Function

    ''' <summary>
    ''' Its type is "Button", so clicking it does not submit the form by itself. The display:none
    ''' style keeps it hidden at first.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBtnNameofProcd() As HtmlInputButton
        Dim button As New HtmlInputButton()
        BtnNameofProcd = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "Button")
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        button.Value = "Add"
        button.ID = "BtnNameofProcd"
        CType(button, IAttributeAccessor).SetAttribute("style", "width: 36px;display:none;")
        Return button
    End Function

    ''' <summary>
    ''' The repeater header adds only a whitespace literal, so the table rows come entirely from the
    ''' item template.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control114(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' The literal holds two static strings and one data-bound slot, rendered as static 0, then the
    ''' bound value, then static 1. The row number therefore lands inside the first, 10% wide cell,
    ''' and static 1 opens the second cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control116() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                            <tr>" & vbCrLf & "                                                <td style=""width: 10%;"">" & vbCrLf & "                                                    ")
        literal.SetStaticString(1, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 80%;"">" & vbCrLf & "                                                    ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control116
        Return literal
    End Function

    ''' <summary>
    ''' BindingContainer is cast to RepeaterItem, so this handler works only while the literal sits
    ''' in a repeater item. ItemIndex is zero-based, so the third data row, index 2, shows "3".
    ''' </summary>
    Public Sub __DataBind__control116(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        item = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control117() As Label
        Dim procedureLabel As New Label()
        procedureLabel.TemplateControl = Me
        procedureLabel.ApplyStyleSheetSkin(Me)
        procedureLabel.ID = "lblProcedure"
        AddHandler procedureLabel.DataBinding, AddressOf __DataBinding__control117
        Return procedureLabel
    End Function

    ''' <summary>
    ''' DataItem is indexed by column name through late binding, so the bound row must expose a
    ''' SRC_DESC member. Convert.ToString turns Nothing or DBNull into an empty string rather than
    ''' failing.
    ''' </summary>
    Public Sub __DataBinding__control117(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As RepeaterItem
        Dim procedureLabel As Label = CType(sender, Label)
        item = CType(procedureLabel.BindingContainer, RepeaterItem)
        ' The text is assigned during DataBinding, so it is empty until the repeater is
        ' data-bound.
        procedureLabel.Text = Convert.ToString(item.DataItem("SRC_DESC"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' The hidden input carries each row's SR_CODE in the posted form, next to the visible
    ''' description.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control118() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "HidProcdCode"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control118
        Return hidden
    End Function

    Public Sub __DataBinding__control118(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As RepeaterItem
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        item = CType(hidden.BindingContainer, RepeaterItem)
        ' The same SR_CODE value is also placed in the delete button's CommandArgument, so both
        ' identify the same row.
        hidden.Value = Convert.ToString(item.DataItem("SR_CODE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Clicking this image button bubbles a command to the repeater, which raises ItemCommand with
    ''' CommandName DeleteRow. The image path is relative to the page's folder.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control119() As ImageButton
        Dim deleteButton As New ImageButton()
        deleteButton.TemplateControl = Me
        deleteButton.ApplyStyleSheetSkin(Me)
        deleteButton.ID = "imgDelete"
        CType(deleteButton, IAttributeAccessor).SetAttribute("Style", "padding: 0px")
        deleteButton.CssClass = "NewButton"
        deleteButton.ImageUrl = "../Img/boxclose.png"
        deleteButton.ToolTip = "Delete Row"
        deleteButton.CommandName = "DeleteRow"
        AddHandler deleteButton.DataBinding, AddressOf __DataBinding__control119
        Return deleteButton
    End Function

    Public Sub __DataBinding__control119(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As RepeaterItem
        Dim deleteButton As ImageButton = CType(sender, ImageButton)
        item = CType(deleteButton.BindingContainer, RepeaterItem)
        ' CommandArgument is set during data binding, so each row's button carries its own
        ' SR_CODE. For example, a row with SR_CODE "P12" posts "P12" as the argument.
        deleteButton.CommandArgument = Convert.ToString(item.DataItem("SR_CODE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds one repeater row. The bound literal opens the row and the number cell and starts the
    ''' description cell. The label and hidden field fill that cell, the delete button sits in a
    ''' third cell, and the last literal closes the row. This runs once for each data item.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control115(ByVal __ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control116()
        Dim procedureLabel As Label
        Dim hidden As HtmlInputHidden
        Dim deleteButton As ImageButton
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
        procedureLabel = __BuildControl__control117()
        parser.AddParsedSubObject(procedureLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        hidden = __BuildControl__control118()
        parser.AddParsedSubObject(hidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%;"">" & vbCrLf & "                                                    "))
        deleteButton = __BuildControl__control119()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control120(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' The templates are delegates, so the header, each item and the footer are built again on
    ''' every bind. Only the repeater itself is stored in rptProcedure.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrptProcedure() As Repeater
        Dim rpt As New Repeater()
        rptProcedure = rpt
        rpt.TemplateControl = Me
        rpt.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control114))
        rpt.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control115))
        rpt.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control120))
        rpt.ID = "rptProcedure"
        Return rpt
    End Function

    ''' <summary>
    ''' The specimen drop-down is created empty. Any options must be added elsewhere before it
    ''' renders.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCmbSpecimens() As HtmlSelect
        Dim sel As New HtmlSelect()
        CmbSpecimens = sel
        sel.TemplateControl = Me
        sel.Name = "CmbSpecimens"
        sel.ID = "CmbSpecimens"
        CType(sel, IAttributeAccessor).SetAttribute("style", "width: 81%")
        Return sel
    End Function

    ''' <summary>
    ''' The cell holds only the static caption "Operative Procedure", so no field is kept for it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control122() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Operative Procedure" & vbCrLf & "                                    "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control121(ByVal __ctrl As HtmlTableCellCollection)
        Dim cell As HtmlTableCell = __BuildControl__control122()
        __ctrl.Add(cell)
    End Sub

    ''' <summary>
    ''' The row is stored in trProcdHGI, so page code can show or hide the caption row as a whole.
    ''' Its single cell comes from the cell-collection builder.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltrProcdHGI() As HtmlTableRow
        Dim row As New HtmlTableRow()
        trProcdHGI = row
        row.TemplateControl = Me
        row.ID = "trProcdHGI"
        __BuildControl__control121(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' The maxlength of 4000 is a browser attribute on the textarea. Nothing in this builder checks
    ''' the length on the server.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtOpProcedureGI() As HtmlTextArea
        Dim area As New HtmlTextArea()
        txtOpProcedureGI = area
        area.Name = "txtOpProcedure"
        area.ID = "txtOpProcedureGI"
        CType(area, IAttributeAccessor).SetAttribute("maxlength", "4000")
        CType(area, IAttributeAccessor).SetAttribute("style", "height: 42px; width: 80%")
        Return area
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control124() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim area As HtmlTextArea
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        area = __BuildControltxtOpProcedureGI()
        parser.AddParsedSubObject(area)
        parser.AddParsedSubObject(New LiteralControl("</textarea>" & vbCrLf & "                                    "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control123(ByVal __ctrl As HtmlTableCellCollection)
        Dim cell As HtmlTableCell = __BuildControl__control124()
        __ctrl.Add(cell)
    End Sub

    ''' <summary>
    ''' The row is stored in trProcdDGI and holds the single cell with the txtOpProcedureGI
    ''' textarea, so the row and its caption row can be toggled separately.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltrProcdDGI() As HtmlTableRow
        Dim row As New HtmlTableRow()
        trProcdDGI = row
        row.TemplateControl = Me
        row.ID = "trProcdDGI"
        __BuildControl__control123(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' The findings box allows 3990 characters, a little less than the procedure box's 4000. Like
    ''' that one, the limit is enforced only by the browser attribute.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtOpFindings() As HtmlTextArea
        Dim area As New HtmlTextArea()
        TxtOpFindings = area
        area.TemplateControl = Me
        area.Name = "TxtOpFindings"
        area.ID = "TxtOpFindings"
        CType(area, IAttributeAccessor).SetAttribute("maxlength", "3990")
        CType(area, IAttributeAccessor).SetAttribute("style", "height: 42px; width: 80%")
        Return area
    End Function

    ''' <summary>
    ''' The course-of-surgery box uses the same 3990 limit and 42px height as the findings box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtCourseSurgery() As HtmlTextArea
        Dim area As New HtmlTextArea()
        TxtCourseSurgery = area
        area.TemplateControl = Me
        area.Name = "TxtCourseSurgery"
        area.ID = "TxtCourseSurgery"
        CType(area, IAttributeAccessor).SetAttribute("maxlength", "3990")
        CType(area, IAttributeAccessor).SetAttribute("style", "height: 42px; width: 80%")
        Return area
    End Function

    ''' <summary>
    ''' The wound text input is stored in TxtWound so page code can read the value the user typed.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtWound() As HtmlInputText
        Dim input As New HtmlInputText()
        TxtWound = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "TxtWound"
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 91%")
        Return input
    End Function

    ''' <summary>
    ''' This input keeps the field name TxtStuture as given, and that name is the one page code must
    ''' use to reach it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtStuture() As HtmlInputText
        Dim input As New HtmlInputText()
        TxtStuture = input
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "TxtStuture"
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 90%")
        Return input
    End Function

    ''' <summary>
    ''' Like BtnNameofProcd, this is a non-submitting "Button" input that starts hidden with
    ''' display:none.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBtnWound() As HtmlInputButton
        Dim button As New HtmlInputButton()
        BtnWound = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "Button")
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        button.Value = "Add"
        button.ID = "BtnWound"
        CType(button, IAttributeAccessor).SetAttribute("style", "width: 36px;display:none;")
        Return button
    End Function

    ''' <summary>
    ''' The wound repeater header, like the procedure header, adds only whitespace.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control125(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
    End Sub

    ''' <summary>
    ''' The wound row literal works like the procedure one: static 0, the row number, then static 1.
    ''' Here static 1 opens a 43% wide description cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control127() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                <tr>" & vbCrLf & "                                                    <td style=""width: 75;"">" & vbCrLf & "                                                        ")
        literal.SetStaticString(1, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 43%;"">" & vbCrLf & "                                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control127
        Return literal
    End Function

    ''' <summary>
    ''' The number is ItemIndex + 1, formatted with the current culture, so numbering restarts at 1
    ''' on every bind.
    ''' </summary>
    Public Sub __DataBind__control127(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        item = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' The wound description label is not stored in a page field. Code can reach it only through
    ''' each repeater item, by the ID lblWound.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control128() As Label
        Dim woundLabel As New Label()
        woundLabel.TemplateControl = Me
        woundLabel.ApplyStyleSheetSkin(Me)
        woundLabel.ID = "lblWound"
        AddHandler woundLabel.DataBinding, AddressOf __DataBinding__control128
        Return woundLabel
    End Function

    ''' <summary>
    ''' WO_DESC is read from the bound row by name. A missing column fails at run time, and a null
    ''' value shows as an empty label.
    ''' </summary>
    Public Sub __DataBinding__control128(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As RepeaterItem
        Dim woundLabel As Label = CType(sender, Label)
        item = CType(woundLabel.BindingContainer, RepeaterItem)
        woundLabel.Text = Convert.ToString(item.DataItem("WO_DESC"), CultureInfo.CurrentCulture)
    End Sub

End Class
End Namespace
