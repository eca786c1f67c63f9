Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacy_erxlinking_aspx
    Inherits Global.Pharmacy_ErxLinking

    ''' <summary>
    ''' Builds the hidden input that carries a row's DIA_TYPEDESC value. The item template calls
    ''' this builder once for every repeater row, so each row gets its own instance, and the
    ''' RepeaterItem naming container prefixes the fixed ID hidorgDiaType differently in each row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        ' The type attribute goes through IAttributeAccessor into the control's Attributes
        ' collection, so it is written out verbatim on the rendered input tag along with any other
        ' attributes set this way.
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidorgDiaType"
        ' The handler is attached when the control is built, but nothing is copied into the field
        ' until the repeater item's DataBind runs. On a postback that rebuilds rows without
        ' binding, the field's value comes from the posted form instead of the data source.
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control73
        Return hidden
    End Function

    ''' <summary>
    ''' Runs while the row is being data-bound, after the control has been placed inside its
    ''' RepeaterItem. It reads one column of that row's data item and writes the result into the
    ''' hidden field's value.
    ''' </summary>
    Public Sub __DataBinding__control73(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        ' BindingContainer is the nearest naming container, which is the RepeaterItem here. The
        ' cast throws InvalidCastException if this control is ever placed in a container of
        ' another type.
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' DataItem is typed Object, so the ("DIA_TYPEDESC") lookup is late-bound through the
        ' item's default indexer. It is resolved at run time and throws while binding if the bound
        ' rows have no such column. Convert.ToString returns an empty string for both Nothing and
        ' DBNull, so a null description renders as value="".
        target.Value = System.Convert.ToString(container.DataItem("DIA_TYPEDESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hfdrslno"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control74
        Return hidden
    End Function

    ''' <summary>
    ''' Builds hfdrslno the same way as the type field, but its binding handler reads the DR_SLNO
    ''' column.
    ''' </summary>
    Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Non-string values are formatted with the current culture. For example, a numeric DR_SLNO
        ' of 1234.5 reads "1234,5" under a culture that uses a comma decimal separator, so code
        ' that parses the value back must use the same culture.
        target.Value = System.Convert.ToString(container.DataItem("DR_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hforgdrslno"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control75
        Return hidden
    End Function

    ''' <summary>
    ''' hforgdrslno is filled from the same DR_SLNO column as hfdrslno. Right after binding, both
    ''' fields in a row therefore hold identical text, and any difference between them on postback
    ''' comes from changes made after the page was rendered.
    ''' </summary>
    Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("DR_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiforgDiaCode"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control76
        Return hidden
    End Function

    Public Sub __DataBinding__control76(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Copies the row's DIA_CODE column into hiforgDiaCode. A DBNull code becomes an empty
        ' value, not the text "null".
        target.Value = System.Convert.ToString(container.DataItem("DIA_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidItemSlno"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control77
        Return hidden
    End Function

    ''' <summary>
    ''' Each column name passed to DataItem must match a column of the bound rows exactly as the
    ''' source expects. The names here mix styles (ItemSlno, DR_SLNO, Saved), and a mismatch only
    ''' shows up at run time when the row is bound.
    ''' </summary>
    Public Sub __DataBinding__control77(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control78() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidSavd"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control78
        Return hidden
    End Function

    ''' <summary>
    ''' hidSavd, hidRemovd and hidEditd are bound from the Saved, Removed and Edited columns. Each
    ''' field carries the current-culture string form of whatever type its column holds; for
    ''' example, a Boolean True becomes "True" and False becomes "False".
    ''' </summary>
    Public Sub __DataBinding__control78(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("Saved"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidRemovd"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control79
        Return hidden
    End Function

    Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("Removed"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidEditd"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control80
        Return hidden
    End Function

    Public Sub __DataBinding__control80(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("Edited"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidProMastSlNo"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control81
        Return hidden
    End Function

    Public Sub __DataBinding__control81(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' ProMastSlNo is read the same late-bound way. Its hidden field is the last of the nine
        ' hidden fields that the item template places in the type cell.
        target.Value = System.Convert.ToString(container.DataItem("ProMastSlNo"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds a row's edit button. Because ImageButton bubbles its command, a click posts back and
    ''' raises the repeater's ItemCommand with CommandName "EditRow" and the row's Slno as
    ''' CommandArgument.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As ImageButton
        Dim button As New ImageButton()
        ' TemplateControl is set to the page so that relative paths such as the ImageUrl below are
        ' resolved against this page's template directory.
        button.TemplateControl = Me
        ' ApplyStyleSheetSkin applies the page's style-sheet theme first. Any property assigned
        ' after this call overrides the skin's value for that property.
        button.ApplyStyleSheetSkin(Me)
        button.ID = "imgEdit"
        button.ImageUrl = "../Img/Edit.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        button.CommandName = "EditRow"
        button.CssClass = "NewButton"
        button.ToolTip = "Edit Item"
        AddHandler button.DataBinding, AddressOf __DataBinding__control82
        Return button
    End Function

    Public Sub __DataBinding__control82(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Slno is copied into CommandArgument at bind time. CommandArgument is kept in view state,
        ' so a click after an unrelated postback still reports the Slno the row was bound with.
        target.CommandArgument = System.Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the delete button, which follows the same bubbling path as the edit button but sends
    ''' CommandName "DeleteRow". An ItemCommand handler tells the two apart by name and finds the
    ''' row through the Slno argument they share.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "imgDelete"
        CType(button, IAttributeAccessor).SetAttribute("title", "Clear")
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px; cursor: pointer;")
        button.CssClass = "NewButton"
        button.ImageUrl = "../Img/Clear.png"
        button.ToolTip = "Delete Row"
        button.CommandName = "DeleteRow"
        AddHandler button.DataBinding, AddressOf __DataBinding__control83
        Return button
    End Function

    ''' <summary>
    ''' Binds Slno exactly as the edit button does, so both buttons in one row carry the same
    ''' argument after every bind.
    ''' </summary>
    Public Sub __DataBinding__control83(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds one repeater item. Here parent is the RepeaterItem, and each AddParsedSubObject call
    ''' appends a child to its Controls collection. The sequence of calls is therefore exactly the
    ''' order of the rendered HTML.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control67(ByVal parent As Control)
        Dim rowLiteral As DataBoundLiteralControl = __BuildControl__control68()
        Dim itemSlno, saved, removed, edited, proMastSlNo As HtmlInputHidden
        Dim editButton, deleteButton As ImageButton
        Dim slnoHidden As HtmlInputHidden
        Dim descLabel, codeLabel, typeLabel As Label
        Dim orgDiaType, drSlno, orgDrSlno, orgDiaCode As HtmlInputHidden
        Dim parser As IParserAccessor = parent
        ' The data-bound literal goes first. The literal after the serial-number hidden field
        ' starts with a closing td, so the first cell holds that literal's content and slnoHidden.
        parser.AddParsedSubObject(rowLiteral)
        slnoHidden = __BuildControl__control69()
        parser.AddParsedSubObject(slnoHidden)
        ' The literal controls carry the static markup between server controls. Whitespace inside
        ' them is harmless to change, but removing an opening or closing td shifts every later
        ' control into a different column.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td  nowrap>" & vbCrLf & "                                         "))
        descLabel = __BuildControl__control70()
        parser.AddParsedSubObject(descLabel)
        parser.AddParsedSubObject(New LiteralControl("                                        " & vbCrLf & "                                        </td>                                        " & vbCrLf & "                                        <td nowrap>  " & vbCrLf & "                                         "))
        codeLabel = __BuildControl__control71()
        parser.AddParsedSubObject(codeLabel)
        parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "                                        </td>" & vbCrLf & "                                         <td nowrap>" & vbCrLf & "                                             "))
        typeLabel = __BuildControl__control72()
        parser.AddParsedSubObject(typeLabel)
        ' From here on, the type label and all nine hidden fields share one cell. That cell closes
        ' only in the literal placed before the edit button, so moving a hidden-field call above
        ' the type label moves its input into an earlier cell.
        parser.AddParsedSubObject(New LiteralControl("      " & vbCrLf & "                                               "))
        orgDiaType = __BuildControl__control73()
        parser.AddParsedSubObject(orgDiaType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         " & vbCrLf & "                                            "))
        drSlno = __BuildControl__control74()
        parser.AddParsedSubObject(drSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                             "))
        orgDrSlno = __BuildControl__control75()
        parser.AddParsedSubObject(orgDrSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        orgDiaCode = __BuildControl__control76()
        parser.AddParsedSubObject(orgDiaCode)
        parser.AddParsedSubObject(New LiteralControl("                                        " & vbCrLf & "                                            "))
        itemSlno = __BuildControl__control77()
        parser.AddParsedSubObject(itemSlno)
        parser.AddParsedSubObject(New LiteralControl("    " & vbCrLf & "                                            "))
        saved = __BuildControl__control78()
        parser.AddParsedSubObject(saved)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        removed = __BuildControl__control79()
        parser.AddParsedSubObject(removed)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        edited = __BuildControl__control80()
        parser.AddParsedSubObject(edited)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                               "))
        proMastSlNo = __BuildControl__control81()
        parser.AddParsedSubObject(proMastSlNo)
        ' Closes the shared cell and opens a narrow, centered cell (width 1%) that holds only the
        ' edit button.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>   " & vbCrLf & "                                        <td class='' style=""width: 1%; text-align: center;"">" & vbCrLf & "                                            "))
        editButton = __BuildControl__control82()
        parser.AddParsedSubObject(editButton)
        ' The delete cell's id "deleteid" is literal markup, so it is repeated unchanged in every
        ' row. Server-control IDs are different: the RepeaterItem naming container prefixes them
        ' per row.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td id=""deleteid"" class='' style=""width: 1%; text-align: center;"">" & vbCrLf & "                                            "))
        deleteButton = __BuildControl__control83()
        parser.AddParsedSubObject(deleteButton)
        ' Closes the last cell and the tr, so each data item renders as exactly one table row.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Builds the footer serial-number label. ReadOnly is not a Label property here; it is only an
    ''' extra attribute written onto the rendered span.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As Label
        Dim label As New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me)
        label.ID = "txtFooterSlno"
        CType(label, IAttributeAccessor).SetAttribute("Style", "width: 70%")
        ' The attribute is emitted as ReadOnly="true" and has no server-side effect.
        CType(label, IAttributeAccessor).SetAttribute("ReadOnly", "true")
        Return label
    End Function

    ''' <summary>
    ''' Builds the footer text input for entering a diagnosis. autocomplete="off" turns off the
    ''' browser's list of remembered entries for this field, and the placeholder text shows only
    ''' while the field is empty.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.Name = "txtDiagnosis"
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(input, IAttributeAccessor).SetAttribute("placeholder", "Diagnosis ...")
        input.ID = "txtDiagnosis"
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 96%")
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory MrdRights MRtxtICD")
        Return input
    End Function

    ''' <summary>
    ''' Footer hidden fields get no DataBinding handler because the footer RepeaterItem has no
    ''' DataItem. Their values come only from what is posted back or what server code assigns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFootDiagnosis"
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hfFootDrslno"
        Return hidden
    End Function

    ''' <summary>
    ''' Builds the ICD input, set up like the diagnosis input but carrying only the Mandatory class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.Name = "cmbType"
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(input, IAttributeAccessor).SetAttribute("placeholder", "ICD...")
        input.ID = "cmbType"
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 96%")
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return input
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidfootType"
        Return hidden
    End Function

    ''' <summary>
    ''' Option item whose value and text are the same string, PRIMARY. The next builder does the
    ''' same for SECONDARY.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control92() As ListItem
        Dim item As New ListItem()
        item.Value = "PRIMARY"
        item.Text = "PRIMARY"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As ListItem
        Dim item As New ListItem()
        item.Value = "SECONDARY"
        item.Text = "SECONDARY"
        Return item
    End Function

    ''' <summary>
    ''' Builds the level selector. The parsed ListItems become its options in the order they are
    ''' added, so PRIMARY is the first option and is selected by default until the user picks
    ''' another.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As HtmlSelect
        Dim selectControl As New HtmlSelect()
        selectControl.TemplateControl = Me
        selectControl.Name = "cmbLevel"
        selectControl.ID = "cmbLevel"
        CType(selectControl, IAttributeAccessor).SetAttribute("class", "MROpt")
        CType(selectControl, IAttributeAccessor).SetAttribute("style", "width: 100%")
        ' The two ListItems are kept in locals because their values are reused below to build the
        ' data source.
        Dim primaryItem As ListItem = __BuildControl__control92()
        Dim secondaryItem As ListItem
        Dim parser As IParserAccessor = selectControl
        parser.AddParsedSubObject(primaryItem)
        secondaryItem = __BuildControl__control93()
        parser.AddParsedSubObject(secondaryItem)
        ' Mono's HtmlSelect drops its parsed items whenever it is data-bound (here with the repeater's footer),
        ' where .NET keeps them: bound to their own values, the same items come back on either host.
        selectControl.DataSource = New String() {primaryItem.Value, secondaryItem.Value}
        ' DataSource is a plain string array with no text or value field set, so a bind produces
        ' one option per string, with both text and value equal to that string. If a ListItem is
        ' added above but its value is not added to the array, that item is missing after binding.
        Return selectControl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control94() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidfootDiagnosislevel"
        ' The value starts empty, and with no binding handler it stays empty until it is posted
        ' back or set by code.
        hidden.Value = ""
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFootItemSlno"
        Return hidden
    End Function

    ''' <summary>
    ''' Builds the footer add button. CommandName "AddRow" reaches ItemCommand by the same bubbling
    ''' as the row buttons, but it carries no CommandArgument, so no row key travels with the click.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control96() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/OK.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        button.CommandName = "AddRow"
        button.CssClass = "NewButton"
        button.ID = "imgAdd"
        button.ToolTip = "Add Item"
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control97() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/Clear.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        ' "ClearTxt" reaches the repeater's ItemCommand by the same path as AddRow. The control's
        ' server ID is ImageButton4.
        button.CommandName = "ClearTxt"
        button.CssClass = "NewButton"
        button.ID = "ImageButton4"
        button.ToolTip = "Clear"
        Return button
    End Function
End Class
End Namespace
