' Builds the control tree for a repeater that lists surgery records as table rows, along with the
' standalone inputs and buttons of the surrounding entry form, and supplies the per-row
' data-binding handlers. The repeater gets header, item and footer template delegates. When it
' binds, the item delegate runs once per data item and builds a fresh row, whose cells come from
' the cell builders below. Each bound cell, literal or hidden input finds its enclosing
' RepeaterItem through BindingContainer and reads one named column from that item's DataItem.
' Several cells pair a displayed value with a hidden input that holds the raw column value, and
' every cell given an onclick here passes its own element to the client-side DisplayDetails
' function.
Namespace ASP
Partial Class emr_operationnotes_aspx
    Inherits Global.EMR_OperationNotes

    ''' <summary>
    ''' DataBinding handler for the hidden input of the second cell. It copies the row's SR_CODE
    ''' column into the input's value, so the record code travels with the row in the rendered HTML
    ''' even though it is never shown as text.
    ''' </summary>
    Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        ' BindingContainer of a control inside an item template is that item's RepeaterItem. The
        ' cast fails if this control is ever bound from outside a repeater item.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString turns a DBNull or Nothing column into an empty string rather than
        ' throwing, so a missing code leaves the hidden value blank.
        target.Value =  _
            Convert.ToString(Container.DataItem("SR_CODE"),  _
            System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the second data cell of a row. It holds a bound literal, the SR_CODE hidden input and
    ''' trailing whitespace, and it binds its own title attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control11() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%; white-space: initial; text-align: left;")
        ' Clicking anywhere in the cell calls the client-side DisplayDetails with the cell element
        ' itself; the script receives the td, not the row.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        ' The literal is added before the hidden input, so in the rendered cell the visible text
        ' precedes the input.
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control12
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control13
        __parser.AddParsedSubObject(__ctrl2)
        ' Trailing line breaks and indentation only; it affects the HTML layout, not the displayed
        ' value.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))
        ' Unlike the other cells, this cell binds an attribute on itself, handled by
        ' __DataBinding__control11 below.
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control11)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Sets the cell's title attribute from the SURGDESC column, so browsers show the surgery
    ''' description as a hover tooltip on that cell.
    ''' </summary>
    Public Sub __DataBinding__control11(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlTableCell

        target = CType(sender, System.Web.UI.HtmlControls.HtmlTableCell)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' SetAttribute replaces any title set earlier. An empty or DBNull SURGDESC renders as an
        ' empty title.
        CType(target, System.Web.UI.IAttributeAccessor).SetAttribute("title", _
            Convert.ToString(Container.DataItem("SURGDESC"),  _
            System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the bound literal for the third cell. With two static strings and one bound slot, it
    ''' renders static 0, then the bound value, then static 1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control15() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As New System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        __ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        ' Binding fills slot 0 through __DataBind__control15; until the literal is bound, that
        ' slot renders nothing between the two whitespace strings.
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control15)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes the doctor name into the third cell, blanking it when the stored name is exactly the
    ''' title "Dr." alone.
    ''' </summary>
    Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The comparison is late-bound on the DataItem value. "Dr." renders as an empty string,
        ' while "Dr. Rao" or any other value passes through unchanged. The If operator evaluates
        ' DataItem("DONAME") a second time for the non-matching branch.
        target.SetDataBoundString(0, Convert.ToString(If(Container.DataItem("DONAME") = "Dr.", "", Container.DataItem("DONAME")), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the doctor-name cell. It has only the bound literal, with no hidden input, so client
    ''' code reading this cell sees only the displayed text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control14() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%; white-space: initial; text-align: left;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control15
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the bound literal that shows the surgery date in the fourth cell. Its layout of two
    ''' static strings around one bound slot matches the other literals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control17() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As New System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        __ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control17)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the fourth cell's visible text from SURGERYDATE, after passing it through TrimString
    ''' with 10 as the second argument.
    ''' </summary>
    Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' TrimString runs before Convert.ToString, so it receives the raw column object, not a
        ' formatted string. Whatever it returns is then converted with the current culture.
        target.SetDataBoundString(0, Convert.ToString(TrimString(Container.DataItem("SURGERYDATE"), 10), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the hidden input that accompanies the visible surgery date. Its ID hdnSurDate repeats
    ''' in every row, and RepeaterItem is a naming container, so each row's rendered client ID gets
    ''' a distinct item prefix.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control18() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.ID = "hdnSurDate"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control18)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Stores the full SURGERYDATE value in the hidden input, without TrimString. The visible cell
    ''' and the hidden value can therefore differ when TrimString shortens the text.
    ''' </summary>
    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The current-culture conversion decides the string form of a date value, so the hidden
        ' value's format follows the server culture.
        target.Value =  _
            Convert.ToString(Container.DataItem("SURGERYDATE"),  _
            System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the surgery-date cell. It adds the visible literal first, then the hdnSurDate hidden
    ''' input, then whitespace, so the client sees text followed by the input.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control16() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%; white-space: initial; text-align: left;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control17
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control18
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the bound literal for the fifth cell, which shows the start time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control20() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As New System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        __ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control20)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Shows starttime in the fifth cell after TrimString with a limit argument of 30. This is
    ''' larger than the 10 used for the date column.
    ''' </summary>
    Public Sub __DataBind__control20(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(TrimString(Container.DataItem("starttime"), 30), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the hidden input hdnStarttime that carries the start time alongside the visible cell
    ''' text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control21() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.ID = "hdnStarttime"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control21)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the raw starttime column, not the TrimString result, into the hidden input's value.
    ''' </summary>
    Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value =  _
            Convert.ToString(Container.DataItem("starttime"),  _
            System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the start-time cell. It uses the same sequence as the date cell: bound literal, then
    ''' hidden input, then whitespace.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control19() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%; white-space: initial; text-align: left;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control20
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control21
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the bound literal for the sixth cell, which shows the end time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control23() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As New System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        __ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control23)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Shows endtime in the sixth cell after TrimString with 30, mirroring the start-time handler.
    ''' </summary>
    Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(TrimString(Container.DataItem("endtime"), 30), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the hidden input hdnEndtime paired with the visible end time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control24() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden()

        __ctrl.ID = "hdnEndtime"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control24)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the raw endtime value into hdnEndtime; DBNull becomes an empty string.
    ''' </summary>
    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value =  _
            Convert.ToString(Container.DataItem("endtime"),  _
            System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the end-time cell, with the same layout and click behaviour as the start-time cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control22() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%; white-space: initial; text-align: left")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control23
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control24
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the bound literal for the seventh cell, which shows the duration.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control26() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As New System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        __ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control26)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes the DURATION column as-is, with no TrimString call and no hidden copy.
    ''' </summary>
    Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(Container.DataItem("DURATION"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the duration cell. Its text is centred, unlike the left-aligned cells before it, and
    ''' it carries only the literal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control25() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%; white-space: initial; text-align: center")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control26
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the per-row checkbox. It has no DataBinding handler, so its checked state is never
    ''' set from the data.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control28() As System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputCheckBox()

        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
        ' The ID checkSur gets an item-specific prefix on render. The class chkSur below stays the
        ' same in every row, so it can select all row checkboxes at once.
        __ctrl.ID = "checkSur"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "chkSur")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the last cell, which wraps the checkbox in whitespace literals. It has no onclick, so
    ''' a click here does not call DisplayDetails.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control27() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlTableCell("td")
        __ctrl.Width = "10%"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: center; white-space: initial;")
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))
        Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputCheckBox = Me.__BuildControl__control28
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills a row's cell collection in display order: control7 first, then the SR_CODE, doctor,
    ''' date, start, end, duration and checkbox cells. Reordering these Add calls reorders the
    ''' rendered columns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control6(ByVal __ctrl As System.Web.UI.HtmlControls.HtmlTableCellCollection)
        Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control7
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control11
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control14
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control16
        __ctrl.Add(__ctrl4)
        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control19
        __ctrl.Add(__ctrl5)
        Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control22
        __ctrl.Add(__ctrl6)
        Dim __ctrl7 As System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control25
        __ctrl.Add(__ctrl7)
        Dim __ctrl8 As System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control27
        __ctrl.Add(__ctrl8)
    End Sub

    ''' <summary>
    ''' Creates one table row and fills its Cells collection. The item template calls it once for
    ''' each data item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control5() As System.Web.UI.HtmlControls.HtmlTableRow
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlTableRow

        ' Only the row, not its cells, gets TemplateControl set here.
        __ctrl.TemplateControl = Me
        Me.__BuildControl__control6(__ctrl.Cells)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Item template body. Each time the repeater instantiates an item, it receives the new
    ''' RepeaterItem as __ctrl and adds indentation, a newly built row, then more indentation.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control4(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
        Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlTableRow = Me.__BuildControl__control5
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))
    End Sub

    ''' <summary>
    ''' Footer template. It writes only the closing &lt;/table&gt; tag and whitespace, so the table
    ''' markup opened before the items is closed after the last row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control29(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    </table>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                "))
    End Sub

    ''' <summary>
    ''' Creates the repeater and stores it in the RptTestStatusMainList field before configuring it,
    ''' so page code can reach the same instance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlRptTestStatusMainList() As System.Web.UI.WebControls.Repeater
        Dim __ctrl As New System.Web.UI.WebControls.Repeater
        Me.RptTestStatusMainList = __ctrl
        __ctrl.TemplateControl = Me
        ' CompiledTemplateBuilder holds only the delegate; the header builder runs when the
        ' repeater creates its header item during binding.
        __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control3)
        ' The item builder runs once per data item. With zero items, no rows are built, and only
        ' header and footer output appear.
        __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control4)
        ' The footer builder runs after all items, closing the table that the rows sit in.
        __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control29)
        __ctrl.ID = "RptTestStatusMainList"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Creates the surgery-date text box and stores it in the TxtSurgeryDate field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTxtSurgeryDate() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText
        Me.TxtSurgeryDate = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "TxtSurgeryDate"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 80px")
        ' The readonly attribute only stops typing in the browser; the value can still be set by
        ' client script.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        ' The Mandatory class is the same on the other required inputs, giving client code one
        ' selector for all of them.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Creates the start-date text box. It is wider than the surgery-date box and uses the same
    ''' readonly and Mandatory attributes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTxtStartDate() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText
        Me.TxtStartDate = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "TxtStartDate"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 132px")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Creates the end-date text box, configured the same as the start-date box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTxtEndDate() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText
        Me.TxtEndDate = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "TxtEndDate"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 132px")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Creates the surgeon text box. It is marked Mandatory but not readonly, so it stays editable.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTxtSurgeon() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText
        Me.TxtSurgeon = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "TxtSurgeon"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 91%")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Creates the surgeon Add button and stores it in BtnSurgeon. The type value "Button" is
    ''' written as an attribute in that exact case.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlBtnSurgeon() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputButton
        Me.BtnSurgeon = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "Button")
        __ctrl.ID = "BtnSurgeon"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        __ctrl.Value = "Add"
        ' The inline display:none means the button renders hidden until client-side styling
        ' changes it.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 36px;display:none;")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Creates the assistants text box. Unlike the surgeon box, it has no Mandatory class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTxtAssistants() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText
        Me.TxtAssistants = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "TxtAssistants"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Creates the assistants Add button, which is hidden through inline style like the surgeon
    ''' button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlBtnAssistants() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputButton
        Me.BtnAssistants = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "Button")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        __ctrl.Value = "Add"
        __ctrl.ID = "BtnAssistants"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 36px;display:none;")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Adds a single static literal to the given container. Its text comes from the page's resource
    ''' data, selected by the call's arguments, rather than an inline string.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control30(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2303, 609, True))
    End Sub

    ''' <summary>
    ''' Builds a bound literal that starts a row with class trsec. Its first static string opens a
    ''' td before the bound value, and its second closes that td and opens another.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control32() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As New System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.TemplateControl = Me
        ' Static 0 ends inside an open td, so the bound value that follows renders as that cell's
        ' content.
        __ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <tr class=" & Global.Microsoft.VisualBasic.ChrW(34) & "trsec" & Global.Microsoft.VisualBasic.ChrW(34) & ">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                ")
        ' Static 1 leaves a second td open. The markup added after this literal must close that
        ' cell and the tr.
        __ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            <td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                ")
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control32)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes the row's 1-based position into the first cell of the trsec row.
    ''' </summary>
    Public Sub __DataBind__control32(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex counts from 0 among the repeater's data items. The first item shows "1" and
        ' the fifth shows "5". Header and footer items are not counted.
        target.SetDataBoundString(0, Convert.ToString((Container.ItemIndex + 1), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

End Class
End Namespace
