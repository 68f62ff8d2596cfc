' Builds part of the server control tree for the operation notes page. The constructor loads a
' shared string resource and dependency list the first time it runs. Each builder creates one
' control, stores it in the page member of the same name where there is one, and sets its ID and
' raw attributes. The controls include hidden inputs that carry codes and flags between browser
' and server, tab headers, a fixed close-button panel, and repeater row cells. The row-cell
' handlers fill those cells from the current RepeaterItem when the enclosing repeater is data
' bound, so they must sit inside a Repeater item.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class emr_operationnotes_aspx
        Inherits Global.EMR_OperationNotes
        Implements System.Web.SessionState.IRequiresSessionState

#Region "Page Variables"

        ''' <summary>
        ''' Shared across all instances of the page class. Once set, later instances skip reading
        ''' the string resource and building the dependency list, and reuse the shared values.
        ''' </summary>
        Private Shared __initialized As Boolean

#End Region

#Region "Constructor"

        ''' <summary>
        ''' Sets the virtual path first so the page knows where its markup lives, then on first
        ''' construction caches the resource text that CreateResourceBasedLiteralControl slices
        ''' later.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/EMR/OperationNotes.aspx"
            If Not __initialized Then
                ' Builders such as __BuildControl__control3 read literal text out of
                ' __stringResource by offset and length, so this must be loaded before any of them
                ' run.
                __stringResource = Me.ReadStringResource()
                ' VB arrays are declared by upper bound, so dependencies(1) holds two entries:
                ' index 0 for the markup and index 1 for its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/EMR/OperationNotes.aspx"
                dependencies(1) = "~/EMR/OperationNotes.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

#End Region

        ''' <summary>
        ''' Returning False turns off automatic wiring of page events by method name, so
        ''' Page_Load-style handlers fire only if attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

#Region "Control Builders"

        ''' <summary>
        ''' The control is stored in ScriptManager1 so page code can reach it after the tree is
        ''' built.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As Global.System.Web.UI.ScriptManager
            Dim ctrl As New Global.System.Web.UI.ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivRightCloseButton() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.DivRightCloseButton = ctrl
            ctrl.ID = "DivRightCloseButton"
            ' SetAttribute writes the style string into the rendered tag verbatim, so the panel is
            ' pinned to the top-right of the viewport whatever the page scrolls to.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: fixed; top: 0px; right: 4px; width: 15px; height: 20px; border-bottom-color: white; border-bottom-width: 1px; background-color: rgb(211, 71, 27);")
            Dim parser As IParserAccessor = ctrl
            ' The inner img is plain literal markup rather than a server control, so
            ' btnDialogClose has no server-side object and can only be handled by client script.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <img src=""../Img/whiteclose.png"" id=""btnDialogClose"" style=""margin-left: -3px;"" title=""Close"">" & vbCrLf & "        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' An empty container apart from whitespace; its content has to be added at run time,
        ''' either by server code through divViewVisitDates or by client script.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivViewVisitDates() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divViewVisitDates = ctrl
            ctrl.ID = "divViewVisitDates"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            Dim parser As IParserAccessor = ctrl
            ' The literal holds only a line break and spaces, so the div renders with no visible
            ' content until something fills it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf & "        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' HtmlInputHidden loads its posted value back into Value on postback, so whatever client
        ''' script writes into hdnChanged reaches server code through this member.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnChanged() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnChanged = ctrl
            ' SetAttribute is called before the ID is assigned here and after it in most other
            ' builders; the two steps are independent, so the order has no effect.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnChanged"
            Return ctrl
        End Function

        ''' <summary>
        ''' Like the other hidden code fields below, the value posts back under this ID and is read
        ''' through hidSurgenCode, so renaming the ID breaks any client script that looks it up.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidSurgenCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidSurgenCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSurgenCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidAssistantsCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidAssistantsCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAssistantsCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidCirculatingCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidCirculatingCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidCirculatingCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidScrubNurseCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidScrubNurseCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidScrubNurseCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidAnaesthasiologistCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidAnaesthasiologistCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAnaesthasiologistCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidAnaesthasiaCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidAnaesthasiaCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAnaesthasiaCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidStutureCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidStutureCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidStutureCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidImplantsCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidImplantsCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidImplantsCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidWoundCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidWoundCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidWoundCode"
            Return ctrl
        End Function

        ''' <summary>
        ''' type=button renders a button that does not submit the form by itself, and display:none
        ''' keeps it off screen. Any action it triggers must come from script or a server handler
        ''' attached elsewhere.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnotcode() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.btnotcode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnotcode"
            ' Only hides the element visually; it is still rendered in the HTML.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidPreparedByCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidPreparedByCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPreparedByCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidSurCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidSurCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSurCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidNurCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidNurCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidNurCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidDeptCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidDeptCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDeptCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidBloodGroup() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidBloodGroup = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidBloodGroup"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidProcedureCOde() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidProcedureCOde = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidProcedureCOde"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnImgEditor() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnImgEditor = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnImgEditor"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnImageSlno() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnImageSlno = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnImageSlno"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnOperationFormat() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnOperationFormat = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnOperationFormat"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnSelectedSrc() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnSelectedSrc = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSelectedSrc"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnRights() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnRights = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRights"
            Return ctrl
        End Function

        ''' <summary>
        ''' Each tab header is an li whose anchor names a fragment. That fragment must match the id
        ''' of a panel elsewhere in the markup for the tab script to show the right pane.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltabSurgeryTeam() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("li")
            Me.tabSurgeryTeam = ctrl
            ctrl.ID = "tabSurgeryTeam"
            Dim parser As IParserAccessor = ctrl
            ' LiteralControl text is emitted as-is, without HTML encoding, so the anchor is real
            ' markup.
            parser.AddParsedSubObject(New LiteralControl("<a href='#tab1'>Surgery Team</a>"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltabOperDiag() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("li")
            Me.tabOperDiag = ctrl
            ctrl.ID = "tabOperDiag"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("<a href='#tab2'>Operative Diagnosis</a>"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltabOperFindings() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("li")
            Me.tabOperFindings = ctrl
            ctrl.ID = "tabOperFindings"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("<a href='#tab3'>Operative Findings</a>"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltabRemarks() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("li")
            Me.tabRemarks = ctrl
            ctrl.ID = "tabRemarks"
            Dim parser As IParserAccessor = ctrl
            ' This header links to tab5, and the images tab below links to tab6; neither of the
            ' tab headers built here links to tab4.
            parser.AddParsedSubObject(New LiteralControl("<a href='#tab5'>Remarks</a>"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltabProcAndDiag() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("li")
            Me.tabProcAndDiag = ctrl
            ctrl.ID = "tabProcAndDiag"
            Dim parser As IParserAccessor = ctrl
            ' Unlike the numbered tabs, this one targets divTabProcedures, so that panel's id has
            ' to stay in step with this href.
            parser.AddParsedSubObject(New LiteralControl("<a href='#divTabProcedures'>Procedures and Diagnosis</a>"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltabImages() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("li")
            Me.tabImages = ctrl
            ctrl.ID = "tabImages"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("<a href='#tab6'>Images</a>"))
            Return ctrl
        End Function

        ''' <summary>
        ''' From here on, the hidden inputs also get TemplateControl set explicitly to this page
        ''' before their ID and type are applied.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHdnSurgNum() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.HdnSurgNum = ctrl
            ' Ties the control to this page as its template owner before it is added to the tree.
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "HdnSurgNum"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidOPNoteCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidOPNoteCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidOPNoteCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnNew() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnNew = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnNew"
            Return ctrl
        End Function

        ''' <summary>
        ''' Here the ID is assigned before the type attribute, the reverse of the builders above;
        ''' the two steps do not depend on each other.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnMindte() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnMindte = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnMindte"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnMaxdte() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnMaxdte = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnMaxdte"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnsurgno() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnsurgno = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnsurgno"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnchkname() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnchkname = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnchkname"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnchkid() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnchkid = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdnchkid"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdncheck() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdncheck = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdncheck"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills an existing container rather than returning a new one; the caller passes the
        ''' control that receives the literal.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Takes 2303 characters starting at offset 0 of the resource text loaded in the
            ' constructor. The True flag marks the slice as ASCII-only, so offset and size have to
            ' line up exactly with the stored resource.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 2303, True))
        End Sub

        ''' <summary>
        ''' Builds the row-number literal used in each repeater row's first cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As DataBoundLiteralControl
            ' Two static strings and one data-bound string render interleaved as static 0, bound
            ' 0, static 1, giving whitespace, then the row number, then whitespace.
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control8
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs on DataBinding for each repeater row. CType fails if the literal is not inside a
        ''' RepeaterItem, so this control must stay in an item template.
        ''' </summary>
        Public Sub __DataBind__control8(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' ItemIndex is zero-based, so the first row shows 1 and the third shows 3. The number
            ' comes from position, so sorting or filtering the source renumbers the rows.
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Not stored in a page member; each repeater row gets its own copy. RepeaterItem is a
        ''' naming container, so the repeated hidSlno IDs render as distinct client IDs.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.ID = "hidSlno"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control9
            Return ctrl
        End Function

        ''' <summary>
        ''' Sets the hidden value to the same 1-based row position shown by the row-number literal,
        ''' so the posted value and the visible number agree for each row.
        ''' </summary>
        Public Sub __DataBinding__control9(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            ' Example: the row at ItemIndex 4 gets Value "5". The value posts back with the form,
            ' so server code can tell which row it came from.
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' A per-row hidden input like hidSlno, but its value comes from the data item instead of
        ''' the row position.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.ID = "hidSurno"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control10
            Return ctrl
        End Function

        ''' <summary>
        ''' Reads the bound row through Container.DataItem, which exists only during data binding.
        ''' After a postback without rebinding, the value comes from posted data instead.
        ''' </summary>
        Public Sub __DataBinding__control10(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            ' DataItem is typed Object, so the SR_SLNO column is looked up late-bound at run time.
            ' A missing column fails here, while a DBNull or Nothing value converts to an empty
            ' string.
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("SR_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Assembles the first cell of a repeater row. Children render in the order they are added:
        ''' row number literal, hidSlno, whitespace, hidSurno, whitespace.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "btnTd")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: left;")
            ' The literal is built before the two inputs so that it is added to the cell first and
            ' appears first in the output.
            Dim literalCtrl As DataBoundLiteralControl = Me.__BuildControl__control8()
            Dim slnoCtrl As HtmlInputHidden, surnoCtrl As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(literalCtrl)
            slnoCtrl = Me.__BuildControl__control9()
            parser.AddParsedSubObject(slnoCtrl)
            ' This literal holds only whitespace; it keeps the rendered HTML laid out like the
            ' markup and has no visual effect inside the cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            surnoCtrl = Me.__BuildControl__control10()
            parser.AddParsedSubObject(surnoCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Same two-static, one-bound layout as the row-number literal, but it is bound to the
        ''' surgery description instead of the row index.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control12
            Return ctrl
        End Function

        ''' <summary>
        ''' Container.DataItem must expose a SURGDESC column. TrimString receives the raw value, so
        ''' what it does with null or DBNull decides what the cell shows for such rows.
        ''' </summary>
        Public Sub __DataBind__control12(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' The description is cut with a limit of 30 before it is HTML-encoded, so the 30
            ' applies to the raw text and not to the encoded output. Encoding makes a description
            ' such as "a<b" render as text ("a&lt;b") instead of markup.
            target.SetDataBoundString(0, Global.System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.TrimString(Container.DataItem("SURGDESC"), 30), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Another per-row hidden input. The hdnsurCode ID repeats in every row and is made unique
        ''' on the client by the RepeaterItem naming container.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ' Row code that reads this input by ID has to look it up within the RepeaterItem,
            ' since the page itself holds no member for it.
            ctrl.ID = "hdnsurCode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control13
            Return ctrl
        End Function

#End Region

    End Class
End Namespace
