Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacy_erxlinking_aspx
    Inherits Global.Pharmacy_ErxLinking

    ''' <summary>
    ''' Input cell of the patient-number row: a whitespace literal, the txtPatNo input from
    ''' __BuildControltxtPatNo, then another whitespace literal. Unlike the label cells, it carries
    ''' no style attribute.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim patNoInput As HtmlInputText
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("                                    " & vbCrLf & "                                    "))
        patNoInput = __BuildControltxtPatNo()
        parser.AddParsedSubObject(patNoInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Adds the label cell (__BuildControl__control33) and then the input cell, so the label
    ''' renders in the left column. Each row builder below follows the same label-then-input order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = __BuildControl__control33()
        cells.Add(labelCell)
        Dim inputCell As HtmlTableCell = __BuildControl__control34()
        cells.Add(inputCell)
    End Sub

    ''' <summary>
    ''' Patient-number row, whose two cells come from __BuildControl__control32.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As HtmlTableRow
        Dim row As New HtmlTableRow()
        __BuildControl__control32(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Label cell for Patient Name. Its style sets width 10% and nowrap, as the Payer label does,
    ''' while the later label cells set only nowrap.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        ' SetAttribute through IAttributeAccessor writes the attribute string verbatim into the
        ' rendered tag, with no parsing of the style.
        DirectCast(cell, IAttributeAccessor).SetAttribute("style", "width: 10%; white-space: nowrap;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Patient Name" & vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds txtPName and stores it in the page field. text-transform: uppercase changes only how
    ''' the text is shown: the posted value keeps the case the user typed, so code reading it sees
    ''' mixed case unless it converts it. autocomplete off asks the browser not to offer saved
    ''' entries.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtPName() As HtmlInputText
        Dim input As New HtmlInputText()
        txtPName = input
        input.Name = "txtPName"
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtPName"
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 95%; text-transform: uppercase;")
        DirectCast(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return input
    End Function

    ''' <summary>
    ''' Input cell for the name row, which wraps txtPName between whitespace literals.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim nameInput As HtmlInputText
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                    "))
        nameInput = __BuildControltxtPName()
        parser.AddParsedSubObject(nameInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Name row cells, in label-then-input order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = __BuildControl__control37()
        cells.Add(labelCell)
        Dim inputCell As HtmlTableCell = __BuildControl__control38()
        cells.Add(inputCell)
    End Sub

    ''' <summary>
    ''' Name row, the second row of tblpatientdata.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As HtmlTableRow
        Dim row As New HtmlTableRow()
        __BuildControl__control36(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Payer label cell, with the same 10% width and nowrap style as Patient Name.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        DirectCast(cell, IAttributeAccessor).SetAttribute("style", "width: 10%; white-space: nowrap;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Payer" & vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds txtPayer with the same attributes as txtPName: uppercase display only, browser
    ''' autocomplete off and no MaxLength, so any length of text is posted.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtPayer() As HtmlInputText
        Dim input As New HtmlInputText()
        txtPayer = input
        input.Name = "txtPayer"
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtPayer"
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 95%; text-transform: uppercase;")
        DirectCast(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return input
    End Function

    ''' <summary>
    ''' Payer input cell, which wraps txtPayer.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim payerInput As HtmlInputText
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                    "))
        payerInput = __BuildControltxtPayer()
        parser.AddParsedSubObject(payerInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Payer row cells, in label-then-input order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = __BuildControl__control41()
        cells.Add(labelCell)
        Dim inputCell As HtmlTableCell = __BuildControl__control42()
        cells.Add(inputCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As HtmlTableRow
        Dim row As New HtmlTableRow()
        __BuildControl__control40(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Member ID label cell, which sets nowrap only, so its column width follows the other cells.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        DirectCast(cell, IAttributeAccessor).SetAttribute("style", "white-space: nowrap;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Member ID" & vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds txtMemberID. As with the other free-text inputs, uppercase is display-only and the
    ''' posted text keeps its typed case.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtMemberID() As HtmlInputText
        Dim input As New HtmlInputText()
        txtMemberID = input
        input.Name = "txtMemberID"
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtMemberID"
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 95%; text-transform: uppercase;")
        DirectCast(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return input
    End Function

    ''' <summary>
    ''' Member ID input cell. Its whitespace literals differ slightly from the other cells, which
    ''' affects only the raw HTML.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim memberInput As HtmlInputText
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        memberInput = __BuildControltxtMemberID()
        parser.AddParsedSubObject(memberInput)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                               "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control44(cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = __BuildControl__control45()
        cells.Add(labelCell)
        Dim inputCell As HtmlTableCell = __BuildControl__control46()
        cells.Add(inputCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As HtmlTableRow
        Dim row As New HtmlTableRow()
        __BuildControl__control44(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Emirates ID label cell, which sets nowrap only.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        DirectCast(cell, IAttributeAccessor).SetAttribute("style", "white-space: nowrap;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Emirates ID" & vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds txtEmiratesID with the same four attributes as txtMemberID, and no MaxLength is set.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtEmiratesID() As HtmlInputText
        Dim input As New HtmlInputText()
        txtEmiratesID = input
        input.Name = "txtEmiratesID"
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtEmiratesID"
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 95%; text-transform: uppercase;")
        DirectCast(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return input
    End Function

    ''' <summary>
    ''' Emirates ID input cell, which wraps txtEmiratesID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim idInput As HtmlInputText
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        idInput = __BuildControltxtEmiratesID()
        parser.AddParsedSubObject(idInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = __BuildControl__control49()
        cells.Add(labelCell)
        Dim inputCell As HtmlTableCell = __BuildControl__control50()
        cells.Add(inputCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As HtmlTableRow
        Dim row As New HtmlTableRow()
        __BuildControl__control48(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Order Date label cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        DirectCast(cell, IAttributeAccessor).SetAttribute("style", "white-space: nowrap;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Order Date" & vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds txtOrderDate. The readonly attribute stops the user from typing, yet a readonly input
    ''' is still posted with the form, unlike a disabled one, so its value reaches the server.
    ''' MaxLength 10 matches the DD/MM/YYYY placeholder, because two day digits, two month digits,
    ''' four year digits and two slashes make ten characters.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtOrderDate() As HtmlInputText
        Dim input As New HtmlInputText()
        txtOrderDate = input
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtOrderDate"
        DirectCast(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
        DirectCast(input, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
        input.MaxLength = 10
        Return input
    End Function

    ''' <summary>
    ''' Order-date input cell, which wraps txtOrderDate.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim dateInput As HtmlInputText
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "                                      "))
        dateInput = __BuildControltxtOrderDate()
        parser.AddParsedSubObject(dateInput)
        parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control52(cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = __BuildControl__control53()
        cells.Add(labelCell)
        Dim inputCell As HtmlTableCell = __BuildControl__control54()
        cells.Add(inputCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As HtmlTableRow
        Dim row As New HtmlTableRow()
        __BuildControl__control52(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Doctor label cell, the last label in the table.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        DirectCast(cell, IAttributeAccessor).SetAttribute("style", "white-space: nowrap;")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Doctor" & vbCrLf & "                                "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds txtDoctor. Like txtOrderDate it is readonly, so it is posted but cannot be typed
    ''' into. MaxLength caps it at 50 characters, and unlike the uppercase inputs its style sets
    ''' only the width.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtDoctor() As HtmlInputText
        Dim input As New HtmlInputText()
        txtDoctor = input
        input.Name = "txtDoctor"
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtDoctor"
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 95%;")
        DirectCast(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        DirectCast(input, IAttributeAccessor).SetAttribute("placeholder", "MM")
        input.MaxLength = 50
        DirectCast(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
        Return input
    End Function

    ''' <summary>
    ''' Doctor input cell, which wraps txtDoctor.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim doctorInput As HtmlInputText
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                "))
        doctorInput = __BuildControltxtDoctor()
        parser.AddParsedSubObject(doctorInput)
        parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "                                "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control56(cells As HtmlTableCellCollection)
        Dim labelCell As HtmlTableCell = __BuildControl__control57()
        cells.Add(labelCell)
        Dim inputCell As HtmlTableCell = __BuildControl__control58()
        cells.Add(inputCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As HtmlTableRow
        Dim row As New HtmlTableRow()
        __BuildControl__control56(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Fills tblpatientdata with seven rows, top to bottom: patient number, name, payer, member ID,
    ''' Emirates ID, order date and doctor. A row's position is set only by the order of these Add
    ''' calls, so moving a field means moving its pair of lines.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(rows As HtmlTableRowCollection)
        Dim patNoRow As HtmlTableRow = __BuildControl__control31()
        rows.Add(patNoRow)
        Dim nameRow As HtmlTableRow = __BuildControl__control35()
        rows.Add(nameRow)
        Dim payerRow As HtmlTableRow = __BuildControl__control39()
        rows.Add(payerRow)
        Dim memberRow As HtmlTableRow = __BuildControl__control43()
        rows.Add(memberRow)
        Dim idRow As HtmlTableRow = __BuildControl__control47()
        rows.Add(idRow)
        Dim dateRow As HtmlTableRow = __BuildControl__control51()
        rows.Add(dateRow)
        Dim doctorRow As HtmlTableRow = __BuildControl__control55()
        rows.Add(doctorRow)
    End Sub

    ''' <summary>
    ''' Builds tblpatientdata and stores it in the page field. Border 0, CellPadding 1 and
    ''' CellSpacing 0 render as attributes on the table element, beside the style that sets half
    ''' width and a 6px upward pull.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltblpatientdata() As HtmlTable
        Dim table As New HtmlTable()
        tblpatientdata = table
        table.ID = "tblpatientdata"
        DirectCast(table, IAttributeAccessor).SetAttribute("style", "width: 50%;margin-top: -6px;")
        table.Border = 0
        table.CellPadding = 1
        table.CellSpacing = 0
        __BuildControl__control30(table.Rows)
        Return table
    End Function

    ''' <summary>
    ''' Builds PatientDataDiv around tblpatientdata and stores it in the page field. The class and
    ''' width strings are written to the element exactly as given.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlPatientDataDiv() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        PatientDataDiv = div
        div.TemplateControl = Me
        div.ID = "PatientDataDiv"
        DirectCast(div, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder,bedshift_popup_lft")
        DirectCast(div, IAttributeAccessor).SetAttribute("width", "50%;")
        Dim table As HtmlTable
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        table = __BuildControltblpatientdata()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return div
    End Function

    ''' <summary>
    ''' Builds lblErxrefNo as an empty label element, so a reference number appears only if its
    ''' content is set after the tree is built.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblErxrefNo() As HtmlGenericControl
        Dim label As New HtmlGenericControl("label")
        lblErxrefNo = label
        label.ID = "lblErxrefNo"
        Return label
    End Function

    ''' <summary>
    ''' Single header cell holding a bold eRx Ref. No caption, then lblErxrefNo, then static markup
    ''' with spacing and the diagnosis caption label.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim refLabel As HtmlGenericControl
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("<b>eRx Ref. No :</b>"))
        refLabel = __BuildControllblErxrefNo()
        parser.AddParsedSubObject(refLabel)
        parser.AddParsedSubObject(New LiteralControl("&nbsp&nbsp&nbsp<label id=""Label1""><b>Dignosis Details</b></label>"))
        Return cell
    End Function

    ''' <summary>
    ''' The row holds only this one cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(cells As HtmlTableCellCollection)
        Dim cell As HtmlTableCell = __BuildControl__control62()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As HtmlTableRow
        Dim row As New HtmlTableRow()
        __BuildControl__control61(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Writes one resource-based literal into the container, copied from __stringResource at start
    ''' 49645 with length 1599. The text exists only in that resource, so it changes with the
    ''' resource and not here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(49645, 1599, True))
    End Sub

    ''' <summary>
    ''' Holds 2 static strings and 1 data-bound slot, rendered as static 0, then the row number,
    ''' then static 1. Static 0 opens a TableData row and a centred nowrap cell, and neither is
    ''' closed here, so the controls that follow in the item must close the cell and the row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                    <tr class=""TableData"">" & vbCrLf & "                                        <td nowrap align=""center"">" & vbCrLf & "                                            ")
        literal.SetStaticString(1, vbCrLf & "                                               ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control68
        Return literal
    End Function

    ''' <summary>
    ''' Writes the row number as ItemIndex + 1, so the first diagnosis shows 1 and the fourth shows
    ''' 4.
    ''' </summary>
    Public Sub __DataBind__control68(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        item = DirectCast(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the hfslno hidden field. Each RepeaterItem is a naming container, so every row's
    ''' hfslno gets a distinct UniqueID even though all of them share the ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hfslno"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control69
        Return hidden
    End Function

    ''' <summary>
    ''' Stores the same ItemIndex + 1 shown in the row's first cell, so a posted form carries each
    ''' row's number in that row's hidden field. For the second item the value is 2.
    ''' </summary>
    Public Sub __DataBinding__control69(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim hidden As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        item = DirectCast(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the lblDiagDesc Label. ApplyStyleSheetSkin(Me) applies the page's stylesheet-theme
    ''' skin, if there is one, before the other properties are set, so the values set afterwards
    ''' override the skin.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As Label
        Dim label As New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lblDiagDesc"
        AddHandler label.DataBinding, AddressOf __DataBinding__control70
        Return label
    End Function

    ''' <summary>
    ''' Takes the text from the ICC_DESC column of the row's DataItem. The lookup is late-bound by
    ''' name, so the bound source must expose that column, and a DBNull value converts to an empty
    ''' string.
    ''' </summary>
    Public Sub __DataBinding__control70(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim label As Label = DirectCast(sender, Label)
        item = DirectCast(label.BindingContainer, RepeaterItem)
        Dim dataItem As Object = item.DataItem
        label.Text = Convert.ToString(dataItem("ICC_DESC"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds lblCode in the same way as lblDiagDesc, with the skin applied first.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As Label
        Dim label As New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lblCode"
        AddHandler label.DataBinding, AddressOf __DataBinding__control71
        Return label
    End Function

    ''' <summary>
    ''' Reads DIA_CODE from the same row record, with the same late-bound lookup and the same
    ''' DBNull-to-empty rule.
    ''' </summary>
    Public Sub __DataBinding__control71(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim label As Label = DirectCast(sender, Label)
        item = DirectCast(label.BindingContainer, RepeaterItem)
        Dim dataItem As Object = item.DataItem
        label.Text = Convert.ToString(dataItem("DIA_CODE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds lblTypeDesc, the third data-bound label of the diagnosis row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As Label
        Dim label As New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lblTypeDesc"
        AddHandler label.DataBinding, AddressOf __DataBinding__control72
        Return label
    End Function

    ''' <summary>
    ''' Reads DIA_TYPEDESC, and if that column is missing from the bound data, binding this item
    ''' throws at run time.
    ''' </summary>
    Public Sub __DataBinding__control72(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim label As Label = DirectCast(sender, Label)
        item = DirectCast(label.BindingContainer, RepeaterItem)
        Dim dataItem As Object = item.DataItem
        label.Text = Convert.ToString(dataItem("DIA_TYPEDESC"), CultureInfo.CurrentCulture)
    End Sub

End Class
End Namespace
