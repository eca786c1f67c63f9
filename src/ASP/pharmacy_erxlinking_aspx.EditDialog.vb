Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacy_erxlinking_aspx
    Inherits Global.Pharmacy_ErxLinking

    ''' <summary>
    ''' Fills the row's TextBox from the DURATION column at bind time. On a postback without
    ''' rebinding, the box shows whatever text the browser posted for it, because the TextBox is
    ''' enabled.
    ''' </summary>
    Public Sub __DataBinding__control121(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As TextBox = CType(sender, TextBox)
        container = CType(target.BindingContainer, RepeaterItem)
        ' dataItem is Object, so ("DURATION") is a late-bound default-indexer call. It is resolved
        ' at run time against whatever row type the repeater was bound to, and it throws if that
        ' column is absent.
        Dim dataItem As Object = container.DataItem
        target.Text = Convert.ToString(dataItem("DURATION"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the item-row cell holding the DURATION text box, right-aligned at 8% width.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control120() As HtmlTableCell
        ' Passing "td" to the HtmlTableCell constructor makes the cell render as a data cell
        ' rather than a th header cell.
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 8%;text-align: right;")
        Dim textBox As TextBox
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                           "))
        textBox = __BuildControl__control121()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl("      " & vbCrLf & "                                        "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds txtFrequency. Its binding handler fills it from the DOSAGE column, not a frequency
    ''' column, so its ID does not match its source column.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control123() As TextBox
        Dim textBox As New TextBox()
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "txtFrequency"
        CType(textBox, IAttributeAccessor).SetAttribute("Style", "width: 93%; text-align: left;")
        ' Enabled = False renders the input disabled. Browsers do not post disabled fields, and
        ' TextBox keeps its text in view state while disabled, so the bound DOSAGE text survives
        ' postbacks and user edits are impossible.
        textBox.Enabled = False
        CType(textBox, IAttributeAccessor).SetAttribute("autocomplete", "off")
        AddHandler textBox.DataBinding, AddressOf __DataBinding__control123
        Return textBox
    End Function

    Public Sub __DataBinding__control123(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As TextBox = CType(sender, TextBox)
        container = CType(target.BindingContainer, RepeaterItem)
        Dim dataItem As Object = container.DataItem
        ' A null DOSAGE produces an empty box rather than an exception, because Convert.ToString
        ' maps Nothing and DBNull to "".
        target.Text = Convert.ToString(dataItem("DOSAGE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden discount field, which shares the txtFrequency cell. It is filled from
    ''' ptn_disper when the row is bound.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control124() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hfDiscountPerc"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control124
        Return hidden
    End Function

    Public Sub __DataBinding__control124(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        Dim dataItem As Object = container.DataItem
        ' ptn_disper is formatted with the current culture. For example, 7.5 becomes "7.5" under
        ' an invariant-style culture but "7,5" under one with a comma decimal separator, and
        ' client script that reads it as a number must allow for both.
        target.Value = Convert.ToString(dataItem("ptn_disper"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds one td at 10% width holding txtFrequency followed by the discount hidden field. The
    ''' literals only add whitespace between them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control122() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%; text-align: right;")
        Dim textBox As TextBox
        Dim hidden As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("                              " & vbCrLf & "                                            "))
        textBox = __BuildControl__control123()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hidden = __BuildControl__control124()
        parser.AddParsedSubObject(hidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return cell
    End Function

    ''' <summary>
    ''' Builds txtDays. Unlike txtFrequency it stays enabled, so user edits are posted back and
    ''' replace the bound value on the next request.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control126() As TextBox
        Dim textBox As New TextBox()
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "txtDays"
        CType(textBox, IAttributeAccessor).SetAttribute("Style", "width: 93%; text-align: left;")
        CType(textBox, IAttributeAccessor).SetAttribute("autocomplete", "off")
        AddHandler textBox.DataBinding, AddressOf __DataBinding__control126
        Return textBox
    End Function

    Public Sub __DataBinding__control126(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As TextBox = CType(sender, TextBox)
        container = CType(target.BindingContainer, RepeaterItem)
        Dim dataItem As Object = container.DataItem
        ' The column name here is lowercase "days". Whether it must match the source's casing
        ' depends on the bound row type's indexer.
        target.Text = Convert.ToString(dataItem("days"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the cell holding the days box, right-aligned at 5% width.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control125() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: right;")
        Dim textBox As TextBox
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("                              " & vbCrLf & "                                            "))
        textBox = __BuildControl__control126()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Return cell
    End Function

    ''' <summary>
    ''' Fills the row's Cells collection. HtmlTableCellCollection.Add appends, so the order of calls
    ''' is the left-to-right column order: nine cells, with the serial number first and the days
    ''' last.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control101(ByVal __ctrl As HtmlTableCellCollection)
        Dim slNoCell As HtmlTableCell = __BuildControl__control102()
        __ctrl.Add(slNoCell)
        Dim genericCell As HtmlTableCell = __BuildControl__control104()
        __ctrl.Add(genericCell)
        Dim medicineCell As HtmlTableCell = __BuildControl__control106()
        __ctrl.Add(medicineCell)
        Dim qtyCell As HtmlTableCell = __BuildControl__control113()
        __ctrl.Add(qtyCell)
        Dim rateCell As HtmlTableCell = __BuildControl__control116()
        __ctrl.Add(rateCell)
        Dim discountCell As HtmlTableCell = __BuildControl__control118()
        __ctrl.Add(discountCell)
        ' Cell variables are named by column position, not content. dosageCell holds the DURATION
        ' box, and frequencyCell holds the DOSAGE box plus the discount field.
        Dim dosageCell As HtmlTableCell = __BuildControl__control120()
        __ctrl.Add(dosageCell)
        Dim frequencyCell As HtmlTableCell = __BuildControl__control122()
        __ctrl.Add(frequencyCell)
        Dim daysCell As HtmlTableCell = __BuildControl__control125()
        __ctrl.Add(daysCell)
    End Sub

    ''' <summary>
    ''' Builds the item's table row. Its fixed ID lstrow sits inside the RepeaterItem naming
    ''' container, so each row's client ID differs, and the gray background is emitted as a bgcolor
    ''' attribute.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control100() As HtmlTableRow
        Dim row As New HtmlTableRow()
        row.TemplateControl = Me
        row.BgColor = "#f0efef"
        row.ID = "lstrow"
        __BuildControl__control101(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Item template, called once per data item. It surrounds the row built above with the literal
    ''' markup before and after it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control99(ByVal __ctrl As Control)
        Dim row As HtmlTableRow
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <body>" & vbCrLf & "                                    "))
        row = __BuildControl__control100()
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </body>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Footer template made only of literal markup: an empty shaded row and the closing table tag.
    ''' The repeater renders it once after the last item, so the table is closed even when there are
    ''' zero items.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control127(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <tr bgcolor=""#f0efef"">" & vbCrLf & "                                </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Stores the repeater in the page field before configuring it. The templates are builders that
    ''' run later, when the repeater creates its header, its items and its footer, not at this
    ''' point.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrptProirRequest() As Repeater
        Dim repeater As New Repeater()
        rptProirRequest = repeater
        ' The header template is instantiated once above all items, and the footer template once
        ' below them.
        repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control98))
        repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control99))
        repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control127))
        repeater.ID = "rptProirRequest"
        Return repeater
    End Function

    ''' <summary>
    ''' Builds the medicine-details div that wraps the repeater. Its title, class and inline style
    ''' are written out as plain attributes.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivPatientOriorRequest() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divPatientOriorRequest = div
        div.TemplateControl = Me
        div.ID = "divPatientOriorRequest"
        CType(div, IAttributeAccessor).SetAttribute("title", "ERX Medicine Details")
        CType(div, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
        CType(div, IAttributeAccessor).SetAttribute("style", "border-style: solid;PADDING: 9px;width: 100%;box-sizing: border-box;")
        Dim repeater As Repeater
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl("   " & vbCrLf & "                        "))
        repeater = __BuildControlrptProirRequest()
        parser.AddParsedSubObject(repeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return div
    End Function

    ''' <summary>
    ''' Builds the allergy warning label. With Visible = False, no span is rendered at all until
    ''' server code sets Visible to True, so client script cannot find the element before then.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblAllergyMedicine() As Label
        Dim label As New Label()
        lblAllergyMedicine = label
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lblAllergyMedicine"
        CType(label, IAttributeAccessor).SetAttribute("Style", "width: 93%; text-align: left;")
        label.Text = "Allergic Medicine details -> Press F10"
        label.Font.Bold = True
        label.ForeColor = System.Drawing.Color.Red
        label.Visible = False
        Return label
    End Function

    ''' <summary>
    ''' Builds the refresh button. AccessKey "R" renders accesskey="R", which browsers trigger with
    ''' their own modifier key, for example Alt+R in many of them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtRefresh() As Button
        Dim button As New Button()
        btRefresh = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "btRefresh"
        button.CssClass = "NewButton"
        button.Text = " Refresh [Alt+R]"
        button.ToolTip = "Refresh [Alt+R]"
        button.AccessKey = "R"
        CType(button, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px;width: 14%;margin-top: 20px;margin-left: 25%;")
        ' The client script runs in onclick before the postback script. It does not return false,
        ' so the postback still goes ahead after the cursor changes.
        button.OnClientClick = "document.all[1].style.cursor = 'wait'"
        Return button
    End Function

    ''' <summary>
    ''' Builds the save button, with the same client-side wait cursor and access key S.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As Button
        Dim button As New Button()
        btSave = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "btSave"
        button.CssClass = "NewButton"
        button.Text = " Save [Alt+S]"
        button.ToolTip = "Save [Alt+S]"
        button.AccessKey = "S"
        CType(button, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 14%;")
        button.OnClientClick = "document.all[1].style.cursor = 'wait'"
        Return button
    End Function

    ''' <summary>
    ''' Builds the prior-request button, with the same wait cursor and access key P.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtPriorRequest() As Button
        Dim button As New Button()
        btPriorRequest = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "btPriorRequest"
        button.CssClass = "NewButton"
        button.Text = " Send Prior Request[Alt+P]"
        button.ToolTip = "Send Prior Request [Alt+P]"
        button.AccessKey = "P"
        CType(button, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 14%;")
        button.OnClientClick = "document.all[1].style.cursor = 'wait'"
        Return button
    End Function

    ''' <summary>
    ''' Builds the close button. It has no OnClientClick, so it posts back without changing the
    ''' cursor.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCloseButton() As Button
        Dim button As New Button()
        CloseButton = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "CloseButton"
        button.CssClass = "NewButton"
        button.Text = " Close [Alt+O]"
        button.ToolTip = "Close [Alt+O]"
        button.AccessKey = "O"
        CType(button, IAttributeAccessor).SetAttribute("Style", "margin-right: 40px; width: 14%;")
        Return button
    End Function

    ''' <summary>
    ''' Builds a hidden script-only button. type="button" does not submit the form by itself, and
    ''' display:none keeps it out of view, so it can only be triggered programmatically.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtErxEdit() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btErxEdit = button
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btErxEdit"
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return button
    End Function

    ''' <summary>
    ''' Uses the same hidden script-only pattern. Div1 holds six such buttons, all built this way.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbterxDiagnosisSave() As HtmlInputButton
        Dim button As New HtmlInputButton()
        bterxDiagnosisSave = button
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "bterxDiagnosisSave"
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnCanelDiagnosis() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnCanelDiagnosis = button
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btnCanelDiagnosis"
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnStatusCheck() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnStatusCheck = button
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btnStatusCheck"
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPtAuth() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnPtAuth = button
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btnPtAuth"
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnUpdateDispense() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnUpdateDispense = button
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btnUpdateDispense"
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return button
    End Function

    ''' <summary>
    ''' HiddenField values are posted with the form and restored on postback, so server code and
    ''' client script can pass values through them between requests. This one and the next four
    ''' follow the same pattern.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhfDignosysPtNo() As HiddenField
        Dim hidden As New HiddenField()
        hfDignosysPtNo = hidden
        hidden.ID = "hfDignosysPtNo"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhfDignosysDrslno() As HiddenField
        Dim hidden As New HiddenField()
        hfDignosysDrslno = hidden
        hidden.ID = "hfDignosysDrslno"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhfexrsDoCode() As HiddenField
        Dim hidden As New HiddenField()
        hfexrsDoCode = hidden
        hidden.ID = "hfexrsDoCode"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhferxStatus() As HiddenField
        Dim hidden As New HiddenField()
        hferxStatus = hidden
        hidden.ID = "hferxStatus"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhfbmcSlbo() As HiddenField
        Dim hidden As New HiddenField()
        hfbmcSlbo = hidden
        hidden.ID = "hfbmcSlbo"
        Return hidden
    End Function

    ''' <summary>
    ''' Builds the button bar. Its children are appended in render order: the four visible buttons,
    ''' then the six hidden buttons, then the five hidden fields.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlDiv1() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        Div1 = div
        div.TemplateControl = Me
        div.ID = "Div1"
        Dim refreshButton As Button
        Dim updateDispenseButton As HtmlInputButton
        Dim ptNoField, drSlNoField, doCodeField, statusField, bmcSlboField As HiddenField
        Dim saveButton, priorRequestButton, closeBtn As Button
        Dim erxEditButton, diagnosisSaveButton, cancelDiagnosisButton, statusCheckButton, ptAuthButton As HtmlInputButton
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      "))
        ' Refresh comes first. Its inline style adds the 25% left margin and the top margin that
        ' position the whole visible row of buttons.
        refreshButton = __BuildControlbtRefresh()
        parser.AddParsedSubObject(refreshButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
        saveButton = __BuildControlbtSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
        priorRequestButton = __BuildControlbtPriorRequest()
        parser.AddParsedSubObject(priorRequestButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
        closeBtn = __BuildControlCloseButton()
        parser.AddParsedSubObject(closeBtn)
        parser.AddParsedSubObject(New LiteralControl("   " & vbCrLf & "                  "))
        erxEditButton = __BuildControlbtErxEdit()
        parser.AddParsedSubObject(erxEditButton)
        parser.AddParsedSubObject(New LiteralControl("    " & vbCrLf & "                  "))
        diagnosisSaveButton = __BuildControlbterxDiagnosisSave()
        parser.AddParsedSubObject(diagnosisSaveButton)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                  "))
        cancelDiagnosisButton = __BuildControlbtnCanelDiagnosis()
        parser.AddParsedSubObject(cancelDiagnosisButton)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                  "))
        statusCheckButton = __BuildControlbtnStatusCheck()
        parser.AddParsedSubObject(statusCheckButton)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                  "))
        ptAuthButton = __BuildControlbtnPtAuth()
        parser.AddParsedSubObject(ptAuthButton)
        parser.AddParsedSubObject(New LiteralControl("      " & vbCrLf & "                  "))
        updateDispenseButton = __BuildControlbtnUpdateDispense()
        parser.AddParsedSubObject(updateDispenseButton)
        parser.AddParsedSubObject(New LiteralControl("      " & vbCrLf & "                            "))
        ptNoField = __BuildControlhfDignosysPtNo()
        parser.AddParsedSubObject(ptNoField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        drSlNoField = __BuildControlhfDignosysDrslno()
        parser.AddParsedSubObject(drSlNoField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        doCodeField = __BuildControlhfexrsDoCode()
        parser.AddParsedSubObject(doCodeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        statusField = __BuildControlhferxStatus()
        parser.AddParsedSubObject(statusField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        bmcSlboField = __BuildControlhfbmcSlbo()
        parser.AddParsedSubObject(bmcSlboField)
        parser.AddParsedSubObject(New LiteralControl("                          " & vbCrLf & "                            "))
        Return div
    End Function

    ''' <summary>
    ''' Content template for UpdatePanel7. It builds the dialog body in this order: resource markup,
    ''' the patient data div, more resource markup, the diagnosis table, closing markup, the
    ''' prior-request div, the allergy label and the button bar.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As Control)
        Dim patientDataDiv As HtmlGenericControl
        Dim diagnosisTable As HtmlTable
        Dim priorRequestDiv As HtmlGenericControl
        Dim allergyLabel As Label
        Dim buttonsDiv As HtmlGenericControl
        Dim parser As IParserAccessor = __ctrl
        ' Large blocks of static markup come from the page's string resource through
        ' CreateResourceBasedLiteralControl instead of inline literals. The arguments select the
        ' block and must stay in step with that resource.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(52842, 1103, True))
        patientDataDiv = __BuildControlPatientDataDiv()
        parser.AddParsedSubObject(patientDataDiv)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(53945, 380, True))
        diagnosisTable = __BuildControltblDiagnosys()
        parser.AddParsedSubObject(diagnosisTable)
        ' Closes the div, nested tables and cells opened earlier in this template, around the
        ' diagnosis table. Dropping a tag here unbalances the markup of the whole dialog.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                 </td></tr></table>" & vbCrLf & "                </td>" & vbCrLf & "                </tr>" & vbCrLf & "                </table>   " & vbCrLf & "                    "))
        priorRequestDiv = __BuildControldivPatientOriorRequest()
        parser.AddParsedSubObject(priorRequestDiv)
        parser.AddParsedSubObject(New LiteralControl("   " & vbCrLf & "                    </td></tr>" & vbCrLf & "                    <div> "))
        allergyLabel = __BuildControllblAllergyMedicine()
        parser.AddParsedSubObject(allergyLabel)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "                    "))
        buttonsDiv = __BuildControlDiv1()
        parser.AddParsedSubObject(buttonsDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' Builds UpdatePanel7. When the panel instantiates its content, the ContentTemplate runs the
    ''' builder above, so all of that content lives inside the panel and can be refreshed by
    ''' asynchronous postbacks.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel7() As UpdatePanel
        Dim panel As New UpdatePanel()
        UpdatePanel7 = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control29))
        panel.ID = "UpdatePanel7"
        ' On Mono, UpdatePanel takes no attributes and a TryCast straight from it aborts the runtime: cast from Object.
        Dim accessor As IAttributeAccessor = TryCast(CObj(panel), IAttributeAccessor)
        ' If the cast yields Nothing, the style is skipped and the panel is returned without its
        ' height setting.
        If accessor IsNot Nothing Then accessor.SetAttribute("style", "height:100%;")
        Return panel
    End Function

    ''' <summary>
    ''' Builds the prior-request dialog div that hosts UpdatePanel7. Its class, title and inline
    ''' style are written out unchanged.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivPriorRequest() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divPriorRequest = div
        div.TemplateControl = Me
        div.ID = "divPriorRequest"
        CType(div, IAttributeAccessor).SetAttribute("title", "Prior Request")
        CType(div, IAttributeAccessor).SetAttribute("class", "erxCanceShow")
        CType(div, IAttributeAccessor).SetAttribute("style", "margin-top: -38%;display: block;padding: 5px;box-sizing: border-box;height: 88%;")
        Dim panel As UpdatePanel
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        panel = __BuildControlUpdatePanel7()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "        "))
        Return div
    End Function

    ''' <summary>
    ''' Builds the cancel reference-number input. text-transform:uppercase changes only how the text
    ''' looks, so typing "ab12" shows "AB12" but posts "ab12". pasteable is a custom attribute that
    ''' is emitted as written.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtErxRefNoCancel() As HtmlInputText
        Dim input As New HtmlInputText()
        txtErxRefNoCancel = input
        input.Name = "txterxRefNoCancel"
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtErxRefNoCancel"
        CType(input, IAttributeAccessor).SetAttribute("pasteable", "true")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 95%; text-transform: uppercase;")
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return input
    End Function
End Class
End Namespace
