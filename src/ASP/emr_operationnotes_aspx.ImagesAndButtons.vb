Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class emr_operationnotes_aspx
    Inherits Global.EMR_OperationNotes

    ''' <summary>
    ''' Builds the hidden procedures tab: a full-width div that is 77% of the viewport tall and
    ''' starts with display:none, so it stays invisible until something changes its style. Its only
    ''' server child is the panel returned by __BuildControlUpdatePanel8, with whitespace literals
    ''' on each side.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivTabProcedures() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        ' The page field is set before any children are added, so page code can reach this div by
        ' field name as soon as the tree is built.
        divTabProcedures = ctrl
        ctrl.ID = "divTabProcedures"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 77vh; width: 100%; display: none; padding-left: 20px;box-sizing: border-box;")
        Dim updPanel As UpdatePanel
        Dim parser As IParserAccessor = ctrl
        ' Children render in the order they are added, so the whitespace literal, the panel and
        ' the trailing literal appear in exactly this sequence.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        updPanel = __BuildControlUpdatePanel8()
        parser.AddParsedSubObject(updPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Header template for rptImage. It adds only whitespace, so an empty repeater still renders a
    ''' little whitespace and no visible markup.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control168(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl("                                    " & vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Builds the per-row image. Its Src is left empty here and is set only when the row is
    ''' data-bound.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control170() As HtmlImage
        Dim ctrl As HtmlImage = New HtmlImage()
        ctrl.TemplateControl = Me
        ctrl.ID = "imgImagesData"
        ' The ImgDraw class and the data-init="1" attribute are written straight into the tag for
        ' client-side code to find; the server never reads them.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "ImgDraw")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-init", "1")
        ctrl.Alt = ""
        ' Without this handler the image would render with no Src, because nothing else in this
        ' class sets it.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control170
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs during DataBind for each repeater row. The row object is read through late binding, so
    ''' it must expose a default indexer that takes a column name, such as a DataRowView; if there
    ''' is no imagesrc column, the lookup throws.
    ''' </summary>
    Public Sub __DataBinding__control170(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlImage = CType(sender, HtmlImage)
        ' BindingContainer is the RepeaterItem that holds this control. The cast fails if the
        ' control is ever placed outside an item template.
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Convert.ToString turns Nothing or DBNull into an empty string, so a row with no image
        ' renders src="" instead of throwing.
        target.Src = Convert.ToString(container.DataItem("imagesrc"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' This hidden field has no DataBinding handler. Its value never comes from the row; it holds
    ''' only what the browser posts back.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control171() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnimagedata"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    ''' <summary>
    ''' Holds the row's Slno in a hidden input, so client script can read the row key next to its
    ''' image.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control172() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnImageSlno"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control172
        Return ctrl
    End Function

    Public Sub __DataBinding__control172(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' For example, a row whose Slno is 12 renders value="12". The value is formatted with the
        ' current culture, which matters only for non-integer keys.
        target.Value = Convert.ToString(container.DataItem("Slno"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Holds the row's fileName column in a hidden input, bound the same way as the Slno field
    ''' above.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control173() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnFileName"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control173
        Return ctrl
    End Function

    Public Sub __DataBinding__control173(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("fileName"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row delete button. Clicking it posts back, and the Repeater raises
    ''' ItemCommand with CommandName "DeleteRow" and this row's Slno as the argument.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control174() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ' The theme skin is applied first, so the CssClass, ImageUrl and ToolTip set below
        ' override any values the skin supplies.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgDelete"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px")
        ctrl.CssClass = "NewButton"
        ' The relative path is resolved against this page's TemplateControl, which is set just
        ' above. Moving the page to another folder changes which file this points to.
        ctrl.ImageUrl = "../Img/boxclose.png"
        ctrl.ToolTip = "Delete Image"
        ctrl.CommandName = "DeleteRow"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control174
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies Slno into CommandArgument, so an ItemCommand handler can tell which row was clicked.
    ''' For example, Slno 12 arrives as the string "12".
    ''' </summary>
    Public Sub __DataBinding__control174(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = Convert.ToString(container.DataItem("Slno"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Item template, run once for each data row. Every call creates a fresh image, three hidden
    ''' fields and a delete button. Their IDs repeat across rows, but each RepeaterItem is a naming
    ''' container, so the client IDs stay unique.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control169(ByVal __ctrl As Control)
        Dim img As HtmlImage
        Dim hdnData, hdnSlno, hdnFile As HtmlInputHidden
        Dim btnDel As ImageButton
        Dim parser As IParserAccessor = __ctrl
        ' The opening literal starts a relatively positioned div. The image and hidden fields go
        ' inside it, so absolutely positioned client overlays can line up with the image.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    " & vbCrLf & "                                    <div style=""position: relative;"">" & vbCrLf & "                                        "))
        img = __BuildControl__control170()
        parser.AddParsedSubObject(img)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnData = __BuildControl__control171()
        parser.AddParsedSubObject(hdnData)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnSlno = __BuildControl__control172()
        parser.AddParsedSubObject(hdnSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnFile = __BuildControl__control173()
        parser.AddParsedSubObject(hdnFile)
        ' This literal closes the image div and opens a right-aligned div with a bottom border,
        ' which separates each row's delete button from the next image.
        parser.AddParsedSubObject(New LiteralControl("                                             " & vbCrLf & "                                    </div>" & vbCrLf & "                                    <div style=""border-bottom:1px #ece4e4 solid;text-align:right;margin-right:20px;"">" & vbCrLf & "                                    "))
        btnDel = __BuildControl__control174()
        parser.AddParsedSubObject(btnDel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                    " & vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Footer template. Like the header, it adds only whitespace.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control175(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    " & vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Sets up the image repeater with its header, item and footer templates. No data source is set
    ''' here, so it shows no rows until page code assigns one and calls DataBind.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrptImage() As Repeater
        Dim ctrl As Repeater = New Repeater()
        ' The field is assigned before the repeater is returned, so page code can bind it through
        ' rptImage.
        rptImage = ctrl
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control168))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control169))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control175))
        ctrl.ID = "rptImage"
        Return ctrl
    End Function

    ''' <summary>
    ''' The left 70% pane. It has a fixed height and overflow-y:auto, so a long list of images
    ''' scrolls inside the pane instead of growing the page.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivFile() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        divFile = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divFile"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:70%;height:77vh;float:left;box-sizing: border-box;overflow-y:auto;border-top:1px #ece4e4 solid;")
        Dim rpt As Repeater
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("                            " & vbCrLf & "                            "))
        rpt = __BuildControlrptImage()
        parser.AddParsedSubObject(rpt)
        parser.AddParsedSubObject(New LiteralControl("                           " & vbCrLf & "                        "))
        Return ctrl
    End Function

    ''' <summary>
    ''' The right 30% pane, holding only whitespace. With box-sizing:border-box its border fits
    ''' inside the width, so 70% + 30% fills the row without wrapping.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivFilename() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        divFilename = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divFilename"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:30%;height:77vh;float:left;border: 1px solid #f3e9e9;box-sizing: border-box;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        Return ctrl
    End Function

    ''' <summary>
    ''' A hidden button with type="button". It never submits the form by itself; a script click on
    ''' it raises ServerClick, which the trigger on UpdatePanel7 turns into a partial postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnImage() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        btnImage = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnImage"
        ctrl.Value = "Image"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' An empty hidden field that the browser can fill in and post back with the form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnImageUrl() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnImageUrl = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnImageUrl"
        Return ctrl
    End Function

    ''' <summary>
    ''' Content template of UpdatePanel7, so the image pane, file-name pane, hidden button and URL
    ''' field are all redrawn together on each partial postback of that panel.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control167(ByVal __ctrl As Control)
        Dim fileDiv, fileNameDiv As HtmlGenericControl
        Dim imageButton As HtmlInputButton
        Dim imageUrl As HtmlInputHidden
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         "))
        fileDiv = __BuildControldivFile()
        parser.AddParsedSubObject(fileDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        fileNameDiv = __BuildControldivFilename()
        parser.AddParsedSubObject(fileNameDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        imageButton = __BuildControlbtnImage()
        parser.AddParsedSubObject(imageButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        imageUrl = __BuildControlhdnImageUrl()
        parser.AddParsedSubObject(imageUrl)
        parser.AddParsedSubObject(New LiteralControl("                        " & vbCrLf & "                    "))
    End Sub

    ''' <summary>
    ''' Builds the trigger that ties btnImage's ServerClick to an async postback. ControlID has to
    ''' match the button's ID string exactly; renaming either one breaks the link.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control177() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "btnImage"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' Adds the single trigger to the panel's trigger collection; it is called from
    ''' __BuildControlUpdatePanel7.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control176(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = __BuildControl__control177()
        __ctrl.Add(trigger)
    End Sub

    ''' <summary>
    ''' Builds UpdatePanel7 with the image-tab content template and the btnImage trigger.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel7() As UpdatePanel
        Dim ctrl As UpdatePanel = New UpdatePanel()
        UpdatePanel7 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control167))
        ctrl.ID = "UpdatePanel7"
        ' The style is set only if UpdatePanel exposes IAttributeAccessor. Otherwise TryCast
        ' yields Nothing and the null-conditional call skips it without error.
        TryCast(CObj(ctrl), IAttributeAccessor)?.SetAttribute("style", "width: 100%;")
        ' Triggers are registered while the panel is being built, so they exist before the page
        ' processes any postback.
        __BuildControl__control176(ctrl.Triggers)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden image tab. It is styled the same way as the procedures tab and wraps
    ''' UpdatePanel7.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltab6() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        tab6 = ctrl
        ctrl.ID = "tab6"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 77vh; width: 100%; display: none; padding-left: 20px;box-sizing: border-box;")
        Dim updPanel As UpdatePanel
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        updPanel = __BuildControlUpdatePanel7()
        parser.AddParsedSubObject(updPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Client-side button: type="button" and no ServerClick handler here, so its behaviour comes
    ''' only from script that targets it. "[Alt+N]" is label text only; no key handling is set up
    ''' here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBtnNew() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        BtnNew = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px")
        ' The event* class names are the only difference between the toolbar buttons apart from ID
        ' and label; client script can find each button by them.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton buttonStyle eventNew")
        ctrl.ID = "BtnNew"
        ctrl.Value = "New [Alt+N]"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlBtnDelete() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        BtnDelete = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton buttonStyle eventDelete")
        ctrl.ID = "BtnDelete"
        ctrl.Value = "Delete [Alt+L]"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlBtnPreview() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        BtnPreview = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton buttonStyle eventPreview")
        ctrl.ID = "BtnPreview"
        ctrl.Value = "Preview [Alt+R]"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlBtnCancel() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        BtnCancel = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton buttonStyle eventCancel")
        ctrl.ID = "BtnCancel"
        ctrl.Value = "Cancel [Alt+C]"
        ctrl.Disabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Save also starts disabled. Its inline onclick runs the client function SaveWithImages, which
    ''' must be defined on the page or clicking throws a script error.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBtnSave() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        BtnSave = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton buttonStyle eventSave")
        ctrl.ID = "BtnSave"
        ctrl.Value = "Save [Alt+S]"
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "SaveWithImages();")
        Return ctrl
    End Function

    ''' <summary>
    ''' A server Button renders as a submit input, so a script click on this hidden button does a
    ''' full form submit; inside UpdatePanel6 that submit becomes an async postback of that panel.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnRowClick() As Button
        Dim ctrl As Button = New Button()
        btnRowClick = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnRowClick"
        ctrl.CssClass = "NewButton"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' A hidden plain button with no server event attached here, so only script can use it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnLoadDraw() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        btnLoadDraw = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnLoadDraw"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Toolbar template for UpdatePanel6. btnPostOpOrder and BtnEdit are plain HTML inside
    ''' literals, not server controls, so page code has no fields for them and cannot change them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control178(ByVal __ctrl As Control)
        Dim newButton, deleteButton, previewButton, cancelButton, saveButton As HtmlInputButton
        Dim rowClickButton As Button
        Dim loadDrawButton As HtmlInputButton
        Dim parser As IParserAccessor = __ctrl
        ' float:left on the post-op button pulls it to the left edge, ahead of the other toolbar
        ' buttons that follow it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                 <input type=""button"" style=""height: 30px;float:left;"" class=""NewButton buttonStyle"" id=""btnPostOpOrder"" value=""Post OP orders""/>" & vbCrLf & "                    "))
        newButton = __BuildControlBtnNew()
        parser.AddParsedSubObject(newButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <input type=""button"" style=""height: 30px"" class=""NewButton buttonStyle eventEdit"" id=""BtnEdit"" value=""Edit [Alt+T]"" />                    " & vbCrLf & "                    "))
        deleteButton = __BuildControlBtnDelete()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        previewButton = __BuildControlBtnPreview()
        parser.AddParsedSubObject(previewButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        cancelButton = __BuildControlBtnCancel()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        saveButton = __BuildControlBtnSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        rowClickButton = __BuildControlbtnRowClick()
        parser.AddParsedSubObject(rowClickButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        loadDrawButton = __BuildControlbtnLoadDraw()
        parser.AddParsedSubObject(loadDrawButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' Builds UpdatePanel6. No triggers are added, so only postbacks from its own children, such as
    ''' btnRowClick, update it asynchronously under the default ChildrenAsTriggers setting.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel6() As UpdatePanel
        Dim ctrl As UpdatePanel = New UpdatePanel()
        UpdatePanel6 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control178))
        ctrl.ID = "UpdatePanel6"
        TryCast(CObj(ctrl), IAttributeAccessor)?.SetAttribute("style", "width: 100%;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the template selection popup. It is absolutely positioned 175px above the bottom of
    ''' its positioned ancestor, 250px tall, 60% wide and hidden at first, and it scrolls when its
    ''' list is longer than 250px.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivOperTemplates() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        divOperTemplates = ctrl
        ctrl.ID = "divOperTemplates"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute;" & vbCrLf & "            bottom: 175px; height: 250px;width: 60%; display: none;z-index:10px;overflow-y:auto;")
        Dim parser As IParserAccessor = ctrl
        ' Only the heading is added here, so any template list has to be inserted into this div by
        ' other code at run time.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <h4 style='margin-top: 8px;'>" & vbCrLf & "            Template Selection</h4>" & vbCrLf & "        "))
        Return ctrl
    End Function
End Class
End Namespace
