Namespace ASP
Partial Public Class pharmacy_erxlinking_aspx
    Inherits Global.Pharmacy_ErxLinking

    ''' <summary>
    ''' Shared by every instance of the page. FrameworkInitialize passes it to
    ''' SetStringResourcePointer before the tree is built. Each CreateResourceBasedLiteralControl
    ''' call then copies its text out of it by start offset and length, such as the (59841, 924)
    ''' header of rptAllergicMed.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Shared list of file dependencies that FrameworkInitialize hands to
    ''' AddWrappedFileDependencies on each request, once the control tree is complete.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Builds the async trigger that lets a ServerClick on the control with ID btbindgrid refresh
    ''' UpdatePanel1 without a full postback. ControlID is a plain string that is matched only when
    ''' the panel resolves its triggers, so renaming that control's ID breaks the link with no
    ''' compile error.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control149() As System.Web.UI.AsyncPostBackTrigger
        Dim trigger As New System.Web.UI.AsyncPostBackTrigger()
        trigger.ControlID = "btbindgrid"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    ''' <summary>
    ''' Fills UpdatePanel1's trigger list, first with the trigger from __BuildControl__control148
    ''' and then with the btbindgrid one. When either event fires, the postback is asynchronous and
    ''' UpdatePanel1's content is re-rendered.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control147(ByVal __ctrl As System.Web.UI.UpdatePanelTriggerCollection)
        Dim cancelDispenseTrigger As System.Web.UI.AsyncPostBackTrigger = __BuildControl__control148()
        __ctrl.Add(cancelDispenseTrigger)
        Dim bindGridTrigger As System.Web.UI.AsyncPostBackTrigger = __BuildControl__control149()
        __ctrl.Add(bindGridTrigger)
    End Sub

    ''' <summary>
    ''' Creates UpdatePanel1 and stores it in the page field at once, so code-behind works on this
    ''' same instance. The ContentTemplate only records __BuildControl__control11 as a delegate, and
    ''' the panel runs it when it instantiates its template, not here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As System.Web.UI.UpdatePanel
        Dim panel As New System.Web.UI.UpdatePanel()
        UpdatePanel1 = panel
        panel.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control11))
        panel.ID = "UpdatePanel1"
        __BuildControl__control147(panel.Triggers)
        Return panel
    End Function

    ''' <summary>
    ''' Header template of rptAllergicMed, made of one resource-based literal. The footer
    ''' (__BuildControl__control154) writes the closing &lt;/table&gt;, so header, rows and footer
    ''' must stay balanced whenever the markup is edited.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control151(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59841, 924, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control153() As System.Web.UI.DataBoundLiteralControl
        ' The constructor counts are 5 static strings and 4 data-bound slots, rendered interleaved
        ' as static 0, bound 0, static 1, and so on to bound 3 and static 4. Each allergy row is
        ' therefore <tr>, a cell with the row number, cells with the lblMedDesc, lblGenDesc and
        ' lblotherallergy labels, then </tr>. Adding a column means raising both counts and
        ' keeping the slot indexes in step.
        Dim literal As New System.Web.UI.DataBoundLiteralControl(5, 4)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td class=""TAL"">" & vbCrLf & "                                            ")
        literal.SetStaticString(1, vbCrLf & "                                        </td>                                       " & vbCrLf & "                                        <td class=""TAL"">" & vbCrLf & "                                            <label id=""lblMedDesc"">")
        literal.SetStaticString(2, "</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""TAL"">" & vbCrLf & "                                            <label id=""lblGenDesc"">")
        literal.SetStaticString(3, "</label>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""TAL"">" & vbCrLf & "                                            <label id=""lblotherallergy"">")
        literal.SetStaticString(4, "</label>" & vbCrLf & "                                        </td>                                       " & vbCrLf & "                                    </tr>" & vbCrLf & "                            ")
        ' Runs once per RepeaterItem when the repeater is data-bound, and fills the four slots of
        ' that item's own literal.
        AddHandler literal.DataBinding, AddressOf __DataBind__control153
        Return literal
    End Function

    Public Sub __DataBind__control153(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim literal As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim container As System.Web.UI.WebControls.RepeaterItem = CType(literal.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' BindingContainer is the RepeaterItem that instantiated this literal, and ItemIndex
        ' counts from zero, so the first allergy row shows 1 and the third shows 3.
        literal.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        ' DataItem is indexed late-bound by column name, so the bound source must expose meddesc,
        ' gen_desc and otherallergy or binding fails at run time. A DBNull value converts to an
        ' empty string and leaves the label blank.
        literal.SetDataBoundString(1, System.Convert.ToString(container.DataItem("meddesc"), System.Globalization.CultureInfo.CurrentCulture))
        literal.SetDataBoundString(2, System.Convert.ToString(container.DataItem("gen_desc"), System.Globalization.CultureInfo.CurrentCulture))
        literal.SetDataBoundString(3, System.Convert.ToString(container.DataItem("otherallergy"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Item template that runs once per RepeaterItem, so each row gets its own literal and its own
    ''' DataBinding handler.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control152(ByVal __ctrl As System.Web.UI.Control)
        Dim literal As System.Web.UI.DataBoundLiteralControl = __BuildControl__control153()
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control154(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Builds rptAllergicMed and stores it in the page field. No data source is set here, so the
    ''' repeater writes item rows only after it is bound, and an empty source writes just the header
    ''' and footer.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptAllergicMed() As System.Web.UI.WebControls.Repeater
        Dim repeater As New System.Web.UI.WebControls.Repeater()
        rptAllergicMed = repeater
        repeater.TemplateControl = Me
        repeater.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control151))
        repeater.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control152))
        repeater.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control154))
        repeater.ID = "rptAllergicMed"
        Return repeater
    End Function

    ''' <summary>
    ''' Builds btAllergicMed. Because it is hidden with display:none, it can only be clicked from
    ''' script. Its ServerClick is UpdatePanel4's async trigger (__BuildControl__control156), so
    ''' such a click refreshes the allergy list without reloading the page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtAllergicMed() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim button As New System.Web.UI.HtmlControls.HtmlInputButton()
        btAllergicMed = button
        button.TemplateControl = Me
        button.ID = "btAllergicMed"
        CType(button, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        button.Value = "button"
        CType(button, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return button
    End Function

    ''' <summary>
    ''' Content of UpdatePanel4: a div fixed at 125px high that scrolls vertically around
    ''' rptAllergicMed, followed by the hidden btAllergicMed. Both sit inside the panel, so a
    ''' partial refresh re-renders the list and the button together.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control150(ByVal __ctrl As System.Web.UI.Control)
        Dim repeater As System.Web.UI.WebControls.Repeater
        Dim button As System.Web.UI.HtmlControls.HtmlInputButton
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("                " & vbCrLf & "                    <div style=""max-height: 125px; min-height: 125px; overflow-y: auto;"">" & vbCrLf & "                        "))
        repeater = __BuildControlrptAllergicMed()
        parser.AddParsedSubObject(repeater)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    </div>    " & vbCrLf & "                     "))
        button = __BuildControlbtAllergicMed()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("              " & vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' Links btAllergicMed's ServerClick to UpdatePanel4 by ID string, in the same way that the
    ''' btbindgrid trigger serves UpdatePanel1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control156() As System.Web.UI.AsyncPostBackTrigger
        Dim trigger As New System.Web.UI.AsyncPostBackTrigger()
        trigger.ControlID = "btAllergicMed"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control155(ByVal __ctrl As System.Web.UI.UpdatePanelTriggerCollection)
        Dim trigger As System.Web.UI.AsyncPostBackTrigger = __BuildControl__control156()
        __ctrl.Add(trigger)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel4() As System.Web.UI.UpdatePanel
        Dim panel As New System.Web.UI.UpdatePanel()
        UpdatePanel4 = panel
        panel.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control150))
        panel.ID = "UpdatePanel4"
        __BuildControl__control155(panel.Triggers)
        Return panel
    End Function

    ''' <summary>
    ''' Builds divAllergicMedicine, the container titled Allergy Details that holds UpdatePanel4. It
    ''' starts with display: none, so the allergy list stays invisible until its style changes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivAllergicMedicine() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim div As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        divAllergicMedicine = div
        div.ID = "divAllergicMedicine"
        CType(div, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Allergy Details")
        CType(div, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none")
        Dim panel As System.Web.UI.UpdatePanel
        Dim parser As System.Web.UI.IParserAccessor = div
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        panel = __BuildControlUpdatePanel4()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        "))
        Return div
    End Function

    ''' <summary>
    ''' Builds priorauthstat, a hidden iframe that holds only whitespace; no src is set in this
    ''' builder, and extErxFrame below has the same shape.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpriorauthstat() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim frame As New System.Web.UI.HtmlControls.HtmlGenericControl("iframe")
        priorauthstat = frame
        frame.ID = "priorauthstat"
        CType(frame, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display:none")
        Dim parser As System.Web.UI.IParserAccessor = frame
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        Return frame
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlextErxFrame() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim frame As New System.Web.UI.HtmlControls.HtmlGenericControl("iframe")
        extErxFrame = frame
        frame.ID = "extErxFrame"
        CType(frame, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display:none")
        Dim parser As System.Web.UI.IParserAccessor = frame
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        Return frame
    End Function

    ''' <summary>
    ''' Assembles form1 in render order: ScriptManager1, a resource-based literal, UpdatePanel1,
    ''' closing markup, divAllergicMedicine, the two iframes and divLoading. ScriptManager1 must
    ''' come before any UpdatePanel in the tree, because an UpdatePanel needs a ScriptManager
    ''' already on the page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
        Dim form As New System.Web.UI.HtmlControls.HtmlForm()
        form1 = form
        form.ID = "form1"
        Dim scriptManager As System.Web.UI.ScriptManager
        Dim panel As System.Web.UI.UpdatePanel
        Dim allergyDiv, priorAuthFrame, erxFrame As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim parser As System.Web.UI.IParserAccessor = form
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "    " & vbCrLf & vbCrLf & "    "))
        scriptManager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(60765, 568, True))
        panel = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(panel)
        ' This literal emits a bare </div> that matches a div opened in the markup placed before
        ' UpdatePanel1, so editing either side alone leaves the page unbalanced.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "        " & vbCrLf & "    </div>" & vbCrLf & "      " & vbCrLf & "  " & vbCrLf & "       "))
        allergyDiv = __BuildControldivAllergicMedicine()
        parser.AddParsedSubObject(allergyDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & "       " & vbCrLf & "    "))
        priorAuthFrame = __BuildControlpriorauthstat()
        parser.AddParsedSubObject(priorAuthFrame)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & "    "))
        erxFrame = __BuildControlextErxFrame()
        parser.AddParsedSubObject(erxFrame)
        ' divLoading is plain markup rather than a server control, so code-behind has no field for
        ' it and script reaches it only by its literal id.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("    " & vbCrLf & "      <div id=""divLoading"" style=""width: 15%; height: 25%; z-index: 5000; top: 40%; left: 50%; background-image: url(../img/ILoad.GIF); background-repeat: no-repeat; float: center; position: absolute; display: none;"">" & vbCrLf & "      </div>" & vbCrLf & "    "))
        Return form
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As System.Web.UI.ScriptManager
        Dim manager As New System.Web.UI.ScriptManager()
        ScriptManager1 = manager
        manager.ID = "ScriptManager1"
        ' Under Mono the resource-based literals render nothing, so the update panels' markup is not whole there and a
        ' partial update would leave the old eRx list beside the new one: on that host the page posts back whole.
        manager.EnablePartialRendering = Type.GetType("Mono.Runtime") Is Nothing
        Return manager
    End Function

    ''' <summary>
    ''' Builds Head1 with a UTF-8 content-type meta tag, an empty HtmlTitle and the script tags.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As System.Web.UI.HtmlControls.HtmlHead
        Dim head As New System.Web.UI.HtmlControls.HtmlHead("head")
        Head1 = head
        head.ID = "Head1"
        Dim title As New System.Web.UI.HtmlControls.HtmlTitle()
        Dim parser As System.Web.UI.IParserAccessor = head
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"" />" & vbCrLf & "    "))
        parser.AddParsedSubObject(title)
        ' jQuery is loaded first because the masked-input plugin listed after it depends on it.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <script src=""../node_modules/jquery/dist/jquery.min.js"" type=""text/javascript""></script>" & vbCrLf & "    <script src=""../node_modules/jquery.maskedinput/src/jquery.maskedinput.js"" type=""text/javascript""></script>" & vbCrLf & "    <script src=""../jqueryui/js/Consultation.js"" type=""text/javascript""></script>" & vbCrLf))
        Return head
    End Function

    ''' <summary>
    ''' Builds the whole page tree: the doctype and html literal, Head1, the body tag, form1 and the
    ''' closing tags.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As pharmacy_erxlinking_aspx)
        ' InitializeCulture runs before any control exists, so CurrentCulture is already set when
        ' the data-binding handlers later use it.
        InitializeCulture()
        ' With event validation off, posted event arguments and values are not checked against
        ' those registered at render time.
        __ctrl.EnableEventValidation = False
        Dim head As System.Web.UI.HtmlControls.HtmlHead
        Dim form As System.Web.UI.HtmlControls.HtmlForm
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = __BuildControlHead1()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        form = __BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf & vbCrLf))
    End Sub

    ''' <summary>
    ''' The order matters here. The base call runs first, and the string resource pointer must be
    ''' set before __BuildControlTree because the resource-based literals read from it. File
    ''' dependencies are added only once the tree exists.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        ' ValidateInput marks the request collections for validation. The check runs when Form,
        ' QueryString or Cookies are first read, and a value that fails it throws
        ' HttpRequestValidationException at that point.
        Request.ValidateInput()
    End Sub

    ' The markup's AutoEventWireup="false": Page_Load is wired by its Handles clause alone.
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Returns the same constant for every instance and request of this page type.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 2082175782
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
