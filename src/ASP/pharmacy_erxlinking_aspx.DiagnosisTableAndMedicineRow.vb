Option Explicit On

Namespace ASP
Partial Public Class pharmacy_erxlinking_aspx
    Inherits Global.Pharmacy_ErxLinking

    ''' <summary>
    ''' Fills the repeater's footer. It adds a literal that opens a row, then the control from each
    ''' numbered builder, each followed by markup that closes one cell and opens the next. The last
    ''' literal closes the row and a table. The order of the AddParsedSubObject calls is both the
    ''' render order and the index of each child in the container's Controls collection. Reordering
    ''' them moves cells on screen and shifts any lookup by index.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control84(ByVal __ctrl as System.Web.UI.Control)

    ' Control implements IParserAccessor, so this cast works for any container passed in. Children
    ' then go through AddParsedSubObject, and the container's override decides how each parsed
    ' object is stored.
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)

    ' Literal text is emitted exactly as written, including the CRLF and indentation. It opens a
    ' tr with class TableData and a first cell 2% wide.
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    <tr class=""TableData"">" & vbCrLf & "                                        <td width=""2%"">" & vbCrLf & "                                                    "))

    Dim __ctrl1 as System.Web.UI.WebControls.Label
    ' The label from this builder is the only control in the first cell.
    __ctrl1 = Me.__BuildControl__control85()
    __parser.AddParsedSubObject(__ctrl1)

    ' Closes the first cell and opens a nowrap cell. The text input and the two hidden inputs that
    ' follow all render inside this one cell.
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                        <td nowrap>" & vbCrLf & "                                            "))

    Dim __ctrl2 as System.Web.UI.HtmlControls.HtmlInputText
    __ctrl2 = Me.__BuildControl__control86()
    __parser.AddParsedSubObject(__ctrl2)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Dim __ctrl3 as System.Web.UI.HtmlControls.HtmlInputHidden
    __ctrl3 = Me.__BuildControl__control87()
    __parser.AddParsedSubObject(__ctrl3)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                              "))

    Dim __ctrl4 as System.Web.UI.HtmlControls.HtmlInputHidden
    __ctrl4 = Me.__BuildControl__control88()
    __parser.AddParsedSubObject(__ctrl4)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                       <td nowrap>                                         " & vbCrLf & "                                             "))

    ' The second nowrap cell holds one text input followed by one hidden input.
    Dim __ctrl5 as System.Web.UI.HtmlControls.HtmlInputText
    __ctrl5 = Me.__BuildControl__control89()
    __parser.AddParsedSubObject(__ctrl5)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Dim __ctrl6 as System.Web.UI.HtmlControls.HtmlInputHidden
    __ctrl6 = Me.__BuildControl__control90()
    __parser.AddParsedSubObject(__ctrl6)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("                                                                             " & vbCrLf & "                                        </td>   " & vbCrLf & "                                        <td nowrap>" & vbCrLf & "                                            "))

    ' The select and the hidden input after it share the third nowrap cell.
    Dim __ctrl7 as System.Web.UI.HtmlControls.HtmlSelect
    __ctrl7 = Me.__BuildControl__control91()
    __parser.AddParsedSubObject(__ctrl7)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                             "))

    Dim __ctrl8 as System.Web.UI.HtmlControls.HtmlInputHidden
    __ctrl8 = Me.__BuildControl__control94()
    __parser.AddParsedSubObject(__ctrl8)

    ' Opens a centered cell 1% wide, with an empty class attribute. It holds a hidden input and
    ' then the first image button.
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("     " & vbCrLf & "                                        </td> " & vbCrLf & "                                        <td class='' style=""width: 1%; text-align: center;"">" & vbCrLf & "                                            "))

    Dim __ctrl9 as System.Web.UI.HtmlControls.HtmlInputHidden
    __ctrl9 = Me.__BuildControl__control95()
    __parser.AddParsedSubObject(__ctrl9)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    ' An ImageButton is a server control, so a click on it posts the form back instead of only
    ' acting in the browser.
    Dim __ctrl10 as System.Web.UI.WebControls.ImageButton
    __ctrl10 = Me.__BuildControl__control96()
    __parser.AddParsedSubObject(__ctrl10)

    ' The second image button gets its own centered 1% cell, with the same markup as the previous
    ' one.
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 1%; text-align: center;"">" & vbCrLf & "                                            "))

    Dim __ctrl11 as System.Web.UI.WebControls.ImageButton
    __ctrl11 = Me.__BuildControl__control97()
    __parser.AddParsedSubObject(__ctrl11)

    ' This literal closes a table element as well as the row. The header and item templates must
    ' therefore leave that table open, or the footer's closing tags will not balance in the
    ' rendered page.
    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))

    End Sub

    ''' <summary>
    ''' Creates the repeater and stores it in the page field rptDiagnosys, so page code can bind it.
    ''' The header, item and footer templates each point to a builder on this page. The repeater
    ''' runs these builders for its header, once per data row and for its footer whenever it creates
    ''' its items.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlrptDiagnosys() As System.Web.UI.WebControls.Repeater

    Dim __ctrl As System.Web.UI.WebControls.Repeater

    __ctrl = New System.Web.UI.WebControls.Repeater
    ' This assignment is what makes rptDiagnosys non-null. Page code that reads the field before
    ' this builder runs sees Nothing.
    Me.rptDiagnosys = __ctrl

    ' CompiledTemplateBuilder wraps a delegate and calls it with the container on InstantiateIn.
    ' That is why the template builders are Subs taking a Control rather than functions returning
    ' one.
    __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control66)
    __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control67)
    __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control84)

    ' Each RepeaterItem is a naming container. IDs inside the item template, such as txtMedicine,
    ' repeat once per row without clashing, and their rendered names gain a per-item prefix under
    ' this ID.
    __ctrl.ID = "rptDiagnosys"

    Return __ctrl
End Function

    ''' <summary>
    ''' A single td holding the repeater, with whitespace literals before and after it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control65() As System.Web.UI.HtmlControls.HtmlTableCell

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))

    ' Calling this builder both creates the repeater and sets rptDiagnosys as a side effect. The
    ' field is only set when this cell is built.
    Dim __ctrl1 as System.Web.UI.WebControls.Repeater = Me.__BuildControlrptDiagnosys
    __parser.AddParsedSubObject(__ctrl1)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("  " & vbCrLf & "                        "))

    Return __ctrl

    End Function

    ''' <summary>
    ''' Adds the one cell to the collection passed in. The caller passes a row's Cells, so the cell
    ''' becomes that row's only column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control64(ByVal __ctrl as System.Web.UI.HtmlControls.HtmlTableCellCollection)

    Dim __ctrl1 as System.Web.UI.HtmlControls.HtmlTableCell = Me.__BuildControl__control65
    __ctrl.Add(__ctrl1)

    End Sub

    ''' <summary>
    ''' A row holding only the repeater cell. Its cells are added through the Cells collection
    ''' rather than the parser interface.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control63() As System.Web.UI.HtmlControls.HtmlTableRow

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableRow

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableRow()

    Me.__BuildControl__control64(__ctrl.Cells)

    Return __ctrl

    End Function

    ''' <summary>
    ''' Adds two rows in a fixed order: the control60 row first, then the row holding the repeater.
    ''' Inside tblDiagnosys the repeater therefore always renders below that first row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control59(ByVal __ctrl as System.Web.UI.HtmlControls.HtmlTableRowCollection)

    Dim __ctrl1 as System.Web.UI.HtmlControls.HtmlTableRow = Me.__BuildControl__control60
    __ctrl.Add(__ctrl1)

    Dim __ctrl2 as System.Web.UI.HtmlControls.HtmlTableRow = Me.__BuildControl__control63
    __ctrl.Add(__ctrl2)

    End Sub

    ''' <summary>
    ''' Builds the outer HtmlTable, keeps it in the page field tblDiagnosys, sets its attributes and
    ''' only then fills its rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltblDiagnosys() As System.Web.UI.HtmlControls.HtmlTable

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTable

    __ctrl = New System.Web.UI.HtmlControls.HtmlTable()
    Me.tblDiagnosys = __ctrl

    ' Sets this page as the table's TemplateControl before any child rows are created.
    __ctrl.TemplateControl = Me

    __ctrl.ID = "tblDiagnosys"
    ' Attribute strings are written as given: a title, border 0, no cell padding, full width, and
    ' two space-separated CSS classes in the class attribute.
    __ctrl.Attributes("title") = "DiagnosysDetails"
    __ctrl.Border = 0
    __ctrl.CellPadding = 0
    __ctrl.Attributes("style") = "width: 100%;"
    __ctrl.Attributes("class") = "CommonTable dataTable"

    ' Rows are added last, through the Rows collection, after all of the table's own settings are
    ' in place.
    Me.__BuildControl__control59(__ctrl.Rows)

    Return __ctrl

    End Function

    ''' <summary>
    ''' Adds one literal whose text is read from the page's string resource rather than from an
    ''' inline string. The three arguments select that text, so they must stay in step with the
    ''' resource they point into.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control98(ByVal __ctrl as System.Web.UI.Control)

    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(51244, 1598, true))

    End Sub

    ''' <summary>
    ''' The row-number content. A DataBoundLiteralControl(2,1) holds two static strings and one
    ''' bound slot, rendered in the order static 0, bound 0, static 1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control103() As System.Web.UI.DataBoundLiteralControl

    Dim __ctrl As New System.Web.UI.DataBoundLiteralControl(2,1)

    __ctrl.SetStaticString(0, vbCrLf & "                                            ")
    ' The second static string, three spaces and a line break, renders after the bound number.
    __ctrl.SetStaticString(1, "   " & vbCrLf & "                                        ")

    ' The handler fills the bound slot during DataBinding. Without it, the number between the two
    ' static strings renders empty.
    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control103

    Return __ctrl
End Function

    ''' <summary>
    ''' Runs only when the repeater binds. On a postback that rebuilds items from view state,
    ''' DataBinding is not raised, and the slot keeps its stored text.
    ''' </summary>
    Public Sub __DataBind__control103(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim Container As System.Web.UI.WebControls.RepeaterItem

    Dim __ctrl As System.Web.UI.DataBoundLiteralControl
    __ctrl = CType(sender,System.Web.UI.DataBoundLiteralControl)
    ' The control's BindingContainer must be a RepeaterItem. If this literal were placed outside
    ' the repeater's item template, the CType would throw InvalidCastException during binding.
    Container = CType(__ctrl.BindingContainer,System.Web.UI.WebControls.RepeaterItem)

    ' Numbers are one-based and follow item order. For the third row ItemIndex is 2, so the slot
    ' gets "3" and the cell renders a line break and indent, then "3", then three spaces and a
    ' line break.
    __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex+1, System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    ''' <summary>
    ''' A 1%-wide cell whose only child is the row-number literal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control102() As System.Web.UI.HtmlControls.HtmlTableCell

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.Attributes("style") = "width: 1%;"

    Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control103()
    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
    __parser.AddParsedSubObject(__ctrl1)

    Return __ctrl

    End Function

    ''' <summary>
    ''' ApplyStyleSheetSkin runs before any property is set, so the values assigned afterwards
    ''' override anything a stylesheet theme skin supplies for TextBox.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control105() As System.Web.UI.WebControls.TextBox

    Dim __ctrl As New System.Web.UI.WebControls.TextBox()

    __ctrl.ApplyStyleSheetSkin(Me)

    __ctrl.ID = "txtGeneric"
    __ctrl.Attributes("Style") = "width: 93%;"
    ' A disabled TextBox renders the disabled attribute, and browsers do not submit disabled
    ' fields. The user cannot edit txtGeneric, and its value is not posted back.
    __ctrl.Enabled = false
    __ctrl.Attributes("autocomplete") = "off"

    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control105

    Return __ctrl
End Function

    ''' <summary>
    ''' Copies the MCC_ALIAS value of the row's data item. DataItem is indexed late-bound by name,
    ''' so the bound source must expose that name or binding fails at run time. A DBNull or Nothing
    ''' value becomes an empty string through Convert.ToString.
    ''' </summary>
    Public Sub __DataBinding__control105(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim Container As System.Web.UI.WebControls.RepeaterItem

    Dim __ctrl As System.Web.UI.WebControls.TextBox
    __ctrl = CType(sender,System.Web.UI.WebControls.TextBox)
    Container = CType(__ctrl.BindingContainer,System.Web.UI.WebControls.RepeaterItem)

    __ctrl.Text = System.Convert.ToString(Container.DataItem("MCC_ALIAS"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' An 8%-wide cell holding txtGeneric between two whitespace literals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control104() As System.Web.UI.HtmlControls.HtmlTableCell

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.Attributes("style") = "width: 8%;"

    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("                          " & vbCrLf & "                                             "))

    Dim __ctrl1 as System.Web.UI.WebControls.TextBox = Me.__BuildControl__control105
    __parser.AddParsedSubObject(__ctrl1)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("                                          " & vbCrLf & "                                        "))

    Return __ctrl

    End Function

    ''' <summary>
    ''' txtMedicine is built like txtGeneric but stays enabled, so its text is editable and posted
    ''' back.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control107() As System.Web.UI.WebControls.TextBox

    Dim __ctrl As New System.Web.UI.WebControls.TextBox()

    __ctrl.ApplyStyleSheetSkin(Me)

    __ctrl.ID = "txtMedicine"
    __ctrl.Attributes("Style") = "width: 93%;"
    __ctrl.Attributes("autocomplete") = "off"

    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control107

    Return __ctrl
End Function

    ''' <summary>
    ''' Same pattern as the txtGeneric handler, reading the itc_desc value of the row's data item.
    ''' </summary>
    Public Sub __DataBinding__control107(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim Container As System.Web.UI.WebControls.RepeaterItem

    Dim __ctrl As System.Web.UI.WebControls.TextBox
    __ctrl = CType(sender,System.Web.UI.WebControls.TextBox)
    Container = CType(__ctrl.BindingContainer,System.Web.UI.WebControls.RepeaterItem)

    __ctrl.Text = System.Convert.ToString(Container.DataItem("itc_desc"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' HtmlInputHidden already renders type hidden. This attribute sets the same type again.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control108() As System.Web.UI.HtmlControls.HtmlInputHidden

    Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden()

    __ctrl.Attributes("type") = "hidden"

    __ctrl.ID = "hfItCode"

    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control108

    Return __ctrl
End Function

    ''' <summary>
    ''' Stores IT_CODE as text. A missing or DBNull value yields an empty string rather than an
    ''' error.
    ''' </summary>
    Public Sub __DataBinding__control108(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim Container As System.Web.UI.WebControls.RepeaterItem

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
    __ctrl = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
    Container = CType(__ctrl.BindingContainer,System.Web.UI.WebControls.RepeaterItem)

    __ctrl.Value = System.Convert.ToString(Container.DataItem("IT_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control109() As System.Web.UI.HtmlControls.HtmlInputHidden

    Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden()

    __ctrl.Attributes("type") = "hidden"

    __ctrl.ID = "hfpreitcode"

    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control109

    Return __ctrl
End Function

    ''' <summary>
    ''' hfpreitcode is bound from the same IT_CODE value as hfItCode. Right after binding both
    ''' fields hold identical text, and they differ only if one is changed later, in the browser or
    ''' in page code.
    ''' </summary>
    Public Sub __DataBinding__control109(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim Container As System.Web.UI.WebControls.RepeaterItem

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
    __ctrl = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
    Container = CType(__ctrl.BindingContainer,System.Web.UI.WebControls.RepeaterItem)

    __ctrl.Value = System.Convert.ToString(Container.DataItem("IT_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control110() As System.Web.UI.HtmlControls.HtmlInputHidden

    Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden()

    __ctrl.Attributes("type") = "hidden"

    __ctrl.ID = "hfdrslno"

    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control110

    Return __ctrl
End Function

    ''' <summary>
    ''' Copies DR_SLNO into hfdrslno with the same null handling as the other hidden fields.
    ''' </summary>
    Public Sub __DataBinding__control110(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim Container As System.Web.UI.WebControls.RepeaterItem

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
    __ctrl = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
    Container = CType(__ctrl.BindingContainer,System.Web.UI.WebControls.RepeaterItem)

    __ctrl.Value = System.Convert.ToString(Container.DataItem("DR_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control111() As System.Web.UI.HtmlControls.HtmlInputHidden

    Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden()

    __ctrl.Attributes("type") = "hidden"

    __ctrl.ID = "hfmcCode"

    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control111

    Return __ctrl
End Function

    ''' <summary>
    ''' Copies MC_CODE into hfmcCode.
    ''' </summary>
    Public Sub __DataBinding__control111(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim Container As System.Web.UI.WebControls.RepeaterItem

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
    __ctrl = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
    Container = CType(__ctrl.BindingContainer,System.Web.UI.WebControls.RepeaterItem)

    __ctrl.Value = System.Convert.ToString(Container.DataItem("MC_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control112() As System.Web.UI.HtmlControls.HtmlInputHidden

    Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden()

    __ctrl.Attributes("type") = "hidden"

    __ctrl.ID = "hidactCode"

    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control112

    Return __ctrl
End Function

    ''' <summary>
    ''' Copies act_code into hidactCode. The column name is lower case here, while most other names
    ''' in this row are upper case.
    ''' </summary>
    Public Sub __DataBinding__control112(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim Container As System.Web.UI.WebControls.RepeaterItem

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
    __ctrl = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
    Container = CType(__ctrl.BindingContainer,System.Web.UI.WebControls.RepeaterItem)

    __ctrl.Value = System.Convert.ToString(Container.DataItem("act_code"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' A 20%-wide cell holding txtMedicine followed by five hidden inputs in fixed order. Because
    ''' they sit in the same RepeaterItem, page code can find each one per row with FindControl on
    ''' that item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control106() As System.Web.UI.HtmlControls.HtmlTableCell

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.Attributes("style") = "width: 20%;"

    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("                          " & vbCrLf & "                                             "))

    Dim __ctrl1 as System.Web.UI.WebControls.TextBox = Me.__BuildControl__control107
    __parser.AddParsedSubObject(__ctrl1)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " & vbCrLf & "                                            "))

    Dim __ctrl2 as System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control108
    __parser.AddParsedSubObject(__ctrl2)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                               "))

    Dim __ctrl3 as System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control109
    __parser.AddParsedSubObject(__ctrl3)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Dim __ctrl4 as System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control110
    __parser.AddParsedSubObject(__ctrl4)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("   " & vbCrLf & "                                            "))

    Dim __ctrl5 as System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control111
    __parser.AddParsedSubObject(__ctrl5)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("       " & vbCrLf & "                                               "))

    Dim __ctrl6 as System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control112
    __parser.AddParsedSubObject(__ctrl6)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("     " & vbCrLf & "                                        "))

    Return __ctrl

    End Function

    ''' <summary>
    ''' txtQty: MaxLength 14 renders a maxlength attribute, so typing stops at 14 characters. The
    ''' onkeypress handler returns the result of NumbersOnly, and a false return cancels the
    ''' keystroke. Both limits act only in the browser, and nothing here checks the posted value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control114() As System.Web.UI.HtmlControls.HtmlInputText

    Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText("text")

    __ctrl.ID = "txtQty"
    __ctrl.MaxLength = 14
    __ctrl.Attributes("onkeypress") = "return NumbersOnly(event);"
    __ctrl.Attributes("style") = "width: 87%; text-align: right;"
    __ctrl.Attributes("autocomplete") = "off"

    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control114

    Return __ctrl
End Function

    ''' <summary>
    ''' Fills txtQty from DRN_QTY, formatted with CurrentCulture.
    ''' </summary>
    Public Sub __DataBinding__control114(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim Container As System.Web.UI.WebControls.RepeaterItem

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
    __ctrl = CType(sender,System.Web.UI.HtmlControls.HtmlInputText)
    Container = CType(__ctrl.BindingContainer,System.Web.UI.WebControls.RepeaterItem)

    __ctrl.Value = System.Convert.ToString(Container.DataItem("DRN_QTY"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control115() As System.Web.UI.HtmlControls.HtmlInputHidden

    Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden()

    __ctrl.Attributes("type") = "hidden"

    __ctrl.ID = "hfOriginalQty"

    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control115

    Return __ctrl
End Function

    ''' <summary>
    ''' hfOriginalQty is bound from the same DRN_QTY value as txtQty. After binding the two match,
    ''' and they diverge only when the visible quantity is edited.
    ''' </summary>
    Public Sub __DataBinding__control115(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim Container As System.Web.UI.WebControls.RepeaterItem

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
    __ctrl = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
    Container = CType(__ctrl.BindingContainer,System.Web.UI.WebControls.RepeaterItem)

    __ctrl.Value = System.Convert.ToString(Container.DataItem("DRN_QTY"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' A 5%-wide, right-aligned cell with the quantity input followed by its hidden copy.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control113() As System.Web.UI.HtmlControls.HtmlTableCell

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.Attributes("style") = "width: 5%;text-align: right;"

    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Dim __ctrl1 as System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control114
    __parser.AddParsedSubObject(__ctrl1)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("                                                       " & vbCrLf & "                                        "))

    Dim __ctrl2 as System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control115
    __parser.AddParsedSubObject(__ctrl2)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))

    Return __ctrl

    End Function

    ''' <summary>
    ''' txtRate uses the same 14-character limit, NumbersOnly key filter, right alignment and
    ''' autocomplete setting as txtQty.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control117() As System.Web.UI.HtmlControls.HtmlInputText

    Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText("text")

    __ctrl.ID = "txtRate"
    __ctrl.MaxLength = 14
    __ctrl.Attributes("onkeypress") = "return NumbersOnly(event);"
    __ctrl.Attributes("style") = "width: 87%; text-align: right;"
    __ctrl.Attributes("autocomplete") = "off"

    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control117

    Return __ctrl
End Function

    ''' <summary>
    ''' Convert.ToString with CurrentCulture applies the current culture's decimal separator. A rate
    ''' of 12.5 renders as "12,5" under a culture that uses a comma.
    ''' </summary>
    Public Sub __DataBinding__control117(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim Container As System.Web.UI.WebControls.RepeaterItem

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
    __ctrl = CType(sender,System.Web.UI.HtmlControls.HtmlInputText)
    Container = CType(__ctrl.BindingContainer,System.Web.UI.WebControls.RepeaterItem)

    __ctrl.Value = System.Convert.ToString(Container.DataItem("ITN_RATE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' An 8%-wide, right-aligned cell holding only txtRate.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control116() As System.Web.UI.HtmlControls.HtmlTableCell

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.Attributes("style") = "width: 8%;text-align: right;"

    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

    Dim __ctrl1 as System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control117
    __parser.AddParsedSubObject(__ctrl1)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("                                                             " & vbCrLf & "                                        "))

    Return __ctrl

    End Function

    ''' <summary>
    ''' txtDiscPerc is a server TextBox, right-aligned and skinned like the others. Unlike txtQty
    ''' and txtRate, it sets no maxlength or keypress filter.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control119() As System.Web.UI.WebControls.TextBox

    Dim __ctrl As New System.Web.UI.WebControls.TextBox()

    __ctrl.ApplyStyleSheetSkin(Me)

    __ctrl.ID = "txtDiscPerc"
    __ctrl.Attributes("Style") = "width: 93%; text-align: right;"
    __ctrl.Attributes("autocomplete") = "off"

    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control119

    Return __ctrl
End Function

    ''' <summary>
    ''' Fills txtDiscPerc from ptn_disper, with DBNull becoming an empty string.
    ''' </summary>
    Public Sub __DataBinding__control119(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim Container As System.Web.UI.WebControls.RepeaterItem

    Dim __ctrl As System.Web.UI.WebControls.TextBox
    __ctrl = CType(sender,System.Web.UI.WebControls.TextBox)
    Container = CType(__ctrl.BindingContainer,System.Web.UI.WebControls.RepeaterItem)

    __ctrl.Text = System.Convert.ToString(Container.DataItem("ptn_disper"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' An 8%-wide, right-aligned cell holding only txtDiscPerc.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control118() As System.Web.UI.HtmlControls.HtmlTableCell

    Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell

    __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

    __ctrl.Attributes("style") = "width: 8%;text-align: right;"

    Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                           "))

    Dim __ctrl1 as System.Web.UI.WebControls.TextBox = Me.__BuildControl__control119
    __parser.AddParsedSubObject(__ctrl1)

    __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("  " & vbCrLf & "                                        "))

    Return __ctrl

    End Function

    ''' <summary>
    ''' txtDosage is left-aligned, unlike the numeric inputs, and has autocomplete off. Its text on
    ''' each row is set by __DataBinding__control121 when that row's item binds.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control121() As System.Web.UI.WebControls.TextBox

    Dim __ctrl As New System.Web.UI.WebControls.TextBox()

    __ctrl.ApplyStyleSheetSkin(Me)

    __ctrl.ID = "txtDosage"
    __ctrl.Attributes("Style") = "width: 93%; text-align: left;"
    __ctrl.Attributes("autocomplete") = "off"

    AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control121

    Return __ctrl
End Function

End Class
End Namespace
