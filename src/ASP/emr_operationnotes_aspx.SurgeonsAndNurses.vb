Option Strict Off
Option Explicit On


Namespace ASP
Partial Public Class emr_operationnotes_aspx
    Inherits Global.EMR_OperationNotes

    ''' <summary>
    ''' Builds the surgeon-name label for one row of the surgeon repeater. __BuildControl__control31
    ''' calls it once per data item, so each row gets its own Label instance. The fixed ID
    ''' "lblSurgeon" repeats in every row without a clash, because each RepeaterItem is a naming
    ''' container and prefixes the rendered client IDs.
    ''' </summary>
    Private Function __BuildControl__control33() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label

        __ctrl = New System.Web.UI.WebControls.Label

        'Begin ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin ctrl.ApplyStyleSheetSkin
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        'End ctrl.ApplyStyleSheetSkin

        'End ctrl.TemplateControl

        'Begin ctrl.ID
        __ctrl.ID = "lblSurgeon"
        'End ctrl.ID

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control33)
        'End ctrl.DataBinding

        Return __ctrl

    End Function
    ''' <summary>
    ''' Fills the label's text when the repeater binds its rows. The handler is attached in
    ''' __BuildControl__control33 and runs during the DataBind pass that walks down from the
    ''' repeater. The same method serves every row, so it reaches the row's data through the sender
    ''' instead of through a field.
    ''' </summary>
    Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.WebControls.Label
        ' Container is typed as the repeater row because this handler only runs for a label placed
        ' inside a repeater's item template.
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.WebControls.Label)
        ' BindingContainer is the RepeaterItem that owns this row. If the label were placed
        ' anywhere except inside a repeater item template, this cast would throw
        ' InvalidCastException at bind time.
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is typed Object, and with Option Strict Off the ("DOC_NAME") lookup is resolved
        ' late, at run time, against whatever row object the data source yields. A source without
        ' that column fails here. A DBNull or Nothing value becomes an empty string through
        ' Convert.ToString, so the row shows a blank label and no exception is raised.
        __ctrl.Text = System.Convert.ToString(Container.DataItem("DOC_NAME"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    ''' <summary>
    ''' Builds the hidden input that carries the row's code next to the visible name. The code goes
    ''' back with the form on postback while only the name is displayed. Unlike the label and image
    ''' button builders, this one applies no stylesheet skin.
    ''' </summary>
    Private Function __BuildControl__control34() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        'Begin ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin ctrl.ID
        __ctrl.ID = "rptSurgeonCode"
        'End ctrl.ID

        'Begin ctrl.Attributes
        __ctrl.Attributes("type") = "hidden"
        'End ctrl.Attributes

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control34)
        'End ctrl.DataBinding

        'End ctrl.TemplateControl

        Return __ctrl

    End Function
    ''' <summary>
    ''' Copies DO_CODE into the hidden input's Value. __DataBinding__control35 reads the same column
    ''' for the delete button's CommandArgument, so after a bind the posted hidden value and that
    ''' row's command argument hold the same code.
    ''' </summary>
    Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The conversion uses the current culture. An integer code such as 1234 renders as plain
        ' digits, "1234". A Decimal such as 12.5 would render as "12,5" under a culture that uses
        ' a comma as decimal separator.
        __ctrl.Value = System.Convert.ToString(Container.DataItem("DO_CODE"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    ''' <summary>
    ''' Builds the row's delete button. TemplateControl is set to the page, so the relative ImageUrl
    ''' "../Img/boxclose.png" resolves against the page's own folder. The ID imgDelete is reused in
    ''' every row and in the other repeaters' templates, and the per-item naming containers keep
    ''' these IDs apart.
    ''' </summary>
    Private Function __BuildControl__control35() As System.Web.UI.WebControls.ImageButton
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = New System.Web.UI.WebControls.ImageButton

        'Begin ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin ctrl.ApplyStyleSheetSkin
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        'End ctrl.ApplyStyleSheetSkin

        'End ctrl.TemplateControl

        'Begin ctrl.ID
        __ctrl.ID = "imgDelete"
        'End ctrl.ID

        'Begin ctrl.Attributes
        __ctrl.Attributes("Style") = "padding: 0px"
        'End ctrl.Attributes

        'Begin ctrl.CssClass
        __ctrl.CssClass = "NewButton"
        'End ctrl.CssClass

        'Begin ctrl.ImageUrl
        __ctrl.ImageUrl = "../Img/boxclose.png"
        'End ctrl.ImageUrl

        'Begin ctrl.ToolTip
        __ctrl.ToolTip = "Delete Row"
        'End ctrl.ToolTip

        'Begin ctrl.CommandName
        __ctrl.CommandName = "DeleteRow"
        'End ctrl.CommandName

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control35)
        'End ctrl.DataBinding

        Return __ctrl

    End Function
    ''' <summary>
    ''' Stamps the row's code onto the button as CommandArgument. A click bubbles up to the Repeater
    ''' as an ItemCommand carrying CommandName "DeleteRow" and this argument, so a handler can
    ''' identify the person by code rather than by row position. CommandArgument lives in view
    ''' state, so it reaches the postback without a rebind.
    ''' </summary>
    Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.WebControls.ImageButton)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Same value as the hidden input's. If DO_CODE is null, the argument is an empty string,
        ' and a command handler would receive no code for that row.
        __ctrl.CommandArgument = System.Convert.ToString(Container.DataItem("DO_CODE"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    ''' <summary>
    ''' Item template for the surgeon repeater. Through the CompiledTemplateBuilder set in
    ''' __BuildControlrptSurgeon, the repeater calls this once per data row and passes the new
    ''' RepeaterItem as __ctrl. Children render in the order they are added, so the sequence of
    ''' AddParsedSubObject calls is the sequence of HTML in the row. Reordering these calls moves or
    ''' unbalances the table cells.
    ''' </summary>
    Private Sub __BuildControl__control31(ByVal __ctrl As System.Web.UI.Control)

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl2 As System.Web.UI.WebControls.Label
        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl4 As System.Web.UI.WebControls.ImageButton
        Dim __parser As System.Web.UI.IParserAccessor

        ' The cast always succeeds because System.Web.UI.Control implements IParserAccessor.
        ' Through this interface, literals and controls are appended as though they had been
        ' parsed from markup.
        __parser = __ctrl

        ' The literal from __BuildControl__control32 is the first output of the row. The closing
        ' </td> and </tr> tags added further down have to pair with whatever that literal opens.
        __ctrl1 = Me.__BuildControl__control32
        __parser.AddParsedSubObject(__ctrl1)

        ' The label follows directly after that first literal, so the name is the first visible
        ' content after it.
        __ctrl2 = Me.__BuildControl__control33
        __parser.AddParsedSubObject(__ctrl2)

        ' Holds only a line break and indentation between the label and the hidden input. It
        ' affects the HTML source layout and renders at most as collapsed whitespace.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        __ctrl3 = Me.__BuildControl__control34
        __parser.AddParsedSubObject(__ctrl3)

        ' Closes the cell that holds the name and the hidden code, then opens a separate cell for
        ' the delete button. The label and its code therefore always share one cell.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        __ctrl4 = Me.__BuildControl__control35
        ' The delete button is the last control of the row, inside the cell opened just above.
        __parser.AddParsedSubObject(__ctrl4)

        ' Closes the button cell and the row, so each data item renders as exactly one table row.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </tr>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))

    End Sub

    ''' <summary>
    ''' Footer template for the surgeon repeater, instantiated once after all items. It only closes
    ''' the table, so the opening &lt;table&gt; must come from the header template,
    ''' __BuildControl__control30. Changing one without the other leaves the markup unbalanced.
    ''' </summary>
    Private Sub __BuildControl__control36(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor

        __parser = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </table>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))

    End Sub

    ''' <summary>
    ''' Creates the surgeon repeater. It stores the repeater in the page field rptSurgeon before the
    ''' templates are attached, so page code reaches the same instance through that field. The
    ''' templates are only wrapped here: each CompiledTemplateBuilder defers its build method until
    ''' the repeater instantiates its header, items and footer during data binding.
    ''' </summary>
    Private Function __BuildControlrptSurgeon() As System.Web.UI.WebControls.Repeater
        Dim __ctrl As System.Web.UI.WebControls.Repeater

        __ctrl = New System.Web.UI.WebControls.Repeater

        ' The assignment has to happen here, since this method is where the instance is created;
        ' until this method runs, the field stays Nothing.
        Me.rptSurgeon = __ctrl

        'Begin __ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin __ctrl.HeaderTemplate
        __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control30)
        'End __ctrl.HeaderTemplate

        'Begin __ctrl.ItemTemplate
        __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control31)
        'End __ctrl.ItemTemplate

        'Begin __ctrl.FooterTemplate
        __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control36)
        'End __ctrl.FooterTemplate

        'End __ctrl.TemplateControl

        'Begin __ctrl.ID
        __ctrl.ID = "rptSurgeon"
        'End __ctrl.ID

        Return __ctrl

    End Function

    ''' <summary>
    ''' Header template for the assistants repeater. Its whole markup is one literal produced by
    ''' CreateResourceBasedLiteralControl from the page's string resource, so the header HTML is not
    ''' spelled out in this method. The matching &lt;/table&gt; comes from the footer,
    ''' __BuildControl__control43.
    ''' </summary>
    Private Sub __BuildControl__control37(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor

        __parser = __ctrl

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2912, 613, True))

    End Sub

    ''' <summary>
    ''' Builds the row-number literal for the assistants item template. DataBoundLiteralControl(2,
    ''' 1) holds two static strings and one bound string and renders them interleaved: static 0,
    ''' bound 0, static 1.
    ''' </summary>
    Private Function __BuildControl__control39() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        'Begin __ctrl.TemplateControl
        __ctrl.TemplateControl = Me
        ' Static slot 0 opens a row with class trsec and its first cell. The doubled quotes are
        ' the VB escape for a single quote character inside a string.
        __ctrl.SetStaticString(0, ("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <tr class=""trsec"">" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))
        ' Static slot 1 closes the number cell and opens the name cell. For the first item, the
        ' control renders <tr class="trsec"><td>1</td><td>, apart from the whitespace.
        __ctrl.SetStaticString(1, ("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control39)
        'End ctrl.DataBinding

        'End __ctrl.TemplateControl

        Return __ctrl

    End Function
    ''' <summary>
    ''' Supplies the visible row number. It fills bound slot 0 of the literal built in
    ''' __BuildControl__control39.
    ''' </summary>
    Public Sub __DataBind__control39(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex is zero-based, so ItemIndex 0 shows "1" and ItemIndex 11 shows "12". Numbers
        ' follow the data source order and are recomputed at every bind, so rebinding after a row
        ' is removed renumbers the rest with no gaps.
        __ctrl.SetDataBoundString(0, System.Convert.ToString((Container.ItemIndex + 1), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    ''' <summary>
    ''' Assistant-name label, shaped like the surgeon label. lblAssistants repeats in every row and
    ''' stays unique per RepeaterItem.
    ''' </summary>
    Private Function __BuildControl__control40() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label

        __ctrl = New System.Web.UI.WebControls.Label

        'Begin ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin ctrl.ApplyStyleSheetSkin
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        'End ctrl.ApplyStyleSheetSkin

        'End ctrl.TemplateControl

        'Begin ctrl.ID
        __ctrl.ID = "lblAssistants"
        'End ctrl.ID

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control40)
        'End ctrl.DataBinding

        Return __ctrl

    End Function
    ''' <summary>
    ''' Puts the assistant's DOC_NAME into the label, using the same late-bound lookup and null
    ''' handling as the surgeon label: a missing column throws, and null becomes blank.
    ''' </summary>
    Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.WebControls.Label
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.WebControls.Label)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        __ctrl.Text = System.Convert.ToString(Container.DataItem("DOC_NAME"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    ''' <summary>
    ''' Hidden input for the assistant's code, ID rptAssistantsCode. It sits in the same cell as the
    ''' name label, so the name and the code stay on one row.
    ''' </summary>
    Private Function __BuildControl__control41() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        'Begin ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin ctrl.ID
        __ctrl.ID = "rptAssistantsCode"
        'End ctrl.ID

        'Begin ctrl.Attributes
        __ctrl.Attributes("type") = "hidden"
        'End ctrl.Attributes

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control41)
        'End ctrl.DataBinding

        'End ctrl.TemplateControl

        Return __ctrl

    End Function
    ''' <summary>
    ''' Copies DO_CODE for the assistant row. The delete button of the same row gets the same value
    ''' in __DataBinding__control42.
    ''' </summary>
    Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Nothing or DBNull gives an empty Value, so a posted empty string means the row had no
        ' code when it was bound.
        __ctrl.Value = System.Convert.ToString(Container.DataItem("DO_CODE"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    ''' <summary>
    ''' Delete button for assistant rows. Its ID, CommandName, image and tooltip are identical to
    ''' the surgeon button's. A handler can only tell the two apart by which repeater raised the
    ''' ItemCommand.
    ''' </summary>
    Private Function __BuildControl__control42() As System.Web.UI.WebControls.ImageButton
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = New System.Web.UI.WebControls.ImageButton

        'Begin ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin ctrl.ApplyStyleSheetSkin
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        'End ctrl.ApplyStyleSheetSkin

        'End ctrl.TemplateControl

        'Begin ctrl.ID
        __ctrl.ID = "imgDelete"
        'End ctrl.ID

        'Begin ctrl.Attributes
        __ctrl.Attributes("Style") = "padding: 0px"
        'End ctrl.Attributes

        'Begin ctrl.CssClass
        __ctrl.CssClass = "NewButton"
        'End ctrl.CssClass

        'Begin ctrl.ImageUrl
        __ctrl.ImageUrl = "../Img/boxclose.png"
        'End ctrl.ImageUrl

        'Begin ctrl.ToolTip
        __ctrl.ToolTip = "Delete Row"
        'End ctrl.ToolTip

        'Begin ctrl.CommandName
        __ctrl.CommandName = "DeleteRow"
        'End ctrl.CommandName

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control42)
        'End ctrl.DataBinding

        Return __ctrl

    End Function
    ''' <summary>
    ''' Sets the assistant's code as CommandArgument. The argument survives in view state until the
    ''' click is handled.
    ''' </summary>
    Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.WebControls.ImageButton)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The ItemCommand arguments then pair "DeleteRow" with this code, for example the code
        ' 1234 for an assistant bound with DO_CODE 1234.
        __ctrl.CommandArgument = System.Convert.ToString(Container.DataItem("DO_CODE"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    ''' <summary>
    ''' Item template for the assistants repeater, run once per assistant row. Its opening literal
    ''' is built by __BuildControl__control39, so the full row is readable here: a number cell, a
    ''' cell with the name and hidden code, and a delete cell.
    ''' </summary>
    Private Sub __BuildControl__control38(ByVal __ctrl As System.Web.UI.Control)

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl2 As System.Web.UI.WebControls.Label
        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl4 As System.Web.UI.WebControls.ImageButton
        Dim __parser As System.Web.UI.IParserAccessor

        ' Appending through IParserAccessor adds each piece to the RepeaterItem's child collection
        ' in the order it will render.
        __parser = __ctrl

        ' Adds the row-opening literal with the number first. Moving it later would place the
        ' number after the name and break the <tr><td> structure that the closing literals expect.
        __ctrl1 = Me.__BuildControl__control39
        __parser.AddParsedSubObject(__ctrl1)

        __ctrl2 = Me.__BuildControl__control40
        __parser.AddParsedSubObject(__ctrl2)

        ' Formatting whitespace only, between the label and the hidden input inside the same cell.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        __ctrl3 = Me.__BuildControl__control41
        __parser.AddParsedSubObject(__ctrl3)

        ' Ends the name cell and opens the button cell.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        __ctrl4 = Me.__BuildControl__control42
        __parser.AddParsedSubObject(__ctrl4)

        ' Closes the button cell and the row opened by the numbering literal.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </tr>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))

    End Sub

    ''' <summary>
    ''' Footer for the assistants repeater. It closes the table whose opening tag comes from the
    ''' header resource literal in __BuildControl__control37.
    ''' </summary>
    Private Sub __BuildControl__control43(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor

        __parser = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </table>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))

    End Sub

    ''' <summary>
    ''' Creates the assistants repeater and exposes it through the page field RptAssistants. Its
    ''' three templates are bound to __BuildControl__control37, __BuildControl__control38 and
    ''' __BuildControl__control43, and run only when the repeater binds.
    ''' </summary>
    Private Function __BuildControlRptAssistants() As System.Web.UI.WebControls.Repeater
        Dim __ctrl As System.Web.UI.WebControls.Repeater

        __ctrl = New System.Web.UI.WebControls.Repeater

        ' The field keeps its capital R and matches the ID set below. The field name is what page
        ' code uses, while the ID determines the rendered client IDs.
        Me.RptAssistants = __ctrl

        'Begin __ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin __ctrl.HeaderTemplate
        __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control37)
        'End __ctrl.HeaderTemplate

        'Begin __ctrl.ItemTemplate
        __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control38)
        'End __ctrl.ItemTemplate

        'Begin __ctrl.FooterTemplate
        __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control43)
        'End __ctrl.FooterTemplate

        'End __ctrl.TemplateControl

        'Begin __ctrl.ID
        __ctrl.ID = "RptAssistants"
        'End __ctrl.ID

        Return __ctrl

    End Function


    ''' <summary>
    ''' Creates the free-text input for the scrub nurse and stores it in TxtScrubNurse. As an
    ''' HtmlInputText, whatever the browser posts for it is readable on the server through Value;
    ''' nothing in this method binds it to data.
    ''' </summary>
    Private Function __BuildControlTxtScrubNurse() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ' The control starts with an empty Value, and its inline width of 91% is relative to the
        ' element that contains it.
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        Me.TxtScrubNurse = __ctrl

        'Begin __ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin __ctrl.Attributes
        __ctrl.Attributes("type") = "text"
        'End __ctrl.Attributes

        'Begin __ctrl.ID
        __ctrl.ID = "TxtScrubNurse"
        'End __ctrl.ID

        'Begin __ctrl.Attributes
        __ctrl.Attributes("style") = "width: 91%"
        'End __ctrl.Attributes

        'End __ctrl.TemplateControl

        Return __ctrl

    End Function


    ''' <summary>
    ''' Creates the Add button beside the scrub nurse input and stores it in BtnScrub. The inline
    ''' style display:none hides it in the browser, but it is still rendered into the form. Removing
    ''' that style makes the 36px button visible.
    ''' </summary>
    Private Function __BuildControlBtnScrub() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputButton

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputButton

        ' The page field is set before any attributes are applied, so the field and the returned
        ' control are the same instance.
        Me.BtnScrub = __ctrl

        'Begin __ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin __ctrl.Attributes
        __ctrl.Attributes("type") = "Button"
        'End __ctrl.Attributes

        'Begin __ctrl.ID
        __ctrl.ID = "BtnScrub"
        'End __ctrl.ID

        'Begin __ctrl.Attributes
        __ctrl.Attributes("class") = "NewButton"
        'End __ctrl.Attributes

        'Begin __ctrl.Value
        __ctrl.Value = "Add"
        'End __ctrl.Value

        'Begin __ctrl.Attributes
        __ctrl.Attributes("style") = "width: 36px;display:none;"
        'End __ctrl.Attributes

        'End __ctrl.TemplateControl

        Return __ctrl

    End Function


    ''' <summary>
    ''' Creates the circulating-staff text input and exposes it as TxtCirculating. It mirrors the
    ''' scrub nurse input except for its width, 90% instead of 91%.
    ''' </summary>
    Private Function __BuildControlTxtCirculating() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        Me.TxtCirculating = __ctrl

        'Begin __ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin __ctrl.Attributes
        __ctrl.Attributes("type") = "text"
        'End __ctrl.Attributes

        'Begin __ctrl.ID
        __ctrl.ID = "TxtCirculating"
        'End __ctrl.ID

        'Begin __ctrl.Attributes
        __ctrl.Attributes("style") = "width: 90%"
        'End __ctrl.Attributes

        'End __ctrl.TemplateControl

        Return __ctrl

    End Function


    ''' <summary>
    ''' Creates the hidden Add button for circulating staff and stores it in BtnCirculating. It sets
    ''' the same type, class, value and display:none style as BtnScrub, only in a different order.
    ''' </summary>
    Private Function __BuildControlBtnCirculating() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputButton

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputButton

        ' The field is assigned first, so the page's reference exists even if a later attribute
        ' assignment were to fail.
        Me.BtnCirculating = __ctrl

        'Begin __ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin __ctrl.Attributes
        __ctrl.Attributes("type") = "Button"
        'End __ctrl.Attributes

        'Begin __ctrl.Attributes
        __ctrl.Attributes("class") = "NewButton"
        'End __ctrl.Attributes

        'Begin __ctrl.Value
        __ctrl.Value = "Add"
        'End __ctrl.Value

        'Begin __ctrl.ID
        __ctrl.ID = "BtnCirculating"
        'End __ctrl.ID

        'Begin __ctrl.Attributes
        __ctrl.Attributes("style") = "width: 36px;display:none;"
        'End __ctrl.Attributes

        'End __ctrl.TemplateControl

        Return __ctrl

    End Function

    ''' <summary>
    ''' Header template for the scrub repeater. Like the assistants header, it consists of a single
    ''' resource-based literal, and its table is closed by the footer __BuildControl__control50.
    ''' </summary>
    Private Sub __BuildControl__control44(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor

        __parser = __ctrl

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3525, 610, True))

    End Sub

    ''' <summary>
    ''' Row-number literal for scrub nurse rows. It has two static slots and one bound slot,
    ''' rendered as row start, the number, then the boundary into the name cell.
    ''' </summary>
    Private Function __BuildControl__control46() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        'Begin __ctrl.TemplateControl
        __ctrl.TemplateControl = Me
        ' Opens the trsec row and the number cell, identical to the assistants version.
        __ctrl.SetStaticString(0, ("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <tr class=""trsec"">" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))
        ' Closes the number cell and opens the name cell that the scrub label and hidden code will
        ' share.
        __ctrl.SetStaticString(1, ("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control46)
        'End ctrl.DataBinding

        'End __ctrl.TemplateControl

        Return __ctrl

    End Function
    ''' <summary>
    ''' Fills the scrub row number from the zero-based ItemIndex. The third scrub nurse, at
    ''' ItemIndex 2, shows "3".
    ''' </summary>
    Public Sub __DataBind__control46(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The index is read from the RepeaterItem found through BindingContainer, so each literal
        ' numbers its own row.
        __ctrl.SetDataBoundString(0, System.Convert.ToString((Container.ItemIndex + 1), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    ''' <summary>
    ''' Scrub nurse name label, ID lblScrub, repeated per row and kept unique by the RepeaterItem
    ''' naming container.
    ''' </summary>
    Private Function __BuildControl__control47() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label

        __ctrl = New System.Web.UI.WebControls.Label

        'Begin ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin ctrl.ApplyStyleSheetSkin
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        'End ctrl.ApplyStyleSheetSkin

        'End ctrl.TemplateControl

        'Begin ctrl.ID
        __ctrl.ID = "lblScrub"
        'End ctrl.ID

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control47)
        'End ctrl.DataBinding

        Return __ctrl

    End Function
    ''' <summary>
    ''' Binds the scrub nurse name from DOC_NAME, the same column the surgeon and assistant labels
    ''' use.
    ''' </summary>
    Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.WebControls.Label
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.WebControls.Label)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A missing DOC_NAME column throws at bind time, while a null value yields an empty label.
        __ctrl.Text = System.Convert.ToString(Container.DataItem("DOC_NAME"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    ''' <summary>
    ''' Hidden input rptScrubNurseCode, holding the scrub nurse's code for postback.
    ''' </summary>
    Private Function __BuildControl__control48() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        'Begin ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin ctrl.ID
        __ctrl.ID = "rptScrubNurseCode"
        'End ctrl.ID

        'Begin ctrl.Attributes
        __ctrl.Attributes("type") = "hidden"
        'End ctrl.Attributes

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control48)
        'End ctrl.DataBinding

        'End ctrl.TemplateControl

        Return __ctrl

    End Function
    ''' <summary>
    ''' Fills the hidden code from DO_CODE of the current repeater row.
    ''' </summary>
    Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Uses the same culture-sensitive conversion as the other code fields, so all hidden codes
        ' follow one format.
        __ctrl.Value = System.Convert.ToString(Container.DataItem("DO_CODE"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    ''' <summary>
    ''' Delete button for scrub rows, sharing ID, image and CommandName with the other repeaters'
    ''' delete buttons. Only the raising repeater distinguishes a scrub deletion from a surgeon or
    ''' assistant one.
    ''' </summary>
    Private Function __BuildControl__control49() As System.Web.UI.WebControls.ImageButton
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = New System.Web.UI.WebControls.ImageButton

        'Begin ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin ctrl.ApplyStyleSheetSkin
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        'End ctrl.ApplyStyleSheetSkin

        'End ctrl.TemplateControl

        'Begin ctrl.ID
        __ctrl.ID = "imgDelete"
        'End ctrl.ID

        'Begin ctrl.Attributes
        __ctrl.Attributes("Style") = "padding: 0px"
        'End ctrl.Attributes

        'Begin ctrl.CssClass
        __ctrl.CssClass = "NewButton"
        'End ctrl.CssClass

        'Begin ctrl.ImageUrl
        __ctrl.ImageUrl = "../Img/boxclose.png"
        'End ctrl.ImageUrl

        'Begin ctrl.ToolTip
        __ctrl.ToolTip = "Delete Row"
        'End ctrl.ToolTip

        'Begin ctrl.CommandName
        __ctrl.CommandName = "DeleteRow"
        'End ctrl.CommandName

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control49)
        'End ctrl.DataBinding

        Return __ctrl

    End Function
    ''' <summary>
    ''' Sets the scrub nurse's code as CommandArgument for the DeleteRow command.
    ''' </summary>
    Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.WebControls.ImageButton)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Null codes become an empty argument, as in the other repeaters.
        __ctrl.CommandArgument = System.Convert.ToString(Container.DataItem("DO_CODE"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    ''' <summary>
    ''' Item template for scrub nurse rows, run once per data item. Its add order is the same as the
    ''' assistants template: number literal, label, whitespace, hidden code, cell break, delete
    ''' button, row end.
    ''' </summary>
    Private Sub __BuildControl__control45(ByVal __ctrl As System.Web.UI.Control)

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl2 As System.Web.UI.WebControls.Label
        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl4 As System.Web.UI.WebControls.ImageButton
        Dim __parser As System.Web.UI.IParserAccessor

        __parser = __ctrl

        ' The numbering literal from __BuildControl__control46 opens the row, so it must stay the
        ' first child.
        __ctrl1 = Me.__BuildControl__control46
        __parser.AddParsedSubObject(__ctrl1)

        __ctrl2 = Me.__BuildControl__control47
        __parser.AddParsedSubObject(__ctrl2)

        ' Whitespace only, inside the name cell.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        __ctrl3 = Me.__BuildControl__control48
        __parser.AddParsedSubObject(__ctrl3)

        ' Splits the name-and-code cell from the delete cell.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        __ctrl4 = Me.__BuildControl__control49
        __parser.AddParsedSubObject(__ctrl4)

        ' Closes the delete cell and the row.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </tr>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))

    End Sub

    ''' <summary>
    ''' Footer for the scrub repeater. It only emits &lt;/table&gt;, so it depends on the header's
    ''' opening tag.
    ''' </summary>
    Private Sub __BuildControl__control50(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor

        __parser = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </table>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))

    End Sub

    ''' <summary>
    ''' Creates the scrub nurse repeater and exposes it as RptScrub. Its header, item and footer
    ''' builders are __BuildControl__control44, __BuildControl__control45 and
    ''' __BuildControl__control50.
    ''' </summary>
    Private Function __BuildControlRptScrub() As System.Web.UI.WebControls.Repeater
        Dim __ctrl As System.Web.UI.WebControls.Repeater

        __ctrl = New System.Web.UI.WebControls.Repeater

        ' Page code binds this repeater through the RptScrub field, and each bind rebuilds the
        ' rows from the item template.
        Me.RptScrub = __ctrl

        'Begin __ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin __ctrl.HeaderTemplate
        __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control44)
        'End __ctrl.HeaderTemplate

        'Begin __ctrl.ItemTemplate
        __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control45)
        'End __ctrl.ItemTemplate

        'Begin __ctrl.FooterTemplate
        __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control50)
        'End __ctrl.FooterTemplate

        'End __ctrl.TemplateControl

        'Begin __ctrl.ID
        __ctrl.ID = "RptScrub"
        'End __ctrl.ID

        Return __ctrl

    End Function

    ''' <summary>
    ''' Adds one resource-based literal as the whole content of the container it receives, with the
    ''' same shape as the other repeaters' header builders.
    ''' </summary>
    Private Sub __BuildControl__control51(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor

        __parser = __ctrl

        ' The markup comes from the page's string resource, so it is not spelled out in this
        ' method.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4135, 608, True))

    End Sub

    ''' <summary>
    ''' Row-number literal of the same two-static, one-bound layout, used for circulating-staff
    ''' rows.
    ''' </summary>
    Private Function __BuildControl__control53() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        'Begin __ctrl.TemplateControl
        __ctrl.TemplateControl = Me
        ' Opens the trsec row and the number cell.
        __ctrl.SetStaticString(0, ("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <tr class=""trsec"">" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))
        ' Closes the number cell and opens the cell for the name and code.
        __ctrl.SetStaticString(1, ("" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <td>" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control53)
        'End ctrl.DataBinding

        'End __ctrl.TemplateControl

        Return __ctrl

    End Function
    ''' <summary>
    ''' Fills the row number for circulating rows as ItemIndex + 1, so the first row shows "1".
    ''' </summary>
    Public Sub __DataBind__control53(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' An Integer converted this way has no group separators, so row 1000 renders "1000".
        __ctrl.SetDataBoundString(0, System.Convert.ToString((Container.ItemIndex + 1), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    ''' <summary>
    ''' Label for the circulating staff member's name, ID lblCirc, bound per repeater row.
    ''' </summary>
    Private Function __BuildControl__control54() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label

        __ctrl = New System.Web.UI.WebControls.Label

        'Begin ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin ctrl.ApplyStyleSheetSkin
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        'End ctrl.ApplyStyleSheetSkin

        'End ctrl.TemplateControl

        'Begin ctrl.ID
        __ctrl.ID = "lblCirc"
        'End ctrl.ID

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control54)
        'End ctrl.DataBinding

        Return __ctrl

    End Function
    ''' <summary>
    ''' Binds the circulating staff name from DOC_NAME of the current row.
    ''' </summary>
    Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.WebControls.Label
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.WebControls.Label)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A DBNull name renders as an empty label, while a missing column raises an error during
        ' DataBind.
        __ctrl.Text = System.Convert.ToString(Container.DataItem("DOC_NAME"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    ''' <summary>
    ''' Hidden input rptCirculatingCode, carrying the circulating staff member's code alongside the
    ''' name.
    ''' </summary>
    Private Function __BuildControl__control55() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        'Begin ctrl.TemplateControl
        __ctrl.TemplateControl = Me

        'Begin ctrl.ID
        __ctrl.ID = "rptCirculatingCode"
        'End ctrl.ID

        'Begin ctrl.Attributes
        __ctrl.Attributes("type") = "hidden"
        'End ctrl.Attributes

        'Begin ctrl.DataBinding
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control55)
        'End ctrl.DataBinding

        'End ctrl.TemplateControl

        Return __ctrl

    End Function
    ''' <summary>
    ''' Copies DO_CODE into the hidden input for this row, so the code is posted back with the form.
    ''' </summary>
    Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Like the other bound fields, it reaches the row's data through the enclosing
        ' RepeaterItem, so it works only inside a repeater item template.
        __ctrl.Value = System.Convert.ToString(Container.DataItem("DO_CODE"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

End Class
End Namespace
