Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacy_erxlinking_aspx
    Inherits Global.Pharmacy_ErxLinking

    ''' <summary>
    ''' Creates the visible Search button inside the cancel-dispense dialog and stores it in the
    ''' page's btnCancelErxSerach field before returning it, so page code that uses the field gets
    ''' this same instance.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnCancelErxSerach() As Button
        Dim ctl As New Button()
        btnCancelErxSerach = ctl
        ' The theme skin is applied before the explicit settings below, so CssClass, Text and the
        ' other values set here win over any skin values.
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "btnCancelErxSerach"
        ctl.CssClass = "NewButton"
        ctl.Text = " Search"
        ctl.ToolTip = "Search"
        ' AccessKey renders as the HTML accesskey attribute, so the browser's access-key chord
        ' with E activates this button.
        ctl.AccessKey = "E"
        ' IAttributeAccessor writes the attribute name and value verbatim into the tag, bypassing
        ' the WebControl style collection; the width is relative to the containing element.
        CType(ctl, IAttributeAccessor).SetAttribute("Style", "margin-right: 40px; width: 30%;")
        Return ctl
    End Function

    ''' <summary>
    ''' Header template of rptDispenseCancel: the Repeater instantiates it once, above the items,
    ''' and it adds a single static markup block taken from the page's string resource rather than
    ''' an inline literal.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control128(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(54325, 1787, True))
    End Sub

    ''' <summary>
    ''' Builds the literal for the first column of each row. A DataBoundLiteralControl with two
    ''' static strings and one bound slot renders static 0, then bound 0, then static 1, so the
    ''' bound value sits between the two whitespace runs.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control133() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & "                                            ")
        literal.SetStaticString(1, "                                              " & vbCrLf & "                                        ")
        ' The value is filled in only when DataBinding fires, which happens when the Repeater is
        ' data-bound. Before that, only the static whitespace renders.
        AddHandler literal.DataBinding, AddressOf __DataBind__control133
        Return literal
    End Function

    ''' <summary>
    ''' Writes a 1-based row number into the literal. ItemIndex is 0 for the first data row, so rows
    ''' show 1, 2, 3 and so on.
    ''' </summary>
    Public Sub __DataBind__control133(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' The binding container of a literal inside an item template is the RepeaterItem. The cast
        ' throws InvalidCastException if this literal is ever placed in a different container.
        container = CType(literal.BindingContainer, RepeaterItem)
        ' Example: the third item has ItemIndex 2, so it renders "3". The number comes from item
        ' position, not from any data column, so it restarts at 1 on each bind.
        literal.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Wraps the row-number literal in a centred td cell; the literal becomes the cell's only
    ''' child.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control132() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        Dim literal As DataBoundLiteralControl = __BuildControl__control133()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    ''' <summary>
    ''' Builds the bound literal for the second column, which shows the row's bmd_date value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control135() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & "                                        ")
        literal.SetStaticString(1, "                                                     " & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control135
        Return literal
    End Function

    ''' <summary>
    ''' DataItem("bmd_date") is a late-bound default-member lookup. The row object must accept a
    ''' string key (as a DataRowView does), or binding fails at run time.
    ''' </summary>
    Public Sub __DataBind__control135(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, RepeaterItem)
        ' Convert.ToString turns Nothing or DBNull into an empty string, so a missing date gives
        ' an empty cell. A date value is formatted in the current thread culture, so the displayed
        ' format follows the server's culture settings.
        literal.SetDataBoundString(0, Convert.ToString(container.DataItem("bmd_date"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control134() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim literal As DataBoundLiteralControl = __BuildControl__control135()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control137() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, "  " & vbCrLf & "                                        ")
        literal.SetStaticString(1, "                                     " & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control137
        Return literal
    End Function

    ''' <summary>
    ''' Fills the third column with the row's bm_no value. It follows the same late-bound lookup and
    ''' empty-on-null rule as the date column.
    ''' </summary>
    Public Sub __DataBind__control137(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(container.DataItem("bm_no"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control136() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim literal As DataBoundLiteralControl = __BuildControl__control137()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control139() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & "                                         ")
        literal.SetStaticString(1, "                                       " & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control139
        Return literal
    End Function

    Public Sub __DataBind__control139(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, RepeaterItem)
        ' Fills the fourth column from pt_no. Nothing or DBNull renders as an empty cell.
        literal.SetDataBoundString(0, Convert.ToString(container.DataItem("pt_no"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control138() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim literal As DataBoundLiteralControl = __BuildControl__control139()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control141() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, "  " & vbCrLf & "                                         ")
        literal.SetStaticString(1, "                                       " & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control141
        Return literal
    End Function

    Public Sub __DataBind__control141(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, RepeaterItem)
        ' Fills the fifth column from hoc_ptname. The text is written into the literal as is, with
        ' no HTML encoding applied here.
        literal.SetDataBoundString(0, Convert.ToString(container.DataItem("hoc_ptname"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control140() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim literal As DataBoundLiteralControl = __BuildControl__control141()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control143() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, "  " & vbCrLf & "                                        ")
        literal.SetStaticString(1, "                                      " & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control143
        Return literal
    End Function

    Public Sub __DataBind__control143(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, RepeaterItem)
        ' Fills the sixth column from erxrefno, with the same empty-on-null behaviour.
        literal.SetDataBoundString(0, Convert.ToString(container.DataItem("erxrefno"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control142() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        Dim literal As DataBoundLiteralControl = __BuildControl__control143()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control145() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, "  " & vbCrLf & "                                          ")
        literal.SetStaticString(1, "                                    " & vbCrLf & "                                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control145
        Return literal
    End Function

    Public Sub __DataBind__control145(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, RepeaterItem)
        ' Fills the last column from bmn_netamt. A numeric value is formatted in the current
        ' culture, so its decimal separator follows the server's culture.
        literal.SetDataBoundString(0, Convert.ToString(container.DataItem("bmn_netamt"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control144() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        ' Right-aligns the amount cell through a raw style attribute, so amounts line up on the
        ' decimal side.
        CType(cell, IAttributeAccessor).SetAttribute("style", "text-align:right;")
        Dim literal As DataBoundLiteralControl = __BuildControl__control145()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(literal)
        Return cell
    End Function

    ''' <summary>
    ''' Adds the seven cells in a fixed order: row number, date, bm_no, pt_no, name, erxrefno,
    ''' amount. This order is the column order, so it must stay in step with the column headings
    ''' rendered by the header template.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control131(cells As HtmlTableCellCollection)
        Dim indexCell As HtmlTableCell = __BuildControl__control132()
        cells.Add(indexCell)
        Dim dateCell As HtmlTableCell = __BuildControl__control134()
        cells.Add(dateCell)
        Dim billCell As HtmlTableCell = __BuildControl__control136()
        cells.Add(billCell)
        Dim patientNoCell As HtmlTableCell = __BuildControl__control138()
        cells.Add(patientNoCell)
        Dim patientNameCell As HtmlTableCell = __BuildControl__control140()
        cells.Add(patientNameCell)
        Dim refNoCell As HtmlTableCell = __BuildControl__control142()
        cells.Add(refNoCell)
        Dim amountCell As HtmlTableCell = __BuildControl__control144()
        cells.Add(amountCell)
    End Sub

    ''' <summary>
    ''' Builds one table row per Repeater item. The Repeater calls the item template once for each
    ''' data row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control130() As HtmlTableRow
        Dim row As New HtmlTableRow()
        ' Setting TemplateControl to the page lets the row and its children resolve
        ' template-relative items against this page.
        row.TemplateControl = Me
        row.BgColor = "#f0efef"
        ' Every item gets a row with ID lstrow. Each RepeaterItem is a naming container, so the
        ' rendered client IDs still differ per item.
        row.ID = "lstrow"
        __BuildControl__control131(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Item template of rptDispenseCancel. Its children render in the order they are added: a
    ''' leading literal, the data row, then a trailing literal.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control129(container As Control)
        Dim row As HtmlTableRow
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <body>" & vbCrLf & "                                     "))
        row = __BuildControl__control130()
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                </body>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Footer template of rptDispenseCancel. It emits only a closing table tag, so the opening
    ''' table tag must be rendered earlier by markup ahead of the items.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control146(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Creates rptDispenseCancel and stores it in the page field. CompiledTemplateBuilder wraps
    ''' each build method, and the Repeater calls it per header, item and footer during binding.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrptDispenseCancel() As Repeater
        Dim ctl As New Repeater()
        rptDispenseCancel = ctl
        ctl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control128))
        ' Only the item template holds bound literals, so only item rows depend on the data
        ' source's column names.
        ctl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control129))
        ctl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control146))
        ctl.ID = "rptDispenseCancel"
        Return ctl
    End Function

    ''' <summary>
    ''' Creates the Refund &amp; Cancel button below the cancel-dispense list, with access key F and
    ''' layout set through a raw Style attribute.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnRefund() As Button
        Dim ctl As New Button()
        btnRefund = ctl
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "btnRefund"
        ctl.CssClass = "NewButton"
        ctl.Text = " Refund & Cancel"
        ctl.ToolTip = "Refund & Cancel"
        ctl.AccessKey = "F"
        CType(ctl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px;width: 14%;margin-top: 20px;margin-left: 40%;")
        ' This client script runs in the browser before the button's postback and changes the
        ' cursor on document.all[1] to a wait cursor; nothing shown here restores it.
        ctl.OnClientClick = "document.all[1].style.cursor = 'wait'"
        Return ctl
    End Function

    ''' <summary>
    ''' Builds the cancel-dispense dialog container, stores it in divCancelDispense and fills it
    ''' with, in order: static markup, the eRx reference text box, the Search button, more static
    ''' markup, the result Repeater, and the Refund button with its wrapping markup. Literal
    ''' fragments open and close HTML elements around the controls, so moving any add call breaks
    ''' the nesting of the rendered markup.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivCancelDispense() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divCancelDispense = div
        div.TemplateControl = Me
        div.ID = "divCancelDispense"
        CType(div, IAttributeAccessor).SetAttribute("title", "Prior Request")
        CType(div, IAttributeAccessor).SetAttribute("class", "erxCanceShow")
        ' The negative top margin, 88% height and overflow:auto make the dialog scroll its
        ' contents instead of growing the page.
        CType(div, IAttributeAccessor).SetAttribute("style", "margin-top: -38%;padding: 0px;box-sizing: border-box;height: 88%;overflow:auto;")
        Dim ctlRefNo As HtmlInputText
        Dim ctlSearch As Button
        Dim ctlRepeater As Repeater
        Dim ctlRefund As Button
        Dim parser As IParserAccessor = div
        ' Static markup from the page's string resource that comes before the reference-number
        ' text box.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(56112, 1001, True))
        ctlRefNo = __BuildControltxtErxRefNoCancel()
        parser.AddParsedSubObject(ctlRefNo)
        ' Closes the text box's td and opens a new td, so the text box and the Search button sit
        ' in neighbouring cells of one row.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                  "))
        ctlSearch = __BuildControlbtnCancelErxSerach()
        parser.AddParsedSubObject(ctlSearch)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(57113, 270, True))
        ctlRepeater = __BuildControlrptDispenseCancel()
        parser.AddParsedSubObject(ctlRepeater)
        ' Closes the scrolling div around the Repeater and opens a full-width table to hold the
        ' Refund button, which keeps the button outside the scrolled area.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div>" & vbCrLf & "                     <table width=""100%""><tr><td>  "))
        ctlRefund = __BuildControlbtnRefund()
        parser.AddParsedSubObject(ctlRefund)
        parser.AddParsedSubObject(New LiteralControl("  </td></tr> </table>  " & vbCrLf & "                    </div>" & vbCrLf & "               " & vbCrLf & "        "))
        Return div
    End Function

    ''' <summary>
    ''' Creates a hidden HTML button with a server-side id. Its ServerClick is named in the
    ''' AsyncPostBackTrigger built below.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnERXCancelDispense() As HtmlInputButton
        Dim ctl As New HtmlInputButton()
        btnERXCancelDispense = ctl
        ctl.TemplateControl = Me
        ' The button type stops this input from submitting the form by default, so a postback
        ' happens only through its server-click script.
        CType(ctl, IAttributeAccessor).SetAttribute("type", "button")
        ctl.ID = "btnERXCancelDispense"
        ' display:none keeps the button out of sight. Its click still runs when something invokes
        ' it.
        CType(ctl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctl
    End Function

    ''' <summary>
    ''' Creates a second hidden HTML button, btbindgrid, stored in the page field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtbindgrid() As HtmlInputButton
        Dim ctl As New HtmlInputButton()
        btbindgrid = ctl
        ctl.TemplateControl = Me
        ctl.ID = "btbindgrid"
        CType(ctl, IAttributeAccessor).SetAttribute("type", "button")
        ' The Value is the button's caption; it is not shown because the button is hidden.
        ctl.Value = "button"
        CType(ctl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctl
    End Function

    ''' <summary>
    ''' Builds the page's main content in render order: seven hidden server buttons, nine hidden
    ''' fields, the filter inputs (reference no, member ID, patient name, patient no, status,
    ''' insurance, date range), Search and Clear, the rptErx list, four action buttons, the two
    ''' dialog containers, and finally two hidden HTML buttons. Each helper also stores its control
    ''' in the matching page field, so handlers use these same instances.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(container As Control)
        Dim ctlAspsearchBtn As Button
        Dim ctlHidcurmonth, ctlHidcuryear, ctlHidrefno, ctlHidmemid, ctlHiddrslno, ctlHiderxupid, ctlHfptno As HtmlInputHidden
        Dim ctlTxterxrefno, ctlTxtmemid, ctlTxtPatientName As HtmlInputText
        Dim ctlAspsendPABtn As Button
        Dim ctlTxtPatientNo As HtmlInputText
        Dim ctlCmbStatus, ctlCmbInsurance As HtmlSelect
        Dim ctlTxtFromDate, ctlTxtToDate As HtmlInputText
        Dim ctlSearchBtn, ctlBtnClear As HtmlInputButton
        Dim ctlRptErx As Repeater
        Dim ctlGetnewAuthBtn, ctlExtErxBtn As HtmlInputButton
        Dim ctlAspdownloadERXBtn As Button
        Dim ctlRefreshBtn, ctlCancelDispensebtn As HtmlInputButton
        Dim ctlDivPriorRequest, ctlDivCancelDispense As HtmlGenericControl
        Dim ctlBtnERXCancelDispense, ctlBtbindgrid As HtmlInputButton
        Dim ctlAspupadetDispnBtn, ctlAspWaitngForAuthBtn, ctlAspremoveBtn, ctlBtnRefreshDownload As Button
        Dim ctlHidcurdate, ctlHidcurday As HtmlInputHidden
        Dim parser As IParserAccessor = container
        ' Literal controls carry the whitespace and markup between server controls; they are added
        ' in sequence because AddParsedSubObject appends to the container's child list.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "              "))
        ctlAspsearchBtn = __BuildControlaspsearchBtn()
        parser.AddParsedSubObject(ctlAspsearchBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              "))
        ctlAspsendPABtn = __BuildControlaspsendPABtn()
        parser.AddParsedSubObject(ctlAspsendPABtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              "))
        ctlAspdownloadERXBtn = __BuildControlaspdownloadERXBtn()
        parser.AddParsedSubObject(ctlAspdownloadERXBtn)
        parser.AddParsedSubObject(New LiteralControl("             " & vbCrLf & "              "))
        ctlAspupadetDispnBtn = __BuildControlaspupadetDispnBtn()
        parser.AddParsedSubObject(ctlAspupadetDispnBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              "))
        ctlAspWaitngForAuthBtn = __BuildControlaspWaitngForAuthBtn()
        parser.AddParsedSubObject(ctlAspWaitngForAuthBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              "))
        ctlAspremoveBtn = __BuildControlaspremoveBtn()
        parser.AddParsedSubObject(ctlAspremoveBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              "))
        ctlBtnRefreshDownload = __BuildControlbtnRefreshDownload()
        parser.AddParsedSubObject(ctlBtnRefreshDownload)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "    "))
        ' The hidden fields render as input type=hidden, so their Value goes to the browser and
        ' comes back on each postback.
        ctlHidcurdate = __BuildControlhidcurdate()
        parser.AddParsedSubObject(ctlHidcurdate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHidcurday = __BuildControlhidcurday()
        parser.AddParsedSubObject(ctlHidcurday)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHidcurmonth = __BuildControlhidcurmonth()
        parser.AddParsedSubObject(ctlHidcurmonth)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHidcuryear = __BuildControlhidcuryear()
        parser.AddParsedSubObject(ctlHidcuryear)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "     "))
        ctlHidrefno = __BuildControlhidrefno()
        parser.AddParsedSubObject(ctlHidrefno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHidmemid = __BuildControlhidmemid()
        parser.AddParsedSubObject(ctlHidmemid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlHiddrslno = __BuildControlhiddrslno()
        parser.AddParsedSubObject(ctlHiddrslno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     "))
        ctlHiderxupid = __BuildControlhiderxupid()
        parser.AddParsedSubObject(ctlHiderxupid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       "))
        ctlHfptno = __BuildControlhfptno()
        parser.AddParsedSubObject(ctlHfptno)
        ' Static markup from the page's string resource between the hidden fields and the eRx
        ' reference-number input.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(57383, 450, True))
        ctlTxterxrefno = __BuildControltxterxrefno()
        parser.AddParsedSubObject(ctlTxterxrefno)
        ' Closes the reference-number block and opens the Member ID block. Each input_div holds a
        ' caption paragraph followed by its input.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <!--input_div-->" & vbCrLf & "                           <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Member ID</p>" & vbCrLf & "                            "))
        ctlTxtmemid = __BuildControltxtmemid()
        parser.AddParsedSubObject(ctlTxtmemid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                         <!--input_div-->" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Patient Name</p>" & vbCrLf & "                            "))
        ctlTxtPatientName = __BuildControltxtPatientName()
        parser.AddParsedSubObject(ctlTxtPatientName)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(57833, 277, True))
        ctlTxtPatientNo = __BuildControltxtPatientNo()
        parser.AddParsedSubObject(ctlTxtPatientNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>                 " & vbCrLf & "                        <!--input_div-->" & vbCrLf & "                        <div class=""input_div marginp"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Status</p>" & vbCrLf & "                            "))
        ctlCmbStatus = __BuildControlcmbStatus()
        parser.AddParsedSubObject(ctlCmbStatus)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <!--input_div-->                     " & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Insurance</p>" & vbCrLf & "                            "))
        ctlCmbInsurance = __BuildControlcmbInsurance()
        parser.AddParsedSubObject(ctlCmbInsurance)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <!--input_div-->" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                From Date</p>" & vbCrLf & "                              "))
        ctlTxtFromDate = __BuildControltxtFromDate()
        parser.AddParsedSubObject(ctlTxtFromDate)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(58110, 274, True))
        ctlTxtToDate = __BuildControltxtToDate()
        parser.AddParsedSubObject(ctlTxtToDate)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(58384, 357, True))
        ctlSearchBtn = __BuildControlsearchBtn()
        parser.AddParsedSubObject(ctlSearchBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        " & vbCrLf & "                        <div style=""margin-top:28px;width:0%"">" & vbCrLf & "                            "))
        ctlBtnClear = __BuildControlbtnClear()
        parser.AddParsedSubObject(ctlBtnClear)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(58741, 274, True))
        ' The main result Repeater, rptErx, sits between two blocks of static resource markup that
        ' surround it.
        ctlRptErx = __BuildControlrptErx()
        parser.AddParsedSubObject(ctlRptErx)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59015, 425, True))
        ctlGetnewAuthBtn = __BuildControlGetnewAuthBtn()
        parser.AddParsedSubObject(ctlGetnewAuthBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        ctlExtErxBtn = __BuildControlExtErxBtn()
        parser.AddParsedSubObject(ctlExtErxBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        ctlRefreshBtn = __BuildControlRefreshBtn()
        parser.AddParsedSubObject(ctlRefreshBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        ctlCancelDispensebtn = __BuildControlCancelDispensebtn()
        parser.AddParsedSubObject(ctlCancelDispensebtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                " & vbCrLf & "                " & vbCrLf & "            " & vbCrLf & "        "))
        ' The dialog containers come after the closing markup of the main panel, so they render
        ' outside it as siblings.
        ctlDivPriorRequest = __BuildControldivPriorRequest()
        parser.AddParsedSubObject(ctlDivPriorRequest)
        parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "        " & vbCrLf & "         "))
        ctlDivCancelDispense = __BuildControldivCancelDispense()
        parser.AddParsedSubObject(ctlDivCancelDispense)
        ' Static resource markup placed between the cancel-dispense dialog and the two hidden HTML
        ' buttons.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59440, 401, True))
        ctlBtnERXCancelDispense = __BuildControlbtnERXCancelDispense()
        parser.AddParsedSubObject(ctlBtnERXCancelDispense)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                   "))
        ctlBtbindgrid = __BuildControlbtbindgrid()
        parser.AddParsedSubObject(ctlBtbindgrid)
        parser.AddParsedSubObject(New LiteralControl("    " & vbCrLf & "            "))
    End Sub

    ''' <summary>
    ''' Returns a trigger that turns the ServerClick of btnERXCancelDispense into an asynchronous
    ''' partial postback of the UpdatePanel that holds the trigger. ControlID must equal the ID set
    ''' when that button is built; if either is renamed alone, the trigger no longer finds its
    ''' control at run time.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control148() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnERXCancelDispense"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' Creates the hidcurdate hidden field and stores it in its page field. The helpers for
    ''' hidcurday, hidcurmonth, hidcuryear, hidrefno, hidmemid, hiddrslno, hiderxupid and hfptno
    ''' below follow the same pattern, differing only in field and ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidcurdate() As HtmlInputHidden
        Dim ctl As New HtmlInputHidden()
        hidcurdate = ctl
        ctl.TemplateControl = Me
        CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hidcurdate"
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidcurday() As HtmlInputHidden
        Dim ctl As New HtmlInputHidden()
        hidcurday = ctl
        ctl.TemplateControl = Me
        CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hidcurday"
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidcurmonth() As HtmlInputHidden
        Dim ctl As New HtmlInputHidden()
        hidcurmonth = ctl
        ctl.TemplateControl = Me
        CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hidcurmonth"
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidcuryear() As HtmlInputHidden
        Dim ctl As New HtmlInputHidden()
        hidcuryear = ctl
        ctl.TemplateControl = Me
        CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hidcuryear"
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidrefno() As HtmlInputHidden
        Dim ctl As New HtmlInputHidden()
        hidrefno = ctl
        ctl.TemplateControl = Me
        CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hidrefno"
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidmemid() As HtmlInputHidden
        Dim ctl As New HtmlInputHidden()
        hidmemid = ctl
        ctl.TemplateControl = Me
        CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hidmemid"
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhiddrslno() As HtmlInputHidden
        Dim ctl As New HtmlInputHidden()
        hiddrslno = ctl
        ctl.TemplateControl = Me
        CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hiddrslno"
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhiderxupid() As HtmlInputHidden
        Dim ctl As New HtmlInputHidden()
        hiderxupid = ctl
        ctl.TemplateControl = Me
        CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hiderxupid"
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhfptno() As HtmlInputHidden
        Dim ctl As New HtmlInputHidden()
        hfptno = ctl
        ctl.TemplateControl = Me
        CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctl.ID = "hfptno"
        Return ctl
    End Function

    ''' <summary>
    ''' Creates the eRx reference-number filter box and stores it in the txterxrefno field; ID and
    ''' Name are identical, so the posted form key matches the ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxterxrefno() As HtmlInputText
        Dim ctl As New HtmlInputText()
        txterxrefno = ctl
        ctl.TemplateControl = Me
        CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
        ctl.ID = "txterxrefno"
        ctl.Name = "txterxrefno"
        CType(ctl, IAttributeAccessor).SetAttribute("class", "input_single ")
        ' MaxLength renders as the HTML maxlength attribute, which limits typing in the browser
        ' only; the server still gets whatever value is posted.
        ctl.MaxLength = 10
        ctl.Value = ""
        CType(ctl, IAttributeAccessor).SetAttribute("placeholder", "Erx Ref No")
        Return ctl
    End Function

    ''' <summary>
    ''' Creates the Member ID box. No type or MaxLength is set, so it renders as a plain text input
    ''' with no length limit.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtmemid() As HtmlInputText
        Dim ctl As New HtmlInputText()
        txtmemid = ctl
        ctl.TemplateControl = Me
        ctl.ID = "txtmemid"
        ctl.Name = "txtmemid"
        CType(ctl, IAttributeAccessor).SetAttribute("class", "input_single")
        CType(ctl, IAttributeAccessor).SetAttribute("placeholder", "Member ID")
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtPatientName() As HtmlInputText
        Dim ctl As New HtmlInputText()
        txtPatientName = ctl
        ctl.TemplateControl = Me
        CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
        ctl.ID = "txtPatientName"
        ctl.Name = "txtPatientName"
        CType(ctl, IAttributeAccessor).SetAttribute("class", "input_single")
        ' MaxLength 100 applies in the browser only.
        ctl.MaxLength = 100
        ctl.Value = ""
        CType(ctl, IAttributeAccessor).SetAttribute("placeholder", "Patient Name")
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtPatientNo() As HtmlInputText
        Dim ctl As New HtmlInputText()
        txtPatientNo = ctl
        ctl.TemplateControl = Me
        CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
        ctl.ID = "txtPatientNo"
        ctl.Name = "txtPatientNo"
        CType(ctl, IAttributeAccessor).SetAttribute("class", "input_single")
        ctl.MaxLength = 100
        CType(ctl, IAttributeAccessor).SetAttribute("placeholder", "Patient ID")
        ctl.Value = ""
        Return ctl
    End Function

    ''' <summary>
    ''' Creates the Status drop-down and stores it in cmbStatus. Each option's text and value are
    ''' the same string, so the value read on postback is exactly the displayed wording.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlcmbStatus() As HtmlSelect
        Dim ctl As New HtmlSelect()
        cmbStatus = ctl
        ctl.TemplateControl = Me
        ctl.ID = "cmbStatus"
        ctl.Name = "cmbStatus"
        CType(ctl, IAttributeAccessor).SetAttribute("class", "input_single W93")
        CType(ctl, IAttributeAccessor).SetAttribute("placeholder", "Status")
        Dim parser As IParserAccessor = ctl
        ' No option is marked selected, so the first option, empty text and empty value, is the
        ' default and the form posts an empty status.
        parser.AddParsedSubObject(New ListItem("", ""))
        parser.AddParsedSubObject(New ListItem("Bill Now", "Bill Now"))
        parser.AddParsedSubObject(New ListItem("Download eRx", "Download eRx"))
        parser.AddParsedSubObject(New ListItem("Send P.A. Req.", "Send P.A. Req."))
        parser.AddParsedSubObject(New ListItem("Update Dispense", "Update Dispense"))
        parser.AddParsedSubObject(New ListItem("Waiting for Auth", "Waiting for Auth"))
        Return ctl
    End Function

    ''' <summary>
    ''' Creates a hidden server button. With UseSubmitBehavior False it renders as input type=button
    ''' and posts back through the page's __doPostBack script, so its Click event fires only when
    ''' that script runs. The five helpers below build aspsendPABtn, aspdownloadERXBtn,
    ''' aspupadetDispnBtn, aspWaitngForAuthBtn and aspremoveBtn the same way.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlaspsearchBtn() As Button
        Dim ctl As New Button()
        aspsearchBtn = ctl
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "aspsearchBtn"
        CType(ctl, IAttributeAccessor).SetAttribute("Style", "display: none")
        ctl.UseSubmitBehavior = False
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlaspsendPABtn() As Button
        Dim ctl As New Button()
        aspsendPABtn = ctl
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "aspsendPABtn"
        CType(ctl, IAttributeAccessor).SetAttribute("Style", "display: none")
        ctl.UseSubmitBehavior = False
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlaspdownloadERXBtn() As Button
        Dim ctl As New Button()
        aspdownloadERXBtn = ctl
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "aspdownloadERXBtn"
        CType(ctl, IAttributeAccessor).SetAttribute("Style", "display: none")
        ctl.UseSubmitBehavior = False
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlaspupadetDispnBtn() As Button
        Dim ctl As New Button()
        aspupadetDispnBtn = ctl
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "aspupadetDispnBtn"
        CType(ctl, IAttributeAccessor).SetAttribute("Style", "display: none")
        ctl.UseSubmitBehavior = False
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlaspWaitngForAuthBtn() As Button
        Dim ctl As New Button()
        aspWaitngForAuthBtn = ctl
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "aspWaitngForAuthBtn"
        CType(ctl, IAttributeAccessor).SetAttribute("Style", "display: none")
        ctl.UseSubmitBehavior = False
        Return ctl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlaspremoveBtn() As Button
        Dim ctl As New Button()
        aspremoveBtn = ctl
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "aspremoveBtn"
        CType(ctl, IAttributeAccessor).SetAttribute("Style", "display: none")
        ctl.UseSubmitBehavior = False
        Return ctl
    End Function

    ''' <summary>
    ''' Same hidden non-submit pattern for btnRefreshDownload. Its display:none comes from the raw
    ''' Style attribute, so the button is still rendered into the page.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnRefreshDownload() As Button
        Dim ctl As New Button()
        btnRefreshDownload = ctl
        ctl.ApplyStyleSheetSkin(Me)
        ctl.ID = "btnRefreshDownload"
        CType(ctl, IAttributeAccessor).SetAttribute("Style", "display: none")
        ctl.UseSubmitBehavior = False
        Return ctl
    End Function

End Class
End Namespace
