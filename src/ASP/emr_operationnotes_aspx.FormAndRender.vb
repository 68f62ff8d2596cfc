Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class emr_operationnotes_aspx
    Inherits Global.EMR_OperationNotes

    ''' <summary>
    ''' Shared by all instances of the page. FrameworkInitialize passes it to
    ''' SetStringResourcePointer, and every CreateResourceBasedLiteralControl and
    ''' WriteUTF8ResourceString call then reads its text from it by offset and length.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Also shared by all instances; FrameworkInitialize hands it to AddWrappedFileDependencies
    ''' only after the control tree has been built.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Builds the whole form: hidden fields, tab headers, the tab bodies (tab2 among them, which
    ''' holds UpdatePanel2), a fixed footer holding UpdatePanel6 and two trailing divs. Children are
    ''' added in render order, and the literal text between them opens and closes the surrounding
    ''' tags, so a control cannot move without its literals.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlformOpNotes() As HtmlForm
        Dim form As HtmlForm = New HtmlForm()
        ' The page field is assigned before any child is added, so it refers to the same form that
        ' __BuildControlTree later adds to the page.
        formOpNotes = form
        form.ID = "formOpNotes"
        Dim ctlScriptManager1 As ScriptManager
        Dim ctlHidAnaesthasiaCode, ctlHidStutureCode, ctlHidImplantsCode, ctlHidWoundCode As HtmlInputHidden
        Dim ctlBtnotcode As HtmlInputButton
        Dim ctlHidPreparedByCode, ctlHidSurCode, ctlHidNurCode, ctlHidDeptCode, ctlHidBloodGroup As HtmlInputHidden
        Dim ctlDivRightCloseButton As HtmlGenericControl
        Dim ctlHidProcedureCOde, ctlHdnImgEditor, ctlHdnImageSlno, ctlHdnOperationFormat, ctlHdnSelectedSrc, ctlHdnRights As HtmlInputHidden
        Dim ctlTabSurgeryTeam, ctlTabOperDiag, ctlTabOperFindings, ctlTabRemarks, ctlDivViewVisitDates, ctlTabProcAndDiag, ctlTabImages, ctlTab1, ctlTab2, ctlTab3, ctlTab4, ctlTab5, ctlDivTabProcedures, ctlTab6 As HtmlGenericControl
        Dim ctlUpdatePanel6 As UpdatePanel
        Dim ctlHdnChanged As HtmlInputHidden
        Dim ctlDivOperTemplates As HtmlGenericControl
        Dim ctlHidSurgenCode, ctlHidAssistantsCode, ctlHidCirculatingCode, ctlHidScrubNurseCode, ctlHidAnaesthasiologistCode As HtmlInputHidden
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ' The ScriptManager must appear in the tree before any UpdatePanel. UpdatePanel2 inside
        ' tab2 and UpdatePanel6 in the footer both come later; moving this below them makes the
        ' page throw when they initialise.
        ctlScriptManager1 = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(ctlScriptManager1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""TitleDisplay"">" & vbCrLf & "            Operation Notes" & vbCrLf & "        </div>" & vbCrLf & "        "))
        ctlDivRightCloseButton = Me.__BuildControlDivRightCloseButton()
        parser.AddParsedSubObject(ctlDivRightCloseButton)
        ' The resource blocks are contiguous: 27762 + 449 = 28211, 28211 + 331 = 28542, 28542 +
        ' 340 = 28882 and 28882 + 278 = 29160, where the render text begins. Changing one length
        ' shifts every later offset.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27762, 449, True))
        ctlDivViewVisitDates = Me.__BuildControldivViewVisitDates()
        parser.AddParsedSubObject(ctlDivViewVisitDates)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28211, 331, True))
        ctlHdnChanged = Me.__BuildControlhdnChanged()
        parser.AddParsedSubObject(ctlHdnChanged)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ' The hidden inputs from here down to hdnRights sit directly inside the form, so their
        ' values post back with it; only whitespace literals separate them.
        ctlHidSurgenCode = Me.__BuildControlhidSurgenCode()
        parser.AddParsedSubObject(ctlHidSurgenCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidAssistantsCode = Me.__BuildControlhidAssistantsCode()
        parser.AddParsedSubObject(ctlHidAssistantsCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidCirculatingCode = Me.__BuildControlhidCirculatingCode()
        parser.AddParsedSubObject(ctlHidCirculatingCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidScrubNurseCode = Me.__BuildControlhidScrubNurseCode()
        parser.AddParsedSubObject(ctlHidScrubNurseCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidAnaesthasiologistCode = Me.__BuildControlhidAnaesthasiologistCode()
        parser.AddParsedSubObject(ctlHidAnaesthasiologistCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidAnaesthasiaCode = Me.__BuildControlhidAnaesthasiaCode()
        parser.AddParsedSubObject(ctlHidAnaesthasiaCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidStutureCode = Me.__BuildControlhidStutureCode()
        parser.AddParsedSubObject(ctlHidStutureCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidImplantsCode = Me.__BuildControlhidImplantsCode()
        parser.AddParsedSubObject(ctlHidImplantsCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidWoundCode = Me.__BuildControlhidWoundCode()
        parser.AddParsedSubObject(ctlHidWoundCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlBtnotcode = Me.__BuildControlbtnotcode()
        parser.AddParsedSubObject(ctlBtnotcode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidPreparedByCode = Me.__BuildControlhidPreparedByCode()
        parser.AddParsedSubObject(ctlHidPreparedByCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidSurCode = Me.__BuildControlhidSurCode()
        parser.AddParsedSubObject(ctlHidSurCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidNurCode = Me.__BuildControlhidNurCode()
        parser.AddParsedSubObject(ctlHidNurCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidDeptCode = Me.__BuildControlhidDeptCode()
        parser.AddParsedSubObject(ctlHidDeptCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidBloodGroup = Me.__BuildControlhidBloodGroup()
        parser.AddParsedSubObject(ctlHidBloodGroup)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHidProcedureCOde = Me.__BuildControlhidProcedureCOde()
        parser.AddParsedSubObject(ctlHidProcedureCOde)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHdnImgEditor = Me.__BuildControlhdnImgEditor()
        parser.AddParsedSubObject(ctlHdnImgEditor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHdnImageSlno = Me.__BuildControlhdnImageSlno()
        parser.AddParsedSubObject(ctlHdnImageSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlHdnOperationFormat = Me.__BuildControlhdnOperationFormat()
        parser.AddParsedSubObject(ctlHdnOperationFormat)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "        "))
        ctlHdnSelectedSrc = Me.__BuildControlhdnSelectedSrc()
        parser.AddParsedSubObject(ctlHdnSelectedSrc)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "        "))
        ctlHdnRights = Me.__BuildControlhdnRights()
        parser.AddParsedSubObject(ctlHdnRights)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28542, 340, True))
        ctlTabSurgeryTeam = Me.__BuildControltabSurgeryTeam()
        parser.AddParsedSubObject(ctlTabSurgeryTeam)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctlTabOperDiag = Me.__BuildControltabOperDiag()
        parser.AddParsedSubObject(ctlTabOperDiag)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctlTabOperFindings = Me.__BuildControltabOperFindings()
        parser.AddParsedSubObject(ctlTabOperFindings)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                    "))
        ctlTabRemarks = Me.__BuildControltabRemarks()
        parser.AddParsedSubObject(ctlTabRemarks)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctlTabProcAndDiag = Me.__BuildControltabProcAndDiag()
        parser.AddParsedSubObject(ctlTabProcAndDiag)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctlTabImages = Me.__BuildControltabImages()
        parser.AddParsedSubObject(ctlTabImages)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28882, 278, True))
        ' Tab bodies are added as tab1 to tab5, then divTabProcedures, then tab6. tab2 renders
        ' hidden because its builder sets display: none.
        ctlTab1 = Me.__BuildControltab1()
        parser.AddParsedSubObject(ctlTab1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ctlTab2 = Me.__BuildControltab2()
        parser.AddParsedSubObject(ctlTab2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ctlTab3 = Me.__BuildControltab3()
        parser.AddParsedSubObject(ctlTab3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ctlTab4 = Me.__BuildControltab4()
        parser.AddParsedSubObject(ctlTab4)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ctlTab5 = Me.__BuildControltab5()
        parser.AddParsedSubObject(ctlTab5)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ctlDivTabProcedures = Me.__BuildControldivTabProcedures()
        parser.AddParsedSubObject(ctlDivTabProcedures)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ctlTab6 = Me.__BuildControltab6()
        parser.AddParsedSubObject(ctlTab6)
        ' Closes the tab area and opens a footer bar fixed to the bottom of the viewport with
        ' right-aligned content. The literal after UpdatePanel6 closes that bar, so the panel must
        ' stay between the two.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "       " & vbCrLf & "        <div style=""background-color: #f1f1f1; padding: 10px; bottom: 1px; position: fixed; width: 100%; box-sizing: border-box; text-align: right;"">" & vbCrLf & "            "))
        ctlUpdatePanel6 = Me.__BuildControlUpdatePanel6()
        parser.AddParsedSubObject(ctlUpdatePanel6)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        "))
        ctlDivOperTemplates = Me.__BuildControldivOperTemplates()
        parser.AddParsedSubObject(ctlDivOperTemplates)
        ' The confirmation div renders with display: none, so it stays invisible until client
        ' script shows it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divconfirmation""  style=""display: none;"">" & vbCrLf & "        Changes you made may not be saved.<br />Do you wat to continue ?" & vbCrLf & "        </div>" & vbCrLf & "       " & vbCrLf & "    "))
        Return form
    End Function

    ''' <summary>
    ''' Runs InitializeCulture before any control is created, adds the form as the page's only
    ''' parsed child, then replaces the page's own rendering with a delegate.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As emr_operationnotes_aspx)
        Me.InitializeCulture()
        Dim form As HtmlForm = Me.__BuildControlformOpNotes()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(form)
        ' Once a render delegate is set, the page does not render its children by itself.
        ' __Render__control1 writes the response and renders the form at the point it chooses.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    ''' <summary>
    ''' Writes the response from resource text, with request values spliced into client script. Each
    ''' value sits between single quotes in the surrounding text, and JavaScriptStringEncode escapes
    ''' quotes, backslashes and control characters so the value stays inside that literal.
    ''' Request(key) searches QueryString, Form, Cookies and ServerVariables in that order.
    ''' </summary>
    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        ' Offset 29160 continues where the form's last resource block ended. The blocks here are
        ' contiguous too, for example 29160 + 6986 = 36146, the next offset.
        Me.WriteUTF8ResourceString(__w, 29160, 6986, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Surgery")))
        Me.WriteUTF8ResourceString(__w, 36146, 1375, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Postop")))
        ' This literal closes the quote around Postop, compares it with "Y" and opens the quote
        ' for OPIP. The resource text before Postop must therefore end with an opening quote.
        __w.Write("' == ""Y"" && '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        Me.WriteUTF8ResourceString(__w, 37521, 280, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("PageFor")))
        Me.WriteUTF8ResourceString(__w, 37801, 2212, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        ' minDt is chosen by OPIP: "IP" gives AdmitDate, and any other value gives VisitDate.
        __w.Write("';" & vbCrLf & "                var minDt;" & vbCrLf & "                if (OPIP == ""IP"") {" & vbCrLf & "                    minDt = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("AdmitDate")))
        __w.Write("';" & vbCrLf & "                }" & vbCrLf & "                else {" & vbCrLf & "                    minDt = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitDate")))
        Me.WriteUTF8ResourceString(__w, 40013, 8433, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Postop")))
        Me.WriteUTF8ResourceString(__w, 48446, 1069, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        ' The URL has three cases. OPIP "OP" gives DischargePrescription with VisitNo and
        ' VisitDate. Otherwise Postop "Y" gives PrintPreview with POSTOPORDERS and IPNo. Anything
        ' else gives DischargePrescription with IpNo and AdmitDate. The OT code is read from
        ' #hidOPNoteCode when the script runs, not written by the server.
        __w.Write("' == ""OP"") {" & vbCrLf & "                    url = ""../EMR/DischargePrescription.aspx?OtCode="" + $(""#hidOPNoteCode"").val() + ""&Pt_No="" + '")
        ' Request keys match without regard to case, so Pt_No here and PT_NO below read the same
        ' parameter. PtNo on the next value is a different key.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Pt_No")))
        __w.Write("' + ""&PtNo="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("PtNo")))
        __w.Write("' + ""&VisitNo="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
        __w.Write("' + ""&DoCode="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        __w.Write("' + ""&VisitDate="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitDate")))
        __w.Write("' + ""&OPIP=OP&Popup=Y"";" & vbCrLf & "                } else {" & vbCrLf & "                    if ('")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Postop")))
        __w.Write("' == ""Y"") {" & vbCrLf & "                        url = ""../EMR/PrintPreview.aspx?Page=POSTOPORDERS&PT_NO="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("PT_NO")))
        __w.Write("' + ""&DoCode="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        __w.Write("' + ""&IPNo="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("IpNo")))
        __w.Write("' + ""&Popup=Y"";" & vbCrLf & "                    } else {" & vbCrLf & "                        url = ""../EMR/DischargePrescription.aspx?OtCode="" + $(""#hidOPNoteCode"").val() + ""&Pt_No="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Pt_No")))
        __w.Write("' + ""&IpNo="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("IpNo")))
        __w.Write("' + ""&DoCode="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        __w.Write("' + ""&AdmitDate="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("AdmitDate")))
        Me.WriteUTF8ResourceString(__w, 49515, 357, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Postop")))
        ' At 24958 characters, this is the largest block, running from 49872 up to 74830.
        Me.WriteUTF8ResourceString(__w, 49872, 24958, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        Me.WriteUTF8ResourceString(__w, 74830, 2842, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("AllDoctor")))
        Me.WriteUTF8ResourceString(__w, 77672, 1850, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        Me.WriteUTF8ResourceString(__w, 79522, 1056, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        Me.WriteUTF8ResourceString(__w, 80578, 2189, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        Me.WriteUTF8ResourceString(__w, 82767, 5684, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        Me.WriteUTF8ResourceString(__w, 88451, 670, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("TBLMEDI")))
        ' Both branches send the same TBLMEDI value as TblFrom. sCurWord passes through the
        ' client-side escape function before it joins the URL.
        __w.Write("';" & vbCrLf & "                                }" & vbCrLf & "                                else {" & vbCrLf & "                                    RequestUrl = ""../AjaxRequest.aspx?ReqType=EMR_Anaesthasia&Word="" + escape(sCurWord) + ""&ctrlId="" + $(this).attr(""id"") + ""&TblFrom="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("TBLMEDI")))
        Me.WriteUTF8ResourceString(__w, 89121, 6773, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        Me.WriteUTF8ResourceString(__w, 95894, 2034, True)
        ' Docode and DoCode read the same parameter, because keys match without regard to case.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Docode")))
        Me.WriteUTF8ResourceString(__w, 97928, 6280, True)
        ' The same OPIP test picks minDt again for a later script block: "IP" uses AdmitDate, and
        ' anything else uses VisitDate.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        __w.Write("';" & vbCrLf & "            var minDt;" & vbCrLf & "            if (OPIP == ""IP"") {" & vbCrLf & "                minDt = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("AdmitDate")))
        __w.Write("';" & vbCrLf & "            }" & vbCrLf & "            else {" & vbCrLf & "                minDt = '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitDate")))
        Me.WriteUTF8ResourceString(__w, 104208, 3708, True)
        ' When CallFrom is "CRD", the print form loads in the parent window's CallingPageDiv. Any
        ' other value takes the else branch.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
        __w.Write("' == ""CRD"") {" & vbCrLf & "                " & vbCrLf & "                window.parent.$(""#CallingPageDiv"").attr(""src"", '../PR/CallForms.aspx?FormName=OperationNotes&Ot_Code=' + $(""#hidOPNoteCode"").val() + '&pt_no=' + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("pt_no")))
        __w.Write("' + '&PageFor=' + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("PageFor")))
        __w.Write("' + '&mode=' + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        __w.Write("' + '&CallFrom=IP');" & vbCrLf & "            }" & vbCrLf & "            else {" & vbCrLf & "                //window.parent.$(""#divTreatmentprint"").attr(""src"", '../PR/CallForms.aspx?FormName=OperationNotes&Ot_Code=' + $(""#hidOPNoteCode"").val() + '&pt_no=' + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("pt_no")))
        __w.Write("' + '&PageFor=' + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("PageFor")))
        __w.Write("' + '&mode=' + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        ' The else branch builds the same CallForms query (Ot_Code, pt_no, PageFor, mode) in a
        ' local url variable.
        __w.Write("' + '&CallFrom=IP');" & vbCrLf & "                var url = """";" & vbCrLf & "                url = ""../PR/CallForms.aspx?FormName=OperationNotes&Ot_Code="" + $(""#hidOPNoteCode"").val() + ""&pt_no="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("pt_no")))
        __w.Write("' + ""&PageFor="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("PageFor")))
        __w.Write("' + ""&mode="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
        ' This is the last resource block. It ends at 107916 + 4355 = 112271.
        Me.WriteUTF8ResourceString(__w, 107916, 4355, True)
        ' The form is the only child __BuildControlTree added, so Controls(0) is formOpNotes. All
        ' the script written above comes before it, and the closing tags follow.
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    ''' <summary>
    ''' The order matters. The resource pointer must be set before the tree is built, because
    ''' building it creates resource-based literals. Request validation is switched on last, after
    ''' the controls exist.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' After this call, reads of Form, QueryString and Cookies are validated. A value that
        ' looks like markup throws HttpRequestValidationException, including during the Request
        ' lookups in __Render__control1.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed constant, so every instance reports the same hash.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 943358620
    End Function

    ''' <summary>
    ''' Adds nothing of its own and passes the request straight to the base page.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace

Namespace __ASP
''' <summary>
''' Has a private constructor and a single shared method, so it is never instantiated.
''' </summary>
Friend Class FastObjectFactory_app_web_operationnotes_aspx_24f97c27

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Each call returns a new page instance typed as Object.
    ''' </summary>
    Public Shared Function Create_ASP_emr_operationnotes_aspx() As Object
        Return New Global.ASP.emr_operationnotes_aspx()
    End Function

End Class
End Namespace
