Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class emr_operationnotes_aspx
    Inherits Global.EMR_OperationNotes

    ''' <summary>
    ''' Builds the content of UpdatePanel3. Each control is added right after the markup that opens
    ''' its cell, so the order of these calls is the order in which the page renders. Moving a
    ''' control without the literal around it puts it in the wrong cell or outside the table.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control113(ByVal container As Control)
        ' The locals only carry each built control to the AddParsedSubObject call that follows it.
        ' The builders shown here also store their control in a page field, so code elsewhere
        ' reaches these controls through those fields and not through these variables.
        Dim procedureNameText, sutureText As HtmlInputText
        Dim woundButton As HtmlInputButton
        Dim woundRepeater As Repeater
        Dim implantsDiv As HtmlGenericControl
        Dim spongeCheck As HtmlInputCheckBox
        Dim spongeCountText, spongeWhomText As HtmlInputText
        Dim admittedCheck As HtmlInputCheckBox
        Dim transferSelect, recoverySelect As HtmlSelect
        Dim procedureButton As HtmlInputButton
        Dim preparedByText As HtmlInputText
        Dim procedureRepeater As Repeater
        Dim specimensSelect As HtmlSelect
        Dim procdHgiRow, procdDgiRow As HtmlTableRow
        Dim findingsArea, courseArea As HtmlTextArea
        Dim woundText As HtmlInputText
        ' AddParsedSubObject on the container adds each object to the end of its child list in
        ' call order. The literal text and the server controls therefore end up interleaved
        ' exactly as they are added below.
        Dim parser As IParserAccessor = container
        ' Each resource literal is a span of the page's stored markup, given as offset and length.
        ' The spans follow each other with no gap: 18683 + 874 = 19557, which is where the next
        ' chunk starts. A changed length has to move every offset after it.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18683, 874, True))
        ' The name box is the first server control after the opening stored span. The builder
        ' returns it and assigns the page field, and the local is only used to add it here.
        procedureNameText = __BuildControltxtNameofProcedure()
        parser.AddParsedSubObject(procedureNameText)
        ' Closes the name cell and opens the 10% cell that holds the add button.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                       " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        "))
        procedureButton = __BuildControlBtnNameofProcd()
        parser.AddParsedSubObject(procedureButton)
        ' This is the markup between the add button and the procedure repeater, 442 characters
        ' from offset 19557. 19557 + 442 = 19999 is where the span after the repeater begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19557, 442, True))
        procedureRepeater = __BuildControlrptProcedure()
        parser.AddParsedSubObject(procedureRepeater)
        ' This span runs from 19999 to 19999 + 428 = 20427. The next stored span starts at 20427
        ' even though inline literals and two rows come in between, because inline LiteralControls
        ' take no room in the stored markup.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19999, 428, True))
        specimensSelect = __BuildControlCmbSpecimens()
        parser.AddParsedSubObject(specimensSelect)
        ' Closes the specimens row. The two procedure rows below are added as separate controls,
        ' so the code can work with them as objects.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                "))
        ' The HGI row goes in before the DGI row, and the rendered table keeps that order.
        ' Swapping these two calls swaps the rows on the page.
        procdHgiRow = __BuildControltrProcdHGI()
        parser.AddParsedSubObject(procdHgiRow)
        ' This whitespace only matches the source markup between the two row tags. It does not
        ' change the layout.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        procdDgiRow = __BuildControltrProcdDGI()
        parser.AddParsedSubObject(procdDgiRow)
        ' This span follows on from 20427 with 482 characters and ends at 20909. That is the
        ' offset of the span after the findings text area.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20427, 482, True))
        findingsArea = __BuildControlTxtOpFindings()
        parser.AddParsedSubObject(findingsArea)
        ' 20909 + 398 = 21307 is the start of the long span that comes before the wound field.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20909, 398, True))
        courseArea = __BuildControlTxtCourseSurgery()
        parser.AddParsedSubObject(courseArea)
        ' This span is 1484 characters, the largest here. It holds the markup between the course
        ' text area and the wound field.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21307, 1484, True))
        ' The wound text box is the first control after the 1484-character span. It sits in the
        ' opening cell of the wound entry row, which the next inline literal closes.
        woundText = __BuildControlTxtWound()
        parser.AddParsedSubObject(woundText)
        ' Splits the wound entry across three cells: wound text, suture at 43%, then the add
        ' button at 10%.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 43%;"">" & vbCrLf & "                                            "))
        ' The builder and local names are kept exactly as they stand. The control is the suture
        ' entry that sits between the wound text and the wound add button.
        sutureText = __BuildControlTxtStuture()
        parser.AddParsedSubObject(sutureText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            "))
        woundButton = __BuildControlBtnWound()
        parser.AddParsedSubObject(woundButton)
        ' 21307 + 1484 = 22791. This 381-character span comes just before the wound repeater, and
        ' every repeater row ends its own </tr>.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22791, 381, True))
        woundRepeater = __BuildControlRptWound()
        parser.AddParsedSubObject(woundRepeater)
        ' Closes the wound table and its two wrapping divs before the implants div. Leaving one
        ' out here would put the implants section inside the wound table.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                </div>" & vbCrLf & "                            </div>" & vbCrLf & "                            "))
        ' The implants div carries its own inline markup and the implants repeater. None of the
        ' stored spans covers it, so the next span continues straight from where the previous one
        ' stopped.
        implantsDiv = __BuildControlDivImplantsUsed()
        parser.AddParsedSubObject(implantsDiv)
        ' 22791 + 381 = 23172. The stored spans are continuous across the implants div because its
        ' markup is all inline.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23172, 656, True))
        spongeCheck = __BuildControlChkSponge()
        parser.AddParsedSubObject(spongeCheck)
        ' 23172 + 656 = 23828 is where this span begins. It runs 313 characters up to the sponge
        ' count box.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23828, 313, True))
        spongeCountText = __BuildControltxtSpongeCount()
        parser.AddParsedSubObject(spongeCountText)
        ' The label "Whom" is plain markup between the sponge count and the name box, so it has no
        ' server ID.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Whom" & vbCrLf & "                                "))
        spongeWhomText = __BuildControltxtSpongeWhom()
        parser.AddParsedSubObject(spongeWhomText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                <tr>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        ' The admitted checkbox opens a new row. The inline literal just above closes the sponge
        ' row and opens this one, so those tags have to stay balanced with the stored span that
        ' follows.
        admittedCheck = __BuildControlChkAdmitted()
        parser.AddParsedSubObject(admittedCheck)
        ' 23828 + 313 = 24141. This span runs 365 characters up to the transfer select.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24141, 365, True))
        transferSelect = __BuildControlCmbTransfer()
        parser.AddParsedSubObject(transferSelect)
        ' 24141 + 365 = 24506. This span runs 324 characters up to the recovery select.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24506, 324, True))
        recoverySelect = __BuildControlCmbRecovery()
        parser.AddParsedSubObject(recoverySelect)
        ' 24506 + 324 = 24830. Adding 312 gives 25142, which is the offset of tab 4's only span,
        ' so the two tabs read adjacent regions of the stored markup.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24830, 312, True))
        preparedByText = __BuildControlTxtPreparedBy()
        parser.AddParsedSubObject(preparedByText)
        ' Closes the last row, the table and the tab content div. The indentation is kept only
        ' because it is part of the rendered text.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        </div>" & vbCrLf & "                    "))
    End Sub

    ''' <summary>
    ''' Makes a save click post back asynchronously and refresh this panel. ControlID is looked up
    ''' by ID at run time. If no control with that ID can be found, the panel throws when it sets up
    ''' its triggers.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control144() As AsyncPostBackTrigger
        ' A new trigger object is made on every call. It belongs to whichever panel's Triggers
        ' collection it is added to.
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "BtnSave"
        ' EventName must name an event that the BtnSave control has. ServerClick is the server
        ' event of the HTML button controls.
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' This is built the same way as the save trigger and differs only in ControlID. BtnNew must
    ''' also raise ServerClick, or the panel cannot bind the trigger.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control145() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "BtnNew"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' Gives UpdatePanel3 both triggers. UpdatePanel4 registers the same two, so one Save or New
    ''' click refreshes both tabs.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control143(ByVal triggers As UpdatePanelTriggerCollection)
        ' Save is added before New. Each trigger acts on its own, so either click alone causes the
        ' asynchronous postback.
        Dim saveTrigger As AsyncPostBackTrigger = __BuildControl__control144()
        triggers.Add(saveTrigger)
        Dim newTrigger As AsyncPostBackTrigger = __BuildControl__control145()
        triggers.Add(newTrigger)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel3() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        ' Stores the panel in the page field before it is set up, so page code can refer to it.
        UpdatePanel3 = ctrl
        ' The template is built through a delegate. UpdatePanel creates its content template only
        ' once, so the controls inside it can be used directly as page fields.
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control113))
        ' The ID is set after the content template is assigned. The triggers are added only after
        ' that, at the end of this builder.
        ctrl.ID = "UpdatePanel3"
        ' The null-conditional call skips the style without an error if the cast returns Nothing.
        ' The CType calls used elsewhere in this file would throw instead.
        TryCast(CObj(ctrl), IAttributeAccessor)?.SetAttribute("style", "width: 97%;")
        ' UpdateMode is not set here, so it keeps its default of Always and the panel also
        ' refreshes on other asynchronous postbacks. The triggers make Save and New clicks post
        ' back asynchronously.
        __BuildControl__control143(ctrl.Triggers)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltab3() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' The page field is set before the ID and style, the same order the other builders follow.
        tab3 = ctrl
        ctrl.ID = "tab3"
        ' The tab starts hidden with display none and is drawn only when its style is changed. The
        ' height of 77vh follows the browser window.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 77vh; width: 100%; display: none; padding-left: 20px;box-sizing: border-box;")
        Dim panel As UpdatePanel
        Dim parser As IParserAccessor = ctrl
        ' The whitespace literals before and after the panel only reproduce the indentation of the
        ' source markup.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        panel = __BuildControlUpdatePanel3()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Tab 4 has only static markup, so a refresh of its panel sends back the same 305 characters.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control146(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25142, 305, True))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control148() As AsyncPostBackTrigger
        ' Tab 4 gets its own trigger instances. They have the same ControlID and EventName as tab
        ' 3's but are separate objects from the ones built above.
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "BtnSave"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control149() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "BtnNew"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control147(ByVal triggers As UpdatePanelTriggerCollection)
        ' As with tab 3, Save is added first and then New, and each trigger works independently of
        ' the other.
        Dim saveTrigger As AsyncPostBackTrigger = __BuildControl__control148()
        triggers.Add(saveTrigger)
        Dim newTrigger As AsyncPostBackTrigger = __BuildControl__control149()
        triggers.Add(newTrigger)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel4() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel4 = ctrl
        ' The content template is the builder with the single stored span. Nothing inside the
        ' panel is a server control, so its refreshes come from the triggers and from other
        ' asynchronous postbacks.
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control146))
        ctrl.ID = "UpdatePanel4"
        ' This uses the same optional attribute cast and 97% width as UpdatePanel3, so the two
        ' tabs have the same layout.
        TryCast(CObj(ctrl), IAttributeAccessor)?.SetAttribute("style", "width: 97%;")
        __BuildControl__control147(ctrl.Triggers)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltab4() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        tab4 = ctrl
        ctrl.ID = "tab4"
        ' The style is the same as tab 3's. Both tabs start with display none, so neither is
        ' visible until its style is changed.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 77vh; width: 100%; display: none; padding-left: 20px;box-sizing: border-box;")
        Dim panel As UpdatePanel
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        panel = __BuildControlUpdatePanel4()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkFat() As HtmlInputCheckBox
        ' ChkFat starts enabled, unlike its two radio buttons. It is the only control of the Fat
        ' group whose state can be posted before anything is enabled in the browser.
        Dim ctrl As New HtmlInputCheckBox()
        ChkFat = ctrl
        ' The type attribute is set explicitly to match the markup, and the control renders as a
        ' checkbox input.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "ChkFat"
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts disabled. Browsers do not post disabled inputs, so this button reads as unchecked on
    ''' the server unless it is enabled on the client first.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControloptFatdone() As HtmlInputRadioButton
        Dim ctrl As New HtmlInputRadioButton()
        optFatdone = ctrl
        ' Name "Fat" puts this radio button and optFatNotdone in one group, so only one of the two
        ' can be checked. The pair must keep the same name.
        ctrl.Name = "Fat"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.ID = "optFatdone"
        ctrl.Disabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControloptFatNotdone() As HtmlInputRadioButton
        Dim ctrl As New HtmlInputRadioButton()
        optFatNotdone = ctrl
        ' This name must match optFatdone's name exactly. A different name would put the two
        ' buttons in separate groups, so both could be checked at once.
        ctrl.Name = "Fat"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.ID = "optFatNotdone"
        ' This starts disabled like optFatdone, so neither Fat choice is posted until both are
        ' enabled.
        ctrl.Disabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkPatellar() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ' The Patellar checkbox follows the same pattern as ChkFat: it is enabled and stands apart
        ' from its disabled Done and NotDone pair.
        ChkPatellar = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "ChkPatellar"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlOptPatellarDone() As HtmlInputRadioButton
        Dim ctrl As New HtmlInputRadioButton()
        OptPatellarDone = ctrl
        ' Same pattern as Fat: the Done and NotDone radio buttons share the group name "Patellar"
        ' and start disabled.
        ctrl.Name = "Patellar"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.ID = "OptPatellarDone"
        ctrl.Disabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlOptPatellarNotDone() As HtmlInputRadioButton
        Dim ctrl As New HtmlInputRadioButton()
        OptPatellarNotDone = ctrl
        ' The name matches OptPatellarDone so the browser treats the two as one choice.
        ctrl.Name = "Patellar"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.ID = "OptPatellarNotDone"
        ctrl.Disabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkKlebish() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ' ChkKlebish is enabled from the start. Its radio pair starts disabled.
        ChkKlebish = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "ChkKlebish"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlOptKlebishDone() As HtmlInputRadioButton
        Dim ctrl As New HtmlInputRadioButton()
        OptKlebishDone = ctrl
        ' The Klebish pair shares the group name "Klebish". Each checkbox pair needs its own name
        ' so that a choice in one group does not clear the others.
        ctrl.Name = "Klebish"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.ID = "OptKlebishDone"
        ctrl.Disabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlOptKlebishNotDone() As HtmlInputRadioButton
        Dim ctrl As New HtmlInputRadioButton()
        OptKlebishNotDone = ctrl
        ' The name must stay "Klebish" to match OptKlebishDone. A different name would let both
        ' buttons be checked together.
        ctrl.Name = "Klebish"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.ID = "OptKlebishNotDone"
        ctrl.Disabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkLateral() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ' ChkLateral is the enabled checkbox of the Lateral group.
        ChkLateral = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "ChkLateral"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlOptLateralDone() As HtmlInputRadioButton
        Dim ctrl As New HtmlInputRadioButton()
        OptLateralDone = ctrl
        ' Group name "Lateral". Both buttons are disabled at first, so nothing from this group is
        ' posted until they are enabled.
        ctrl.Name = "Lateral"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.ID = "OptLateralDone"
        ctrl.Disabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlOptLateralNotDone() As HtmlInputRadioButton
        Dim ctrl As New HtmlInputRadioButton()
        OptLateralNotDone = ctrl
        ' The name matches OptLateralDone, and this button also starts disabled.
        ctrl.Name = "Lateral"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
        ctrl.ID = "OptLateralNotDone"
        ctrl.Disabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkGutters() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ' Gutters is paired with a free-text box and not with Done and NotDone radio buttons. The
        ' same holds for ACL, Meniscus and Bodies.
        ChkGutters = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "ChkGutters"
        Return ctrl
    End Function

    ''' <summary>
    ''' This free-text box goes with ChkGutters. It is disabled at first, so its value is not posted
    ''' until it is enabled.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtGutters() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        TxtGutters = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "TxtGutters"
        ' The text boxes for Gutters, ACL, Meniscus and Bodies all share the ClsText class and the
        ' 95% width.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ClsText")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
        ' MaxLength renders as the maxlength attribute, which only the browser applies. It stops
        ' typing at 100 characters.
        ctrl.MaxLength = 100
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkACL() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ' ChkACL is enabled from the start and goes with the disabled txtACL box.
        ChkACL = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "ChkACL"
        Return ctrl
    End Function

    ''' <summary>
    ''' Same setup as TxtGutters: disabled at first, 100 characters, used with ChkACL.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtACL() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtACL = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtACL"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ClsText")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
        ctrl.MaxLength = 100
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkMeniscus() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ' ChkMeniscus is enabled from the start and goes with the disabled TxtMeniscus box.
        ChkMeniscus = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "ChkMeniscus"
        Return ctrl
    End Function

    ''' <summary>
    ''' Used with ChkMeniscus, and set up the same way as the other text boxes: disabled, a
    ''' 100-character limit, and 95% width.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtMeniscus() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        TxtMeniscus = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "TxtMeniscus"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ClsText")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
        ctrl.MaxLength = 100
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkBodies() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ' ChkBodies is enabled from the start and goes with the disabled TxtBodies box.
        ChkBodies = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "ChkBodies"
        Return ctrl
    End Function

    ''' <summary>
    ''' Used with ChkBodies, and set up the same way as the other knee text boxes.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtBodies() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        TxtBodies = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "TxtBodies"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ClsText")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
        ctrl.MaxLength = 100
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control129() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        ' Every wound row gets a hidden field with this same ID. RepeaterItem is a naming
        ' container, so the rendered IDs differ by each row's prefix, and a row's field is found
        ' with FindControl on that item.
        hidden.ID = "rptWoundCode"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Value stays empty until the row is data-bound. The handler runs only when DataBind
        ' reaches this control.
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control129
        Return hidden
    End Function

    Public Sub __DataBinding__control129(ByVal sender As Object, ByVal e As EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        ' In an item template the binding container is the RepeaterItem. Its DataItem is the
        ' current source row, and it is set only while the repeater binds.
        Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        ' The column is read by name through a late-bound default indexer. A DBNull or Nothing
        ' value becomes an empty string through Convert.ToString, so a missing code gives an empty
        ' hidden value and does not throw.
        hidden.Value = Convert.ToString(item.DataItem("WO_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control130() As Label
        Dim sutureLabel As New Label()
        sutureLabel.TemplateControl = Me
        ' The skin is applied before any property is set, so the settings that follow override
        ' whatever the page theme's stylesheet skin supplies.
        sutureLabel.ApplyStyleSheetSkin(Me)
        sutureLabel.ID = "LblStuture"
        AddHandler sutureLabel.DataBinding, AddressOf __DataBinding__control130
        Return sutureLabel
    End Function

    Public Sub __DataBinding__control130(ByVal sender As Object, ByVal e As EventArgs)
        Dim sutureLabel As Label = CType(sender, Label)
        Dim item As RepeaterItem = CType(sutureLabel.BindingContainer, RepeaterItem)
        ' The label shows the suture description. The matching code goes into a separate hidden
        ' field, so the text shown and the stored key are kept apart.
        sutureLabel.Text = Convert.ToString(item.DataItem("SM_DESC"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control131() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "RptStutureCode"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control131
        Return hidden
    End Function

    Public Sub __DataBinding__control131(ByVal sender As Object, ByVal e As EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        ' This holds the suture code for the row, read the same way as WO_CODE. A null value gives
        ' an empty string.
        hidden.Value = Convert.ToString(item.DataItem("SM_CODE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' The delete button of a wound row. Its argument joins the wound and suture codes, as
    ''' RptWound_ItemCommand compares them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control132() As ImageButton
        Dim deleteButton As ImageButton = __BuildDeleteButton()
        AddHandler deleteButton.DataBinding, AddressOf __DataBinding__control132
        Return deleteButton
    End Function

    Public Sub __DataBinding__control132(ByVal sender As Object, ByVal e As EventArgs)
        Dim deleteButton As ImageButton = CType(sender, ImageButton)
        Dim item As RepeaterItem = CType(deleteButton.BindingContainer, RepeaterItem)
        ' The two values are joined with VB's & operator and no separator. For example, a WO_CODE
        ' of "3" and an SM_CODE of "12" give the argument "312".
        deleteButton.CommandArgument = Convert.ToString(item.DataItem("WO_CODE") & item.DataItem("SM_CODE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' The delete button of the wound and implant rows, as the markup gives it. The caller adds
    ''' the binding of its argument.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildDeleteButton() As ImageButton
        Dim deleteButton As New ImageButton()
        deleteButton.TemplateControl = Me
        ' ApplyStyleSheetSkin runs first, so the style, CssClass, image and tooltip set below take
        ' precedence over the skin.
        deleteButton.ApplyStyleSheetSkin(Me)
        ' The same ID is reused in every wound and implant row. Each copy is unique within its
        ' RepeaterItem.
        deleteButton.ID = "imgDelete"
        CType(deleteButton, IAttributeAccessor).SetAttribute("Style", "padding: 0px")
        deleteButton.CssClass = "NewButton"
        deleteButton.ImageUrl = "../Img/boxclose.png"
        deleteButton.ToolTip = "Delete Row"
        ' The click raises Command with this name. The event bubbles through the RepeaterItem to
        ' the owning repeater's ItemCommand, where CommandName tells a delete apart from other
        ' commands.
        deleteButton.CommandName = "DeleteRow"
        Return deleteButton
    End Function

    ''' <summary>
    ''' One wound closure row: number and wound (control127, lblWound), its hidden code, the suture
    ''' with its hidden code, then the delete button.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control126(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The two controls before the hidden wound code open the row. The literals that follow
        ' close cells in order, so the sequence of calls below has to stay as it is.
        parser.AddParsedSubObject(__BuildControl__control127())
        parser.AddParsedSubObject(__BuildControl__control128())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        parser.AddParsedSubObject(__BuildControl__control129())
        ' The suture cell is 43% wide, the same as the suture entry cell above the list, so the
        ' row columns line up with the entry boxes.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 43%;"">" & vbCrLf & "                                                        "))
        parser.AddParsedSubObject(__BuildControl__control130())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        parser.AddParsedSubObject(__BuildControl__control131())
        ' The delete button sits in a 10% cell, the same as the wound add button's cell in the
        ' entry row.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 10%;"">" & vbCrLf & "                                                        "))
        parser.AddParsedSubObject(__BuildControl__control132())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                </tr>" & vbCrLf & "                                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlRptWound() As Repeater
        Dim rpt As New Repeater()
        RptWound = rpt
        ' The repeater is assigned to its page field before its templates, and its ID is set last.
        rpt.TemplateControl = Me
        ' Header and footer emit only whitespace; the table around the rows is in the page markup.
        rpt.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control125))
        ' The item template is instantiated once for each data item during binding. Each row
        ' therefore gets a fresh set of controls from the row builder.
        rpt.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control126))
        rpt.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control125))
        rpt.ID = "RptWound"
        Return rpt
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtImplants() As HtmlInputText
        Dim input As New HtmlInputText()
        TxtImplants = input
        input.TemplateControl = Me
        input.ID = "TxtImplants"
        ' TxtImplants has no MaxLength, unlike TxtSize (15) and TxtNo (10). Its length is limited
        ' only by the server side.
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 91%")
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtSize() As HtmlInputText
        Dim input As New HtmlInputText()
        TxtSize = input
        input.TemplateControl = Me
        input.ID = "TxtSize"
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 90%")
        ' The size field is limited to 15 characters, through the maxlength attribute that the
        ' browser enforces.
        input.MaxLength = 15
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtNo() As HtmlInputText
        Dim input As New HtmlInputText()
        TxtNo = input
        input.TemplateControl = Me
        input.ID = "TxtNo"
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 90%")
        ' The number field is limited to 10 characters, also through the browser's maxlength.
        input.MaxLength = 10
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlBtnImplants() As HtmlInputButton
        Dim button As New HtmlInputButton()
        BtnImplants = button
        button.TemplateControl = Me
        ' The type attribute is given as "Button" with a capital B. This matches the markup, and
        ' browsers read input types without regard to case.
        CType(button, IAttributeAccessor).SetAttribute("type", "Button")
        button.Value = "Add"
        button.ID = "BtnImplants"
        ' display:none hides the button while it is still rendered in the HTML. Visible = False
        ' would leave it out of the output entirely.
        CType(button, IAttributeAccessor).SetAttribute("style", "width: 36px;display:none;")
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control134() As DataBoundLiteralControl
        ' DataBoundLiteralControl(2, 1) holds two static strings and one data-bound string. It
        ' renders static 0, then bound 0, then static 1, so the row number lands between the
        ' opening cell tag and the next cell.
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                <tr>" & vbCrLf & "                                                    <td style=""width: 5%;"">" & vbCrLf & "                                                        ")
        literal.SetStaticString(1, vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 30%;"">" & vbCrLf & "                                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control134
        Return literal
    End Function

    Public Sub __DataBind__control134(ByVal sender As Object, ByVal e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        ' ItemIndex starts at zero, so adding 1 numbers the rows from 1. For example, the third
        ' implant row has ItemIndex 2 and shows "3".
        literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' The three labels of an implant row: lblImplants on IMPLANT_DESC, LblImplantsSize on SIZES
    ''' and LblImplantsNo on TOTALNO.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control135(ByVal id As String) As Label
        Dim implantLabel As New Label()
        implantLabel.TemplateControl = Me
        implantLabel.ApplyStyleSheetSkin(Me)
        ' One builder serves all three labels. The ID passed in decides which column the binding
        ' handler reads.
        implantLabel.ID = id
        AddHandler implantLabel.DataBinding, AddressOf __DataBinding__control135
        Return implantLabel
    End Function

    Public Sub __DataBinding__control135(ByVal sender As Object, ByVal e As EventArgs)
        Dim implantLabel As Label = CType(sender, Label)
        Dim item As RepeaterItem = CType(implantLabel.BindingContainer, RepeaterItem)
        ' The handler chooses the column by the label's ID. The ID therefore has to be one of the
        ' three strings passed by the row builder.
        Select Case implantLabel.ID
            Case "lblImplants" : implantLabel.Text = Convert.ToString(item.DataItem("IMPLANT_DESC"), CultureInfo.CurrentCulture)
            Case "LblImplantsSize" : implantLabel.Text = Convert.ToString(item.DataItem("SIZES"), CultureInfo.CurrentCulture)
            ' Case Else covers LblImplantsNo. Any other ID would also show TOTALNO, so a new label
            ' ID needs its own Case above this one.
            Case Else : implantLabel.Text = Convert.ToString(item.DataItem("TOTALNO"), CultureInfo.CurrentCulture)
        End Select
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control136() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "rptImplantsCode"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control136
        Return hidden
    End Function

    Public Sub __DataBinding__control136(ByVal sender As Object, ByVal e As EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        ' This holds the implant code for the row. It is empty when the column is null.
        hidden.Value = Convert.ToString(item.DataItem("IMPLANT_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control137() As ImageButton
        Dim deleteButton As ImageButton = __BuildDeleteButton()
        AddHandler deleteButton.DataBinding, AddressOf __DataBinding__control137
        Return deleteButton
    End Function

    Public Sub __DataBinding__control137(ByVal sender As Object, ByVal e As EventArgs)
        Dim deleteButton As ImageButton = CType(sender, ImageButton)
        Dim item As RepeaterItem = CType(deleteButton.BindingContainer, RepeaterItem)
        ' The implant delete argument is the implant code alone. The wound delete argument joins
        ' two codes.
        deleteButton.CommandArgument = Convert.ToString(item.DataItem("IMPLANT_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control133(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The row begins with the numbering literal, which opens the row and its 5% cell. The
        ' description label and its hidden code follow in the 30% cell.
        parser.AddParsedSubObject(__BuildControl__control134())
        parser.AddParsedSubObject(__BuildControl__control135("lblImplants"))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        parser.AddParsedSubObject(__BuildControl__control136())
        ' The size and number cells are 27% each. Together with 5%, 30% and 10%, the row adds up
        ' to 5 + 30 + 27 + 27 + 10 = 99%, the same as the entry row in DivImplantsUsed.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 27%;"">" & vbCrLf & "                                                        "))
        parser.AddParsedSubObject(__BuildControl__control135("LblImplantsSize"))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 27%;"">" & vbCrLf & "                                                        "))
        parser.AddParsedSubObject(__BuildControl__control135("LblImplantsNo"))
        ' The extra 14px left padding on the delete cell shifts the button within its 10% column.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 10%; padding-left: 14px"">" & vbCrLf & "                                                        "))
        parser.AddParsedSubObject(__BuildControl__control137())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                </tr>" & vbCrLf & "                                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlRptImplants() As Repeater
        Dim rpt As New Repeater()
        RptImplants = rpt
        rpt.TemplateControl = Me
        ' The header and footer use the same builder as RptWound's. The item template is the
        ' implant row builder.
        rpt.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control125))
        rpt.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control133))
        rpt.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control125))
        rpt.ID = "RptImplants"
        Return rpt
    End Function

    ''' <summary>
    ''' The implants section: entry boxes for implant, size and number with their add button, then
    ''' the list of implants in a scrolling table.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlDivImplantsUsed() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        DivImplantsUsed = ctrl
        ctrl.ID = "DivImplantsUsed"
        ' The outer div is 143px high and the scrolling list inside it is 115px. That leaves about
        ' 28px for the entry row with the bottom border.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 143px; border-bottom-style: solid; border-bottom-color: rgb(226, 226, 226);")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <table width=""100%"" class=""FormHeading"" style=""margin-top: 0%;"">" & vbCrLf & "                                        <tr>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                Implants Used" & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 30%;"">" & vbCrLf & "                                                "))
        parser.AddParsedSubObject(__BuildControlTxtImplants())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 27%;"">" & vbCrLf & "                                                "))
        parser.AddParsedSubObject(__BuildControlTxtSize())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 27%;"">" & vbCrLf & "                                                "))
        parser.AddParsedSubObject(__BuildControlTxtNo())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%;"">" & vbCrLf & "                                                "))
        parser.AddParsedSubObject(__BuildControlBtnImplants())
        ' colspan 5 spans the five entry cells, so the list is as wide as the entry row. The inner
        ' table opens with no trailing text, and the repeater's rows go straight inside it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                        <tr>" & vbCrLf & "                                            <td colspan=""5"">" & vbCrLf & "                                                <div style=""height: 115px; overflow: auto; width: 100%"">" & vbCrLf & "                                                    <table width=""100%"">"))
        parser.AddParsedSubObject(__BuildControlRptImplants())
        ' The closing </table> comes first here without a leading newline. It closes the inner
        ' table around the repeater and then the outer entry table.
        parser.AddParsedSubObject(New LiteralControl("</table>" & vbCrLf & "                                                </div>" & vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkSponge() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ChkSponge = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "ChkSponge"
        Return ctrl
    End Function

    ''' <summary>
    ''' The sponge count box takes digits and a dot only (numDotOnly in the page script).
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSpongeCount() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSpongeCount = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSpongeCount"
        ' ClsTextClear is used here instead of ClsText, and this box is not disabled, unlike the
        ' knee text boxes.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ClsTextClear")
        ' Five characters is the browser-side limit, such as "123.5". numDotOnly filters only key
        ' presses, so the server receives whatever string is posted.
        ctrl.MaxLength = 5
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtSpongeWhom() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtSpongeWhom = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSpongeWhom"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 59%")
        ' The name box allows 100 characters through the browser's maxlength and has no key
        ' filter.
        ctrl.MaxLength = 100
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkAdmitted() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ' ChkAdmitted starts enabled and is the first control in the row that the inline literal
        ' above opens.
        ChkAdmitted = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "ChkAdmitted"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCmbTransfer() As HtmlSelect
        Dim sel As New HtmlSelect()
        CmbTransfer = sel
        sel.ID = "CmbTransfer"
        ' The select gets no options here. It renders empty unless items are added to it before
        ' the page renders.
        sel.Name = "CmbTransfer"
        CType(sel, IAttributeAccessor).SetAttribute("style", "width: 80%")
        Return sel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCmbRecovery() As HtmlSelect
        Dim sel As New HtmlSelect()
        CmbRecovery = sel
        sel.ID = "CmbRecovery"
        sel.Name = "CmbRecovery"
        ' CmbRecovery is set up like CmbTransfer: the same ID and Name string and no options. Only
        ' the width differs, 85% against 80%.
        CType(sel, IAttributeAccessor).SetAttribute("style", "width: 85%")
        Return sel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTxtPreparedBy() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        TxtPreparedBy = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' Name is set to the same string as the ID, as for the two selects. The box has no
        ' MaxLength, so its input length is not limited in the browser.
        ctrl.Name = "TxtPreparedBy"
        ctrl.ID = "TxtPreparedBy"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 83%")
        Return ctrl
    End Function

End Class
End Namespace
