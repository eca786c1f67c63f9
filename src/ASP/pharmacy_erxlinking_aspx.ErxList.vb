Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacy_erxlinking_aspx
    Inherits Global.Pharmacy_ErxLinking

    ''' <summary>
    ''' Builds the insurance drop-down and stores it in the page's cmbInsurance field before setting
    ''' anything else, so page code that reads the selection sees this exact instance. Name and ID
    ''' are both "cmbInsurance", so the posted form key and the server control ID match. Class and
    ''' placeholder go out as raw HTML attributes through IAttributeAccessor rather than typed
    ''' properties.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbInsurance() As HtmlSelect
        Dim ctrl As HtmlSelect = New HtmlSelect()
        Me.cmbInsurance = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single W93")
        ctrl.Name = "cmbInsurance"
        ctrl.ID = "cmbInsurance"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Insurance")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the "From Date" text box and stores it in txtFromDate. It shares the "datefortxt"
    ''' class with txtToDate, so styling or script aimed at that class affects both date boxes
    ''' together; keep the class on both if either is renamed.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtFromDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtFromDate = ctrl
        ctrl.TemplateControl = Me
        ' The type attribute is written explicitly as a raw attribute, so the rendered tag always
        ' carries type="text".
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single datefortxt")
        ctrl.Name = "txtFromDate"
        ctrl.ID = "txtFromDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "From Date")
        Return ctrl
    End Function

    ''' <summary>
    ''' Mirror of the From Date builder for the end of the range; only the field, Name/ID and
    ''' placeholder differ.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtToDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtToDate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single datefortxt")
        ctrl.Name = "txtToDate"
        ctrl.ID = "txtToDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "To Date")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the search button with type "button", so clicking it does not submit the form on its
    ''' own; any search action must come from script bound to the "searchBtn" ID. The caption
    ''' "[Alt+R]" advertises the same letter as the accesskey attribute, so change both together.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlsearchBtn() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.searchBtn = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "searchBtn"
        ctrl.Value = "Search[Alt+R]"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:100px")
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "R")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the clear button with the same pattern as searchBtn; its caption and accesskey both
    ''' use "C" and must stay in step. It uses min-width rather than a fixed width, so a longer
    ''' caption can widen it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnClear() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnClear = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnClear"
        ctrl.Value = "Clear[Alt+C]"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "min-width:100px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "C")
        Return ctrl
    End Function

    ''' <summary>
    ''' Header template for rptErx: adds one literal whose text is read from the page's resource
    ''' block instead of an inline string. The footer template writes only the closing
    ''' &lt;/table&gt;, so this header markup and the footer must stay matched.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(47622, 2023, True))
    End Sub

    ''' <summary>
    ''' First piece of each repeated row. A DataBoundLiteralControl(2, 1) holds two static strings
    ''' and one data-bound slot and renders them interleaved: static 0, bound 0, static 1. That
    ''' output is the row start and the serial-number label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                <body>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                          <td style=""width: 2%;"">" & vbCrLf & "                                     <label id=""rptErxtblSLNO"">")
        ctrl.SetStaticString(1, "</label>" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control20
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the serial-number slot. ItemIndex is zero-based within the repeater's items, so adding
    ''' 1 gives a 1-based number: the first row (index 0) shows "1" and the tenth (index 9) shows
    ''' "10".
    ''' </summary>
    Public Sub __DataBind__control20(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' BindingContainer is the RepeaterItem only because this control lives in the item
        ' template; moving it elsewhere makes the cast fail at bind time.
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Per-row hidden input carrying the row's ERXUPID. Every row uses the ID "hidrptupID", which
    ''' works because each RepeaterItem is a naming container, so page code reaches a row's copy
    ''' through that item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidrptupID"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control21
        Return ctrl
    End Function

    ''' <summary>
    ''' DataItem is indexed by column name through late binding, so the bound source must expose a
    ''' name indexer (a DataRowView does), and a missing column fails during binding. A DBNull value
    ''' turns into an empty string through Convert.ToString.
    ''' </summary>
    Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("ERXUPID"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Per-row hidden input "hfRequestCancel", filled from the DRC_CANCEL column during binding.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hfRequestCancel"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control22
        Return ctrl
    End Function

    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("DRC_CANCEL"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Middle block of the row: five static strings around four bound slots, rendered static 0,
    ''' bound 0, static 1 … bound 3, static 4. It closes the serial cell and writes the patient
    ''' number, date, patient name and doctor cells. The doctor cell is left open so the next hidden
    ''' input lands inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(5, 4)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 7%; "">" & vbCrLf & "                                      " & vbCrLf & "                                          <label id=""rptErxtblptno""> ")
        ctrl.SetStaticString(1, "</label>" & vbCrLf & "                                        </td>                                  " & vbCrLf & "                                        <td style=""width: 13%;"">" & vbCrLf & "                                          <label id=""rptErxtblrqdate"">")
        ctrl.SetStaticString(2, "</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 20%;"">" & vbCrLf & "                                         <label id=""rptErxtblptname"" class=""spnPatientName"">")
        ctrl.SetStaticString(3, "</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 20%;"">" & vbCrLf & "                                    <label id=""rptErxtbldoctor"">")
        ctrl.SetStaticString(4, " </label>" & vbCrLf & "                                     ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control23
        Return ctrl
    End Function

    Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' IIf evaluates both branches, so PT_NO is read even when it is DBNull. The DBNull test
        ' makes a missing patient number render as an empty label.
        target.SetDataBoundString(0, Convert.ToString(IIf(IsDBNull(Container.DataItem("PT_NO")), "", Container.DataItem("PT_NO")), CultureInfo.CurrentCulture))
        ' Formats TRANSDATE on a 12-hour clock with an AM/PM designator from the current culture.
        ' For example, a time of 14:05:09 shows as "02:05:09 PM". A value that isn't a date type
        ' ignores the pattern and prints its plain ToString.
        target.SetDataBoundString(1, Convert.ToString(String.Format("{0:dd/MM/yyyy hh:mm:ss tt}", Container.DataItem("TRANSDATE")), CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(Container.DataItem("PTC_PTNAME"), CultureInfo.CurrentCulture))
        ' Unlike the other slots, this one uses Eval, which resolves DOC_NAME against the data
        ' item currently being bound. The "Dr." prefix is always added, so an empty name still
        ' shows "Dr.".
        target.SetDataBoundString(3, Convert.ToString(String.Format("Dr.{0}", Eval("DOC_NAME")), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Hidden input holding the row's DO_CODE. Because the preceding literal leaves the doctor cell
    ''' open, this value sits inside that cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "rptErxhiddoCode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control24
        Return ctrl
    End Function

    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("DO_CODE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Closes the doctor cell and writes the eRx reference and member ID cells: three static
    ''' strings around two bound slots. The member ID cell is left open for the hidrptdrslno input
    ''' that follows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>     " & vbCrLf & "                                         <td style=""width: 10%;"">" & vbCrLf & "                                    <label id=""rptErxtblerxrefno"">")
        ctrl.SetStaticString(1, "</label>" & vbCrLf & "                                        </td>     " & vbCrLf & "                                         <td style=""width: 10%;"">" & vbCrLf & "                                    <label id=""rptErxtblmemid"">")
        ctrl.SetStaticString(2, "</label>" & vbCrLf & "                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control25
        Return ctrl
    End Function

    Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(Container.DataItem("ERXREFNO"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(Container.DataItem("MEMBERID"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Hidden input "hidrptdrslno", filled from the drslno column of the row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidrptdrslno"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control26
        Return ctrl
    End Function

    Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("drslno"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Last block of the row: closes the member ID cell, then opens the action cell and the
    ''' edit-icon cell around two bound slots. It ends with an empty final cell and the closing row
    ''' tags.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        </td>     " & vbCrLf & "                                         <td style=""width: 18%;"">" & vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                        </td> " & vbCrLf & "                                          <td  class ='btnclass'>" & vbCrLf & "                                    ")
        ctrl.SetStaticString(2, vbCrLf & "                                        </td> " & vbCrLf & "                                         <td class ='btnclass'>" & vbCrLf & "                                    " & vbCrLf & "                                        </td>                                          " & vbCrLf & "                                    </tr>" & vbCrLf & "                                </body>" & vbCrLf & "                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control27
        Return ctrl
    End Function

    Public Sub __DataBind__control27(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Chooses the action button from CURRENT_STAT by exact match against five captions. Each
        ' match writes a button with that caption and its own background colour. "Bill Now" also
        ' adds a remove image, and any other status leaves the cell empty. The nested IIf calls
        ' evaluate every comparison and every string for each row. The chosen string is written
        ' into the row as markup, not as text.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("CURRENT_STAT") = "Bill Now",
            "<input runat='server' type='button' value='Bill Now' id='rptErxtblnxtact' class='NewButton' style='background:#FF3333 !important; width:120px'></input>  <img alt='' src='../Img/Clear.png' runat='server' id='removeBtn' style='margin-left:5px; vertical-align: middle' /> ",
            IIf(Container.DataItem("CURRENT_STAT") = "Download eRx",
                "<input runat='server' type='button' value='Download eRx' id='rptErxtblnxtact' class='NewButton' style='background:#00B8F5 !important; width:120px'></input>",
                IIf(Container.DataItem("CURRENT_STAT") = "Send P.A. Req.",
                    "<input runat='server' type='button' value='Send P.A. Req.' id='rptErxtblnxtact' class='NewButton' style='background:#A8AF42 !important; width:120px'></input>",
                    IIf(Container.DataItem("CURRENT_STAT") = "Update Dispense",
                        "<input runat='server' type='button' value='Update Dispense' id='rptErxtblnxtact' class='NewButton' style='background:#FF9470 !important; width:120px'></input>",
                        IIf(Container.DataItem("CURRENT_STAT") = "Waiting for Auth",
                            "<input runat='server' type='button' value='Waiting for Auth' id='rptErxtblnxtact' class='NewButton' style='background:#FFE770 !important; width:120px'></input>",
                            ""))))), CultureInfo.CurrentCulture))
        ' Only rows whose status is "Send P.A. Req." get the edit icon; every other row gets a
        ' single space, so the cell still renders.
        target.SetDataBoundString(1, Convert.ToString(IIf(Container.DataItem("CURRENT_STAT") = "Send P.A. Req.", "<img id='btnView' src='../img/Edit.png' CssClass ='btnclass'  alt='' title='Edit' />", " "), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Item template: called once per data row to build that row's controls. Each
    ''' AddParsedSubObject call appends in render order, so the literals' partial tags and the
    ''' hidden inputs join into one table row. Reordering these calls puts the hidden inputs in the
    ''' wrong cells or breaks the row markup. The per-row controls are not stored in page fields,
    ''' because each item gets its own set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As Control)
        Dim slNoLiteral As DataBoundLiteralControl = Me.__BuildControl__control20()
        Dim upIdHidden As HtmlInputHidden
        Dim requestCancelHidden As HtmlInputHidden
        Dim patientLiteral As DataBoundLiteralControl
        Dim doctorCodeHidden As HtmlInputHidden
        Dim referenceLiteral As DataBoundLiteralControl
        Dim drSlNoHidden As HtmlInputHidden
        Dim actionLiteral As DataBoundLiteralControl
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(slNoLiteral)
        upIdHidden = Me.__BuildControl__control21()
        parser.AddParsedSubObject(upIdHidden)
        ' Whitespace only, placed between the two hidden inputs; it has no effect on the values.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         "))
        requestCancelHidden = Me.__BuildControl__control22()
        parser.AddParsedSubObject(requestCancelHidden)
        patientLiteral = Me.__BuildControl__control23()
        parser.AddParsedSubObject(patientLiteral)
        doctorCodeHidden = Me.__BuildControl__control24()
        parser.AddParsedSubObject(doctorCodeHidden)
        referenceLiteral = Me.__BuildControl__control25()
        parser.AddParsedSubObject(referenceLiteral)
        drSlNoHidden = Me.__BuildControl__control26()
        parser.AddParsedSubObject(drSlNoHidden)
        actionLiteral = Me.__BuildControl__control27()
        parser.AddParsedSubObject(actionLiteral)
    End Sub

    ''' <summary>
    ''' Footer template: emits the closing &lt;/table&gt; once after all rows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Builds the repeater and stores it in rptErx. The three templates wrap builder methods that
    ''' run when the repeater binds: the header and footer once each, and the item template once per
    ''' data row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptErx() As Repeater
        Dim ctrl As Repeater = New Repeater()
        Me.rptErx = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control18))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control28))
        ctrl.ID = "rptErx"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the "Get New Auth." button, stored in GetnewAuthBtn. It has type "button" and no
    ''' accesskey, so any action it takes comes from script bound to its ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlGetnewAuthBtn() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.GetnewAuthBtn = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "GetnewAuthBtn"
        ctrl.Value = "Get New Auth."
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:105px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return ctrl
    End Function

    ''' <summary>
    ''' Same shape as GetnewAuthBtn, stored in ExtErxBtn with the caption "External ERX" and the
    ''' same fixed width.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlExtErxBtn() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.ExtErxBtn = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "ExtErxBtn"
        ctrl.Value = "External ERX"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:105px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return ctrl
    End Function

    ''' <summary>
    ''' Same shape again, stored in RefreshBtn; the shared 105px width and NewButton class keep
    ''' these action buttons uniform.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRefreshBtn() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.RefreshBtn = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "RefreshBtn"
        ctrl.Value = "Refresh"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:105px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return ctrl
    End Function

    ''' <summary>
    ''' Same shape, stored in CancelDispensebtn with the caption "Cancel Dispense".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCancelDispensebtn() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.CancelDispensebtn = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "CancelDispensebtn"
        ctrl.Value = "Cancel Dispense"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:105px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return ctrl
    End Function

    ''' <summary>
    ''' Label cell "Patient ID". It has no ID and no field, so page code cannot reach it by name;
    ''' nowrap keeps the caption on one line.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As HtmlTableCell
        Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%; white-space: nowrap;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Patient ID" & vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the patient number box and stores it in txtPatNo. The uppercase text-transform
    ''' changes only how the text looks, so the posted value keeps the case the user typed.
    ''' autocomplete="off" turns off browser suggestions for this field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtPatNo() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtPatNo = ctrl
        ctrl.Name = "txtPatNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPatNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%; text-transform: uppercase;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function
End Class
End Namespace
