Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP

    Partial Public Class emr_operationnotes_aspx
        Inherits Global.EMR_OperationNotes

        ''' <summary>
        ''' Builds the remarks checklist as a div that becomes the RemarksEntries field and holds
        ''' one table of procedure checkboxes, Done/Not Done radio pairs and free-text inputs.
        ''' Children are appended through IParserAccessor in exact render order. The LiteralControl
        ''' pieces carry the raw table tags that sit between the server controls, so a cell exists
        ''' in the output only because the literals on either side of a control open and close it.
        ''' Moving a builder call without moving the literals next to it produces unbalanced table
        ''' markup.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRemarksEntries() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ' The page field is assigned before any child is built, so RemarksEntries refers to
            ' this div as soon as the method starts and is replaced by a new div each time the
            ' method runs.
            RemarksEntries = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "RemarksEntries"
            ' These locals carry each built control from its builder call to the matching
            ' AddParsedSubObject call and are not read again afterwards.
            Dim fatPadCheckBox, lateralCheckBox As HtmlInputCheckBox
            Dim lateralDoneRadio, lateralNotDoneRadio As HtmlInputRadioButton
            Dim guttersCheckBox As HtmlInputCheckBox
            Dim guttersText As HtmlInputText
            Dim aclCheckBox As HtmlInputCheckBox
            Dim aclText As HtmlInputText
            Dim meniscusCheckBox As HtmlInputCheckBox
            Dim meniscusText As HtmlInputText
            Dim bodiesCheckBox As HtmlInputCheckBox
            Dim fatDoneRadio As HtmlInputRadioButton
            Dim bodiesText As HtmlInputText
            Dim fatNotDoneRadio As HtmlInputRadioButton
            Dim patellarCheckBox As HtmlInputCheckBox
            Dim patellarDoneRadio, patellarNotDoneRadio As HtmlInputRadioButton
            Dim klebishCheckBox As HtmlInputCheckBox
            Dim klebishDoneRadio, klebishNotDoneRadio As HtmlInputRadioButton
            Dim parser As IParserAccessor = ctrl
            ' Opens the table, its first row and its first cell, so the Fat Pad checkbox appended
            ' next renders inside that cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <table style=""width: 100%"" class=""TableData"">" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            fatPadCheckBox = __BuildControlChkFat()
            parser.AddParsedSubObject(fatPadCheckBox)
            ' The label's for attribute is a fixed string. Clicking the text toggles the checkbox
            ' only while the checkbox renders with the id ChkFat, so renaming that control's ID
            ' needs the same change in this literal. The same holds for every label literal in
            ' this method.
            parser.AddParsedSubObject(New LiteralControl("<label for=""ChkFat"">Fat Pad Excision</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            ' Each procedure is laid out as a checkbox followed by a Done radio and a Not Done
            ' radio, each in its own cell. For example, Fat Pad uses ChkFat, optFatdone and
            ' optFatNotdone, giving three cells in a row.
            fatDoneRadio = __BuildControloptFatdone()
            parser.AddParsedSubObject(fatDoneRadio)
            parser.AddParsedSubObject(New LiteralControl("<label" & vbCrLf & "                                                for=""optFatdone"">Done</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            fatNotDoneRadio = __BuildControloptFatNotdone()
            parser.AddParsedSubObject(fatNotDoneRadio)
            parser.AddParsedSubObject(New LiteralControl("<label" & vbCrLf & "                                                for=""optFatNotdone"">Not Done</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            patellarCheckBox = __BuildControlChkPatellar()
            parser.AddParsedSubObject(patellarCheckBox)
            parser.AddParsedSubObject(New LiteralControl("<label for=""ChkPatellar"" />Patellar" & vbCrLf & "                                    Resurfacement</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            patellarDoneRadio = __BuildControlOptPatellarDone()
            parser.AddParsedSubObject(patellarDoneRadio)
            parser.AddParsedSubObject(New LiteralControl("<label" & vbCrLf & "                                                for=""OptPatellarDone"">Done</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            patellarNotDoneRadio = __BuildControlOptPatellarNotDone()
            parser.AddParsedSubObject(patellarNotDoneRadio)
            ' The separator between the patellar Not Done radio and the Klebish checkbox is read
            ' from the page's resource block rather than from an inline string. It only works at
            ' this exact position in the child order, so edits around it must keep the calls on
            ' either side in place.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25447, 321, True))
            klebishCheckBox = __BuildControlChkKlebish()
            parser.AddParsedSubObject(klebishCheckBox)
            parser.AddParsedSubObject(New LiteralControl("<label for=""ChkKlebish"">Klebish" & vbCrLf & "                                        Pateloplasty</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            klebishDoneRadio = __BuildControlOptKlebishDone()
            parser.AddParsedSubObject(klebishDoneRadio)
            parser.AddParsedSubObject(New LiteralControl("<label" & vbCrLf & "                                                for=""OptKlebishDone"">Done</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            klebishNotDoneRadio = __BuildControlOptKlebishNotDone()
            parser.AddParsedSubObject(klebishNotDoneRadio)
            parser.AddParsedSubObject(New LiteralControl("<label" & vbCrLf & "                                                for=""OptKlebishNotDone"">Not Done</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            ' Lateral Release repeats the three-cell pattern: checkbox, Done radio, Not Done
            ' radio.
            lateralCheckBox = __BuildControlChkLateral()
            parser.AddParsedSubObject(lateralCheckBox)
            parser.AddParsedSubObject(New LiteralControl("<label for=""ChkLateral"">Lateral" & vbCrLf & "                                        Release</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            lateralDoneRadio = __BuildControlOptLateralDone()
            parser.AddParsedSubObject(lateralDoneRadio)
            parser.AddParsedSubObject(New LiteralControl("<label" & vbCrLf & "                                                for=""OptLateralDone"">Done</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            lateralNotDoneRadio = __BuildControlOptLateralNotDone()
            parser.AddParsedSubObject(lateralNotDoneRadio)
            ' This is a second resource-held separator, placed between the lateral Not Done radio
            ' and the Gutters checkbox; the same ordering rule applies as for the earlier one.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25768, 461, True))
            guttersCheckBox = __BuildControlChkGutters()
            parser.AddParsedSubObject(guttersCheckBox)
            parser.AddParsedSubObject(New LiteralControl("<label for=""ChkGutters"">Gutters</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            ' Gutters pairs its checkbox with a free-text input instead of Done/Not Done radios.
            guttersText = __BuildControlTxtGutters()
            parser.AddParsedSubObject(guttersText)
            ' Closes the current row and opens the next one. From here on, ACL/PCL, Lateral
            ' Meniscus and Loose Bodies each get their own row with two cells: a checkbox with its
            ' label, then a text input.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            aclCheckBox = __BuildControlChkACL()
            parser.AddParsedSubObject(aclCheckBox)
            parser.AddParsedSubObject(New LiteralControl("<label for=""ChkACL"">ACL/PCL</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            aclText = __BuildControltxtACL()
            parser.AddParsedSubObject(aclText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            meniscusCheckBox = __BuildControlChkMeniscus()
            parser.AddParsedSubObject(meniscusCheckBox)
            parser.AddParsedSubObject(New LiteralControl("<label for=""ChkMeniscus"">Lateral" & vbCrLf & "                                        Meniscus</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            meniscusText = __BuildControlTxtMeniscus()
            parser.AddParsedSubObject(meniscusText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            bodiesCheckBox = __BuildControlChkBodies()
            parser.AddParsedSubObject(bodiesCheckBox)
            parser.AddParsedSubObject(New LiteralControl("<label for=""ChkBodies"">Loose" & vbCrLf & "                                        Bodies</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            bodiesText = __BuildControlTxtBodies()
            parser.AddParsedSubObject(bodiesText)
            ' Closes the last row and the table. The literal has no closing div because the
            ' HtmlGenericControl writes its own end tag when it renders.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates the free-text remarks box and stores it in txtRemarks. maxlength and style go
        ''' through IAttributeAccessor as raw HTML attributes and are written to the tag as given.
        ''' The browser therefore caps typing at 4000 characters, and the box renders 160px tall at
        ''' 96% of its container's width.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRemarks() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            txtRemarks = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtRemarks"
            ctrl.ID = "txtRemarks"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("maxlength", "4000")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "height: 160px; width: 96%")
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the content template of UpdatePanel5 and receives the template's container as
        ''' __ctrl. It appends, in order, an opening div, the RemarksEntries checklist, a
        ''' resource-held literal, the txtRemarks box and the closing markup. Each time the template
        ''' is instantiated it builds new controls and reassigns RemarksEntries and txtRemarks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control150(ByVal __ctrl As Control)
            Dim remarksDiv As HtmlGenericControl
            Dim remarksText As HtmlTextArea
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div>" & vbCrLf & "                            "))
            remarksDiv = __BuildControlRemarksEntries()
            parser.AddParsedSubObject(remarksDiv)
            ' This resource-held literal separates the checklist from the remarks box, so it must
            ' stay between those two appends.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26229, 357, True))
            remarksText = __BuildControltxtRemarks()
            parser.AddParsedSubObject(remarksText)
            ' Closes the remarks text area's cell, the table around it and the outer div opened at
            ' the start of this method.
            parser.AddParsedSubObject(New LiteralControl("</textarea>" & vbCrLf & "                                </td>" & vbCrLf & "                            </table>" & vbCrLf & "                        </div>" & vbCrLf & vbCrLf & "                    "))
        End Sub

        ''' <summary>
        ''' Builds a trigger so that a ServerClick on the control with ID BtnSave posts back
        ''' asynchronously and refreshes UpdatePanel5 instead of the whole page. ControlID is a
        ''' plain string that is resolved at run time, so renaming BtnSave breaks the link without
        ''' any compile-time error.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control152() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "BtnSave"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        ''' <summary>
        ''' Same as the BtnSave trigger, but for the control with ID BtnNew; the same run-time ID
        ''' matching applies.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control153() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "BtnNew"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        ''' <summary>
        ''' Adds both triggers to the collection it is given, which is UpdatePanel5's Triggers, so a
        ''' ServerClick on either button refreshes that panel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control151(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim saveTrigger As AsyncPostBackTrigger = __BuildControl__control152()
            __ctrl.Add(saveTrigger)
            Dim newTrigger As AsyncPostBackTrigger = __BuildControl__control153()
            __ctrl.Add(newTrigger)
        End Sub

        ''' <summary>
        ''' Creates UpdatePanel5 and stores it in the page field. The remarks content is not built
        ''' here. ContentTemplate wraps __BuildControl__control150 in a CompiledTemplateBuilder, and
        ''' the panel calls that delegate only when it instantiates the template. Until then,
        ''' RemarksEntries, txtRemarks and the checklist controls stay unset.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel5() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel5 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control150))
            panel.ID = "UpdatePanel5"
            ' TryCast with ?. applies the width style only if the panel exposes
            ' IAttributeAccessor; otherwise the call is skipped without an error.
            TryCast(CObj(panel), IAttributeAccessor)?.SetAttribute("style", "width: 97%;")
            ' The triggers are attached after the template is assigned, which wires the BtnSave
            ' and BtnNew clicks to this panel.
            __BuildControl__control151(panel.Triggers)
            Return panel
        End Function

        ''' <summary>
        ''' Builds the tab5 div, which wraps UpdatePanel5 between whitespace literals. The inline
        ''' style starts it hidden with display: none, so it stays invisible until that style is
        ''' changed. Its height is 77vh of the viewport, and box-sizing: border-box keeps the 20px
        ''' left padding inside the 100% width.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltab5() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            tab5 = ctrl
            ctrl.ID = "tab5"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "height: 77vh; width: 100%; display: none; padding-left: 20px;box-sizing: border-box;")
            Dim contentPanel As UpdatePanel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            contentPanel = __BuildControlUpdatePanel5()
            parser.AddParsedSubObject(contentPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the 30%-wide label cell for the Operative Procedure row; its text is a literal
        ''' child, not a separate label control.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control156() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "width: 30%;")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Operative Procedure" & vbCrLf & "                                    "))
            Return cell
        End Function

        ''' <summary>
        ''' Builds the operative procedure text area, 55px tall with maxlength 4000. Its
        ''' data-templtype OPPROCEDURE matches the data-type of the divOpProc element written next
        ''' to it by __BuildControl__control157. Its class list contains Dictionary but not
        ''' EnableTemplate or EMRTemplate, which differs from the diagnosis, findings and
        ''' instructions boxes in this class.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtProcOpProcedure() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            txtProcOpProcedure = ctrl
            ctrl.Name = "txtProcOpProcedure"
            ctrl.ID = "txtProcOpProcedure"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("maxlength", "4000")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "height: 55px; width: 82%")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary ")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("data-templtype", "OPPROCEDURE")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the 70%-wide text cell for the procedure row: a floated divOpProc element with
        ''' data-type OPPROCEDURE, followed by the text area. The shared OPPROCEDURE value is the
        ''' only tie between the two elements in this markup, so change both together.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control157() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "width: 70%;")
            Dim textArea As HtmlTextArea
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <div id=""divOpProc"" style=""float: left;""  class=""DisSumTmp "" data-type=""OPPROCEDURE"">T</div>" & vbCrLf & "                                        "))
            textArea = __BuildControltxtProcOpProcedure()
            parser.AddParsedSubObject(textArea)
            parser.AddParsedSubObject(New LiteralControl("</textarea>" & vbCrLf & "                                    "))
            Return cell
        End Function

        ''' <summary>
        ''' Fills Tr1's Cells collection with the 30% label cell and then the 70% text cell; this
        ''' order puts the label on the left.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control155(ByVal __ctrl As HtmlTableCellCollection)
            Dim labelCell As HtmlTableCell = __BuildControl__control156()
            __ctrl.Add(labelCell)
            Dim textCell As HtmlTableCell = __BuildControl__control157()
            __ctrl.Add(textCell)
        End Sub

        ''' <summary>
        ''' Builds row Tr1 and stores it in the page field. The two cells go into row.Cells, which
        ''' is the collection HtmlTableRow renders as its td children.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTr1() As HtmlTableRow
            Dim row As New HtmlTableRow()
            Tr1 = row
            row.TemplateControl = Me
            row.ID = "Tr1"
            __BuildControl__control155(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Builds the 30%-wide Description label cell, mirroring the label cell of the procedure
        ''' row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control159() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "width: 30%;")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Description" & vbCrLf & "                                    "))
            Return cell
        End Function

        ''' <summary>
        ''' Builds the surgery description text area: 136px tall, maxlength 4000, class Dictionary,
        ''' and no data-templtype. No other element in this class shares a type value with it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtProcSurgeryDescription() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            txtProcSurgeryDescription = ctrl
            ctrl.Name = "txtProcSurgeryDescription"
            ctrl.ID = "txtProcSurgeryDescription"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("maxlength", "4000")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "height: 136px; width: 82%")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            Return ctrl
        End Function

        ''' <summary>
        ''' Holds only the description text area. No floated div precedes it, unlike the procedure,
        ''' findings and instructions cells.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control160() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "width: 70%;")
            Dim textArea As HtmlTextArea
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            textArea = __BuildControltxtProcSurgeryDescription()
            parser.AddParsedSubObject(textArea)
            parser.AddParsedSubObject(New LiteralControl("</textarea>" & vbCrLf & "                                    "))
            Return cell
        End Function

        ''' <summary>
        ''' Adds the Description label cell and then its text cell to Tr2's Cells, in the same
        ''' left-to-right order as Tr1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control158(ByVal __ctrl As HtmlTableCellCollection)
            Dim labelCell As HtmlTableCell = __BuildControl__control159()
            __ctrl.Add(labelCell)
            Dim textCell As HtmlTableCell = __BuildControl__control160()
            __ctrl.Add(textCell)
        End Sub

        ''' <summary>
        ''' Builds row Tr2, stores it in the page field and fills its cells through row.Cells.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTr2() As HtmlTableRow
            Dim row As New HtmlTableRow()
            Tr2 = row
            row.TemplateControl = Me
            row.ID = "Tr2"
            __BuildControl__control158(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Builds the post-operative diagnosis box, with maxlength 3990, class list Dictionary
        ''' EnableTemplate EMRTemplate and data-templtype OPDIAG. No row builder wraps it.
        ''' __BuildControl__control154 appends it directly between two resource-held literals, which
        ''' supply the markup around it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtProcPostOpDiagnosis() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            txtProcPostOpDiagnosis = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtProcPostOpDiagnosis"
            ctrl.ID = "txtProcPostOpDiagnosis"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("maxlength", "3990")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "height: 135px; width: 82%")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary EnableTemplate EMRTemplate")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("data-templtype", "OPDIAG")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the 30%-wide Operative Findings label cell for row Tr3.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control162() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "width: 30%;")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Operative Findings" & vbCrLf & "                                    "))
            Return cell
        End Function

        ''' <summary>
        ''' Builds the operative findings box, 136px tall with maxlength 3990. Its data-templtype
        ''' OPERFINDINGS matches the data-type of divProcOpFindings in __BuildControl__control163.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTxtProcOpFindings() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            TxtProcOpFindings = ctrl
            ctrl.Name = "TxtProcOpFindings"
            ctrl.ID = "TxtProcOpFindings"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("maxlength", "3990")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "height: 136px; width: 82%")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary EnableTemplate EMRTemplate")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("data-templtype", "OPERFINDINGS")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the findings text cell. Its floated div carries both DisSumTmp and
        ''' Format2Template, whereas divOpProc in the procedure row carries only DisSumTmp.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control163() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "width: 70%;")
            Dim textArea As HtmlTextArea
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <div id=""divProcOpFindings"" style=""float: left;""  class=""DisSumTmp Format2Template"" data-type=""OPERFINDINGS"">T</div>" & vbCrLf & "                                        "))
            textArea = __BuildControlTxtProcOpFindings()
            parser.AddParsedSubObject(textArea)
            parser.AddParsedSubObject(New LiteralControl("</textarea>" & vbCrLf & "                                    "))
            Return cell
        End Function

        ''' <summary>
        ''' Adds the findings label cell and then its text cell to Tr3's Cells.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control161(ByVal __ctrl As HtmlTableCellCollection)
            Dim labelCell As HtmlTableCell = __BuildControl__control162()
            __ctrl.Add(labelCell)
            Dim textCell As HtmlTableCell = __BuildControl__control163()
            __ctrl.Add(textCell)
        End Sub

        ''' <summary>
        ''' Builds row Tr3, stores it in the page field and fills its cells through row.Cells.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTr3() As HtmlTableRow
            Dim row As New HtmlTableRow()
            Tr3 = row
            row.TemplateControl = Me
            row.ID = "Tr3"
            __BuildControl__control161(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Builds the pre-operative diagnosis box with the same attribute pattern as the post-op
        ''' diagnosis box: maxlength 3990, the three template classes and data-templtype PREOPDIAG.
        ''' Like that box, it is appended directly by __BuildControl__control154 rather than through
        ''' a row builder.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPreOpDiagnosisFormat1() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            txtPreOpDiagnosisFormat1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtPreOpDiagnosisFormat1"
            ctrl.ID = "txtPreOpDiagnosisFormat1"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("maxlength", "3990")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "height: 136px; width: 82%")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary EnableTemplate EMRTemplate")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("data-templtype", "PREOPDIAG")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the 30%-wide Post Operative Instructions label cell for row Tr4.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control165() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "width: 30%;")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Post Operative Instructions" & vbCrLf & "                                    "))
            Return cell
        End Function

        ''' <summary>
        ''' Builds the post-operative instructions box, 135px tall with maxlength 4000. Its
        ''' data-templtype POSTOPINSTRUCT matches the data-type of DivpostopInstructions in
        ''' __BuildControl__control166.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtpostopInstructions() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            txtpostopInstructions = ctrl
            ctrl.Name = "txtpostopInstructions"
            ctrl.ID = "txtpostopInstructions"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("maxlength", "4000")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "height: 135px; width: 82%")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary EnableTemplate EMRTemplate")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("data-templtype", "POSTOPINSTRUCT")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the instructions text cell: a floated DivpostopInstructions element with the same
        ''' classes as the findings div, followed by the text area.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control166() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "width: 70%;")
            Dim textArea As HtmlTextArea
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <div id=""DivpostopInstructions"" style=""float: left;""  class=""DisSumTmp Format2Template"" data-type=""POSTOPINSTRUCT"">T</div>" & vbCrLf & "                                        "))
            textArea = __BuildControltxtpostopInstructions()
            parser.AddParsedSubObject(textArea)
            parser.AddParsedSubObject(New LiteralControl("</textarea>" & vbCrLf & "                                    "))
            Return cell
        End Function

        ''' <summary>
        ''' Adds the instructions label cell and then its text cell to Tr4's Cells.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control164(ByVal __ctrl As HtmlTableCellCollection)
            Dim labelCell As HtmlTableCell = __BuildControl__control165()
            __ctrl.Add(labelCell)
            Dim textCell As HtmlTableCell = __BuildControl__control166()
            __ctrl.Add(textCell)
        End Sub

        ''' <summary>
        ''' Builds row Tr4, stores it in the page field and fills its cells through row.Cells.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTr4() As HtmlTableRow
            Dim row As New HtmlTableRow()
            Tr4 = row
            row.TemplateControl = Me
            row.ID = "Tr4"
            __BuildControl__control164(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Fills UpdatePanel8's content template with a left-floated, half-width div that holds one
        ''' table. The order is Tr1 (procedure), Tr2 (description), the post-op diagnosis box, Tr3
        ''' (findings), the pre-op diagnosis box, then Tr4 (instructions). Full row controls and
        ''' bare text areas are mixed here. The bare text areas depend on the literals around them,
        ''' including three resource-held blocks, so a new row must go between the right literals.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control154(ByVal __ctrl As Control)
            Dim opProcedureRow, descriptionRow As HtmlTableRow
            Dim postOpDiagnosisText As HtmlTextArea
            Dim opFindingsRow As HtmlTableRow
            Dim preOpDiagnosisText As HtmlTextArea
            Dim postOpInstructionsRow As HtmlTableRow
            Dim parser As IParserAccessor = __ctrl
            ' Opens the half-width div and the table that every row appended below belongs to.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div style=""width:50%;float:left;"">" & vbCrLf & "                     <table width=""100%"">" & vbCrLf & "                                "))
            opProcedureRow = __BuildControlTr1()
            parser.AddParsedSubObject(opProcedureRow)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            descriptionRow = __BuildControlTr2()
            parser.AddParsedSubObject(descriptionRow)
            ' A resource-held literal sits between Tr2 and the post-op diagnosis box; keep this
            ' block and the box next to each other.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26586, 428, True))
            postOpDiagnosisText = __BuildControltxtProcPostOpDiagnosis()
            parser.AddParsedSubObject(postOpDiagnosisText)
            ' A resource-held literal sits between the post-op diagnosis box and Tr3.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27014, 316, True))
            opFindingsRow = __BuildControlTr3()
            parser.AddParsedSubObject(opFindingsRow)
            ' A resource-held literal sits between Tr3 and the pre-op diagnosis box.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27330, 432, True))
            preOpDiagnosisText = __BuildControltxtPreOpDiagnosisFormat1()
            parser.AddParsedSubObject(preOpDiagnosisText)
            ' Closes the pre-op diagnosis box's cell and row, so Tr4 starts as a new row of the
            ' same table.
            parser.AddParsedSubObject(New LiteralControl("</textarea>" & vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                "))
            postOpInstructionsRow = __BuildControlTr4()
            parser.AddParsedSubObject(postOpInstructionsRow)
            ' Closes the table and the half-width div opened at the start of this method.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                           </div>              " & vbCrLf & "                    "))
        End Sub

        ''' <summary>
        ''' Creates UpdatePanel8 with the left-column template. As with UpdatePanel5, the controls
        ''' inside it and the row and text area fields they set are built only when the template is
        ''' instantiated. No triggers are added to this panel here, unlike UpdatePanel5.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel8() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel8 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control154))
            panel.ID = "UpdatePanel8"
            TryCast(CObj(panel), IAttributeAccessor)?.SetAttribute("style", "width: 100%;")
            Return panel
        End Function

    End Class
End Namespace
