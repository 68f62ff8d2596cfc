Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class emr_operationnotes_aspx
    Inherits Global.EMR_OperationNotes

    ''' <summary>
    ''' Builds the position drop-down. Every builder in this class follows the same steps: create
    ''' the control, store it in the page field inherited from EMR_OperationNotes, set its identity
    ''' and attributes, and return it so the caller can attach it to a parent. The
    ''' DebuggerNonUserCode attribute makes the debugger step over these builders when Just My Code
    ''' is on.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCmbPosition() As Global.System.Web.UI.HtmlControls.HtmlSelect
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlSelect()
        ' The field is assigned before the control has a parent, so page code that reads
        ' CmbPosition gets this same instance. If a builder ever creates a second control without
        ' reassigning the field, the field and the rendered control would no longer match.
        Me.CmbPosition = __ctrl
        ' Records this page as the template that contains the control. Some builders below set
        ' this and some do not, so check before assuming it is set.
        __ctrl.TemplateControl = Me
        __ctrl.Name = "CmbPosition"
        __ctrl.ID = "CmbPosition"
        ' Width is a percentage of whatever element holds the select, so the pixel width changes
        ' with the layout and is not fixed here.
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 85%")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the intra-operative drop-down using the same steps and width as CmbPosition. It
    ''' starts with no options, so any items must be added elsewhere before it renders.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCmbIntraOperative() As Global.System.Web.UI.HtmlControls.HtmlSelect
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlSelect()
        Me.CmbIntraOperative = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Name = "CmbIntraOperative"
        __ctrl.ID = "CmbIntraOperative"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 85%")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the drain-type drop-down, matching the two selects above. It is stored in
    ''' CmbDrainType for page code to fill and read.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCmbDrainType() As Global.System.Web.UI.HtmlControls.HtmlSelect
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlSelect()
        Me.CmbDrainType = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Name = "CmbDrainType"
        __ctrl.ID = "CmbDrainType"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 85%")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the label cell of the Dressings row. It holds only literal text, is not stored in any
    ''' field, and is reachable only through the row's Cells collection.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control100() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        ' The text is followed by a line break and indentation to keep the markup layout. Browsers
        ' collapse that whitespace, so it does not change what the user sees.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Dressings" & vbCrLf & "                                    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the dressings drop-down. Its only caller is __BuildControl__control101, so
    ''' CmbDressings is set only once the Dressings row is built.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCmbDressings() As Global.System.Web.UI.HtmlControls.HtmlSelect
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlSelect()
        Me.CmbDressings = __ctrl
        __ctrl.Name = "CmbDressings"
        __ctrl.ID = "CmbDressings"
        ' 85% of the value cell, which is itself 50% of the row, so the select takes roughly 42%
        ' of the row width.
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 85%")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the value cell of the Dressings row. It holds a whitespace literal, the dressings
    ''' select, and another whitespace literal, and AddParsedSubObject renders them in the order
    ''' they are added.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control101() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Dim __child As Global.System.Web.UI.HtmlControls.HtmlSelect
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        ' The select is built here, inside the cell, so building the cell is what assigns
        ' CmbDressings as a side effect.
        __child = Me.__BuildControlCmbDressings()
        __parser.AddParsedSubObject(__child)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills a row's cell collection with the label cell first and the value cell second, and that
    ''' order sets the left-to-right columns. It takes the collection instead of the row so the row
    ''' builder can pass in its own Cells.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control99(ByVal __ctrl As Global.System.Web.UI.HtmlControls.HtmlTableCellCollection)
        Dim __cell1 As Global.System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control100()
        __ctrl.Add(__cell1)
        Dim __cell2 As Global.System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control101()
        __ctrl.Add(__cell2)
    End Sub

    ''' <summary>
    ''' Builds the Dressings table row and keeps it in TblTrDressings. Page code can then reach the
    ''' whole row, including its label and select, through one field, for example to set Visible on
    ''' both cells at once.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTblTrDressings() As Global.System.Web.UI.HtmlControls.HtmlTableRow
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableRow()
        Me.TblTrDressings = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "TblTrDressings"
        ' The cells are added only after the row's ID is set. Both cells, and CmbDressings with
        ' them, exist once this call returns.
        Me.__BuildControl__control99(__ctrl.Cells)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the label cell of the procedure-name row. It holds only literal text and has no field
    ''' of its own.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control103() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Procedure Name" & vbCrLf & "                                    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the procedure text area. Its maxlength of 4000 is a browser attribute that limits
    ''' typing, and nothing in this class checks the posted length on the server.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtOpProcedure() As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTextArea()
        Me.txtOpProcedure = __ctrl
        __ctrl.Name = "txtOpProcedure"
        __ctrl.ID = "txtOpProcedure"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "4000")
        ' A fixed 55px height with a relative width means long text scrolls inside the area rather
        ' than growing the row.
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 55px; width: 82%")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the value cell of the procedure row. It holds a literal div followed by the
    ''' txtOpProcedure text area.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control104() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Dim __child As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        ' DivOpProcedure is plain markup inside a literal, not a server control, so it has no
        ' field and page code cannot find it as a control. Its class and data-type attribute reach
        ' only the browser, and it renders floated left of the text area with the text T.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        <div id=""DivOpProcedure"" style=""float: left;""  class=""DisSumTmp"" data-type=""OPPROCEDURE"">T</div>" & vbCrLf & "                                        "))
        ' Building the text area here assigns txtOpProcedure, so that field exists only once this
        ' cell has been built.
        __child = Me.__BuildControltxtOpProcedure()
        __parser.AddParsedSubObject(__child)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</textarea>" & vbCrLf & "                                    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Adds the procedure label cell and then its value cell to the collection the row passes in,
    ''' so the label sits in the left column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control102(ByVal __ctrl As Global.System.Web.UI.HtmlControls.HtmlTableCellCollection)
        Dim __cell1 As Global.System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control103()
        __ctrl.Add(__cell1)
        Dim __cell2 As Global.System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control104()
        __ctrl.Add(__cell2)
    End Sub

    ''' <summary>
    ''' Builds the procedure row and keeps it in TrOpPrcd. Page code can then act on the label cell,
    ''' the div and the text area together through the row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTrOpPrcd() As Global.System.Web.UI.HtmlControls.HtmlTableRow
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableRow()
        Me.TrOpPrcd = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "TrOpPrcd"
        Me.__BuildControl__control102(__ctrl.Cells)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the label cell of the description row, which holds only literal text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control106() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Description" & vbCrLf & "                                    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the description text area. It has the same 4000 maxlength as the procedure area but a
    ''' taller 136px height for longer free text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtDescription() As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTextArea()
        Me.txtDescription = __ctrl
        __ctrl.Name = "txtDescription"
        __ctrl.ID = "txtDescription"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "4000")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 136px; width: 82%")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the value cell of the description row. Unlike the procedure cell it has no div before
    ''' the text area, only whitespace.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control107() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 50%;")
        Dim __child As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        ' Creating the text area here is what assigns txtDescription.
        __child = Me.__BuildControltxtDescription()
        __parser.AddParsedSubObject(__child)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</textarea>" & vbCrLf & "                                    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Adds the description label cell and then its value cell, in that order, to the row's cells.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control105(ByVal __ctrl As Global.System.Web.UI.HtmlControls.HtmlTableCellCollection)
        Dim __cell1 As Global.System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control106()
        __ctrl.Add(__cell1)
        Dim __cell2 As Global.System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control107()
        __ctrl.Add(__cell2)
    End Sub

    ''' <summary>
    ''' Builds the description row and keeps it in TrDesc, so code can reach the whole row through
    ''' one field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTrDesc() As Global.System.Web.UI.HtmlControls.HtmlTableRow
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableRow()
        Me.TrDesc = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "TrDesc"
        Me.__BuildControl__control105(__ctrl.Cells)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the blood-loss text box. MaxLength 4 renders as a browser limit of four characters,
    ''' so "1200" fits but a fifth digit is refused. Letters are not blocked, so any code that reads
    ''' the value as a number must handle text such as "ab".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTxtBloodLose() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.TxtBloodLose = __ctrl
        __ctrl.TemplateControl = Me
        ' The type attribute is set explicitly to text, so the box renders as a plain text input.
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "TxtBloodLose"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "ClsTextClear")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 25%")
        __ctrl.MaxLength = 4
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the transfused-amount text box with the same four-character limit, CSS class and 25%
    ''' width as TxtBloodLose.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTxtTransfused() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.TxtTransfused = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "TxtTransfused"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "ClsTextClear")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 25%")
        __ctrl.MaxLength = 4
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the blood-group drop-down. It is narrower than the other selects at 28%.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCmbBloodgroup() As Global.System.Web.UI.HtmlControls.HtmlSelect
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlSelect()
        Me.CmbBloodgroup = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Name = "CmbBloodgroup"
        __ctrl.ID = "CmbBloodgroup"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 28%")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the Yes radio button of the Biopsy group. Because OptBiopsyNo shares the name Biopsy,
    ''' the browser lets only one of the pair be checked. If neither is checked, nothing is posted
    ''' for the group and both controls read as unchecked on postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlOptBiopsyYes() As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputRadioButton()
        Me.OptBiopsyYes = __ctrl
        __ctrl.TemplateControl = Me
        ' The group name, not the ID, is what links this button to its No partner. Renaming one
        ' side splits the pair into two independent buttons.
        __ctrl.Name = "Biopsy"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        __ctrl.ID = "OptBiopsyYes"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the No half of the Biopsy group. It must keep the name Biopsy to stay exclusive with
    ''' OptBiopsyYes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlOptBiopsyNo() As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputRadioButton()
        Me.OptBiopsyNo = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Name = "Biopsy"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        __ctrl.ID = "OptBiopsyNo"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the Yes radio button of the Frozen group, which is paired with OptFrozenNo through
    ''' the shared name Frozen.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlOptFrozenYes() As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputRadioButton()
        Me.OptFrozenYes = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Name = "Frozen"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        __ctrl.ID = "OptFrozenYes"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds a server-side label element whose for attribute names OptFrozenYes. It is not stored
    ''' in a field and gets no text here, so it renders empty unless content is added through its
    ''' parent.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control108() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("label")
        __ctrl.TemplateControl = Me
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("for", "OptFrozenYes")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the No radio button of the Frozen group. The shared name Frozen makes it exclusive
    ''' with OptFrozenYes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlOptFrozenNo() As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputRadioButton()
        Me.OptFrozenNo = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Name = "Frozen"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        __ctrl.ID = "OptFrozenNo"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds a second empty server label, this one pointing at OptFrozenNo. It is handled in the
    ''' same way as the Yes label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control109() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("label")
        __ctrl.TemplateControl = Me
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("for", "OptFrozenNo")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the Yes radio button of the Culture group, which is exclusive with OptCultureNo
    ''' through the shared name Culture.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlOptCultureYes() As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputRadioButton()
        Me.OptCultureYes = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Name = "Culture"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        __ctrl.ID = "OptCultureYes"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the No radio button of the Culture group.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlOptCultureNo() As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputRadioButton()
        Me.OptCultureNo = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Name = "Culture"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        __ctrl.ID = "OptCultureNo"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the label cell of the sutured-to-skin question and keeps it in TdSuturdtoSkin. With
    ''' TdSuturdtoSkinY and TdSuturdtoSkinN, each of the question's three cells has its own field
    ''' and can be changed on its own.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTdSuturdtoSkin() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        Me.TdSuturdtoSkin = __ctrl
        __ctrl.TemplateControl = Me
        ' The three sutured cells are 30%, 10% and 10% wide, so together they fill half the width
        ' of their row.
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 30%;")
        __ctrl.ID = "TdSuturdtoSkin"
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Sutured To Skin" & vbCrLf & "                                    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the Yes radio button of the Sutured group. The shared name Sutured makes it exclusive
    ''' with OptSuturedNo.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlOptSuturedYes() As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputRadioButton()
        Me.OptSuturedYes = __ctrl
        __ctrl.Name = "Sutured"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        __ctrl.ID = "OptSuturedYes"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the Yes cell of the sutured question. It holds the radio button followed by a literal
    ''' Yes label, and this builder is the only place OptSuturedYes is assigned.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTdSuturdtoSkinY() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        Me.TdSuturdtoSkinY = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%;")
        __ctrl.ID = "TdSuturdtoSkinY"
        Dim __child As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        __child = Me.__BuildControlOptSuturedYes()
        __parser.AddParsedSubObject(__child)
        ' The label is literal markup rather than a server control, so its text and its for value
        ' are fixed here and cannot be changed from page code.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("<label for=""OptSuturedYes"">Yes</label>" & vbCrLf & "                                    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the No radio button of the Sutured group.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlOptSuturedNo() As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputRadioButton()
        Me.OptSuturedNo = __ctrl
        __ctrl.Name = "Sutured"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "radio")
        __ctrl.ID = "OptSuturedNo"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the No cell of the sutured question, mirroring the Yes cell with a literal No label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTdSuturdtoSkinN() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        Me.TdSuturdtoSkinN = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%;")
        __ctrl.ID = "TdSuturdtoSkinN"
        Dim __child As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        ' Calling the radio builder here is what assigns OptSuturedNo.
        __child = Me.__BuildControlOptSuturedNo()
        __parser.AddParsedSubObject(__child)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("<label for=""OptSuturedNo"">No</label>" & vbCrLf & "                                    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the text box for the number of drains, with the same four-character browser limit as
    ''' the blood fields. Setting MaxLength before or after the style makes no difference to the
    ''' output.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTxtNoDrain() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.TxtNoDrain = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "TxtNoDrain"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "ClsTextClear")
        __ctrl.MaxLength = 4
        ' This box is twice as wide as the blood-loss and transfused boxes, at 50% instead of 25%.
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 50%")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the pre-operative diagnosis text area. Its browser maxlength is 3990, which differs
    ''' from the 4000 used by the procedure and description areas.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtPreOpDiagnosis() As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTextArea()
        Me.txtPreOpDiagnosis = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Name = "txtPreOpDiagnosis"
        __ctrl.ID = "txtPreOpDiagnosis"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "3990")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 45px; width: 80%")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the post-operative diagnosis text area with the same 3990 limit and size as the
    ''' pre-operative one.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtPostOpDiagnosis() As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTextArea()
        Me.txtPostOpDiagnosis = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Name = "txtPostOpDiagnosis"
        __ctrl.ID = "txtPostOpDiagnosis"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "3990")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 45px; width: 80%")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the approach text area. It has the smallest text limit in this class, 1500
    ''' characters, enforced only by the browser's maxlength attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtApproach() As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim __ctrl As New Global.System.Web.UI.HtmlControls.HtmlTextArea()
        Me.txtApproach = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Name = "txtApproach"
        __ctrl.ID = "txtApproach"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "1500")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 45px; width: 80%")
        Return __ctrl
    End Function
End Class
End Namespace
