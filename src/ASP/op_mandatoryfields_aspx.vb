' Builds the control tree for a page that lists mandatory-field settings in a repeater and offers
' Generate, Update and Close buttons inside an AJAX update panel. The constructor loads a shared
' string resource and a file-dependency list once. FrameworkInitialize then builds the tree from
' the head and form builders down. Each builder creates one control, sets its properties and adds
' its children in markup order through IParserAccessor. Large static markup spans come from the
' shared string resource by offset and length. Each repeater row is filled at data-binding time
' from columns of the bound item.
Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Serves the page by extending OP_Mandatoryfields. Implementing IRequiresSessionState gives
    ''' each request read-write access to session state.
    ''' </summary>
    <CompilerGlobalScope()>
    Public Class op_mandatoryfields_aspx
        Inherits Global.OP_Mandatoryfields
        Implements Global.System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Set once the shared resource and dependencies below are loaded, so later instances skip
        ''' that work.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's static markup text, shared by all instances.
        ''' CreateResourceBasedLiteralControl slices it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Holds the wrapped dependency list for the .aspx and .aspx.vb files, added to every
        ''' instance in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/OP/Mandatoryfields.aspx"
            ' Only the first instance in the application domain reads the resource and dependency
            ' list; every later instance reuses the shared values.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/OP/Mandatoryfields.aspx"
                dependencies(1) = "~/OP/Mandatoryfields.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so this allows 30,000,000 seconds per request, which in
            ' practice removes the limit.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off automatic wiring of handlers by method name such as Page_Load,
        ''' so handlers must be attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            Dim meta As New HtmlMeta()
            ' Fixes the scale at 1.0 and disables user zoom on mobile browsers.
            meta.Content = "width=device-width, initial-scale=1.0, maximum-scale=1.0, user-scalable=0"
            meta.Name = "viewport"
            Return meta
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim pageTitle As New HtmlTitle()
            Dim parser As IParserAccessor = pageTitle
            ' Adds the title text as a literal child rather than through the Text property.
            parser.AddParsedSubObject(New LiteralControl("Mandatory field Updation"))
            Return pageTitle
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            ' Attributes set through IAttributeAccessor are rendered as written; only Href gets
            ' URL resolution.
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery-DT-pagination.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' Assembles the head in document order: viewport meta, title, two stylesheets, then
        ''' resource text, a stylesheet, more resource text, a stylesheet and a final resource
        ''' block.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim meta As HtmlMeta = __BuildControl__control3()
            Dim pageTitle As HtmlTitle
            Dim link1, link2, link3, link4 As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(meta)
            pageTitle = __BuildControl__control4()
            parser.AddParsedSubObject(pageTitle)
            link1 = __BuildControl__control5()
            parser.AddParsedSubObject(link1)
            link2 = __BuildControl__control6()
            parser.AddParsedSubObject(link2)
            ' Resource slices are contiguous: 0+349=349, 349+288=637 and 637+5411=6048, where the
            ' header template's slice begins. Changing one length shifts every later offset.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 349, True))
            link3 = __BuildControl__control7()
            parser.AddParsedSubObject(link3)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(349, 288, True))
            link4 = __BuildControl__control8()
            parser.AddParsedSubObject(link4)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(637, 5411, True))
            Return head
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ' Stores the manager in the ScriptManager1 field so page code can reach it. The
            ' manager must be added to the form before the UpdateProgress and UpdatePanel that
            ' depend on it.
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Defines the progress template content: a status div shown while an asynchronous
            ' postback is running.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgress1() As UpdateProgress
            Dim progress As New UpdateProgress()
            UpdateProgress1 = progress
            ' No AssociatedUpdatePanelID is set, so the progress template shows for any
            ' asynchronous postback on the page.
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
            progress.ID = "UpdateProgress1"
            Return progress
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The repeater header template is a single resource slice at offset 6048 with length
            ' 437. Together with the footer's closing table tag, it frames the rows.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6048, 437, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As DataBoundLiteralControl
            ' Takes four static strings and three bound strings, rendered as static0, bound0,
            ' static1, bound1, static2, bound2, static3.
            Dim literal As New DataBoundLiteralControl(4, 3)
            literal.TemplateControl = Me
            ' With cspan "3", HStyle "font-weight:bold;" and MDC_FIELDDESC "Name", the row renders
            ' as a td with colspan='3' and a read-only input styled "text-align:left;
            ' font-weight:bold;" with value='Name'.
            literal.SetStaticString(0, vbCrLf & "               <tr  class=""Selectedrow"" > " & vbCrLf & "                 <td style=""width: 10%;"" colspan='")
            literal.SetStaticString(1, "' >" & vbCrLf & "                   <input type=""text"" readonly=""readonly"" id=""lblscreen"" class=""rptlabel"" style=""text-align:left; ")
            literal.SetStaticString(2, """ value='")
            literal.SetStaticString(3, "' />" & vbCrLf & "       " & vbCrLf & "                        ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control13
            Return literal
        End Function

        ''' <summary>
        ''' Fills the row's three bound slots in order: colspan, inline style and description. The
        ''' values are read from the RepeaterItem's DataItem by column name through late binding.
        ''' Convert.ToString turns DBNull or Nothing into an empty string.
        ''' </summary>
        Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("cspan"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(container.DataItem("HStyle"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(container.DataItem("MDC_FIELDDESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            ' Each row gets a hidden input with the same ID. This works because each RepeaterItem
            ' is a naming container, which gives the rendered IDs a per-row prefix.
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnfield"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control14
            Return hidden
        End Function

        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Me.Eval reads MDC_FIELD from the data item currently being bound, which here is the
            ' row's item, so the unused container gives the same result.
            target.Value = Convert.ToString(Me.Eval("MDC_FIELD"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnscreen"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control15
            Return hidden
        End Function

        ''' <summary>
        ''' Stores the row's MDC_SCREEN value, read the same way as MDC_FIELD.
        ''' </summary>
        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("MDC_SCREEN"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnmodule"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control16
            Return hidden
        End Function

        ''' <summary>
        ''' Stores the row's MDC_MODULE value; this is the last of the three hidden values per row.
        ''' </summary>
        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("MDC_MODULE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DataBoundLiteralControl
            ' Takes two static strings and one bound string, so the display value lands inside the
            ' second cell's style. For example, "none" renders display: none and hides the
            ' checkbox cell.
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, "  " & vbCrLf & "     </td>" & vbCrLf & "   <td style =""width: 5%; display: ")
            literal.SetStaticString(1, """> " & vbCrLf & "     ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control17
            Return literal
        End Function

        ''' <summary>
        ''' Binds only the display column. An empty value leaves "display: " with no value, which
        ''' CSS ignores.
        ''' </summary>
        Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("display"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As CheckBox
            Dim check As New CheckBox()
            check.TemplateControl = Me
            check.ApplyStyleSheetSkin(Me)
            ' Each row's checkbox has ID chkClose, scoped per RepeaterItem like the hidden fields.
            check.ID = "chkClose"
            AddHandler check.DataBinding, AddressOf __DataBinding__control18
            Return check
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As CheckBox = CType(sender, CheckBox)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Checks the box only when MDC_REQ equals "Y". Any other value selects "false", so the
            ' box is unchecked. IIf returns the string, and CBool converts "true" or "false" to
            ' the Boolean.
            target.Checked = CBool(IIf(container.DataItem("MDC_REQ") = "Y", "true", "false"))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            ' Lays out one row in a fixed order: row start with the description, three hidden
            ' inputs, the display-controlled cell start, the checkbox, then the closing cell and
            ' row tags.
            Dim rowStart As DataBoundLiteralControl = __BuildControl__control13()
            Dim hiddenField, hiddenScreen, hiddenModule As HtmlInputHidden
            Dim cellStart As DataBoundLiteralControl
            Dim check As CheckBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStart)
            hiddenField = __BuildControl__control14()
            parser.AddParsedSubObject(hiddenField)
            parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "                      "))
            hiddenScreen = __BuildControl__control15()
            parser.AddParsedSubObject(hiddenScreen)
            parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "                      "))
            hiddenModule = __BuildControl__control16()
            parser.AddParsedSubObject(hiddenModule)
            cellStart = __BuildControl__control17()
            parser.AddParsedSubObject(cellStart)
            check = __BuildControl__control18()
            parser.AddParsedSubObject(check)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                   " & vbCrLf & "                  </td>" & vbCrLf & "             </tr>" & vbCrLf & "             "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Emits the closing table tag after the last row, so the markup before the rows must
            ' open that table.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </table>" & vbCrLf & "    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptpat() As Repeater
            Dim list As New Repeater()
            ' Assigns the rptpat field before the templates run. The header, item and footer
            ' templates are instantiated only when the repeater is data-bound.
            rptpat = list
            list.TemplateControl = Me
            list.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            list.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
            list.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control19))
            list.ID = "rptpat"
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtngenerate() As Button
            Dim btn As New Button()
            btngenerate = btn
            btn.TemplateControl = Me
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btngenerate"
            btn.Text = "Generate [Alt+S]"
            ' With UseSubmitBehavior False, the button renders as a plain button that posts back
            ' through client script rather than as a submit input.
            btn.UseSubmitBehavior = False
            btn.ToolTip = "Click here to generate"
            btn.CssClass = "NewButton"
            DirectCast(btn, IAttributeAccessor).SetAttribute("Style", "height:30px;width:110px;")
            ' The access key matches the "[Alt+S]" hint in the button text; Update and Close
            ' follow the same pattern with U and O.
            btn.AccessKey = "S"
            Return btn
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtupdate() As Button
            Dim btn As New Button()
            Btupdate = btn
            btn.TemplateControl = Me
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "Btupdate"
            btn.Text = "Update [Alt+U]"
            btn.UseSubmitBehavior = False
            btn.ToolTip = "Click here to update"
            btn.CssClass = "NewButton"
            DirectCast(btn, IAttributeAccessor).SetAttribute("Style", "height:30px;width:110px;")
            btn.AccessKey = "U"
            Return btn
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtclose() As Button
            ' Unlike Generate and Update, Close keeps the default submit behavior, so it renders
            ' as a real submit input.
            Dim btn As New Button()
            btclose = btn
            btn.TemplateControl = Me
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btclose"
            btn.Text = "Close [Alt+O]"
            btn.AccessKey = "O"
            btn.ToolTip = "Click here to close"
            btn.CssClass = "NewButton"
            DirectCast(btn, IAttributeAccessor).SetAttribute("Style", "height:30px; width:110px;")
            Return btn
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim list As Repeater
            Dim generateButton, updateButton, closeButton As Button
            Dim parser As IParserAccessor = __ctrl
            ' The update panel's content opens the SummaryDiv, places the repeater, adds a
            ' resource slice (6485, length 382) and puts the three buttons in table cells, then
            ' closes the row, table and div.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   " & vbCrLf & "         <div id=""SummaryDiv"" style=""margin-top:35px;width:100%;box-sizing:border-box;padding:3px;"">" & vbCrLf & "                        " & vbCrLf & "        " & vbCrLf & "   " & vbCrLf & "        " & vbCrLf & "     "))
            list = __BuildControlrptpat()
            parser.AddParsedSubObject(list)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6485, 382, True))
            generateButton = __BuildControlbtngenerate()
            parser.AddParsedSubObject(generateButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  </td>" & vbCrLf & "                  <td>" & vbCrLf & "                        "))
            updateButton = __BuildControlBtupdate()
            parser.AddParsedSubObject(updateButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  </td>" & vbCrLf & "                  <td>" & vbCrLf & "                         "))
            closeButton = __BuildControlbtclose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  </td>" & vbCrLf & "              </tr>" & vbCrLf & "           " & vbCrLf & "    " & vbCrLf & "              " & vbCrLf & "          </table>" & vbCrLf & vbCrLf & "          </div> " & vbCrLf & "                  "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            ' Because the repeater and buttons sit inside ContentTemplate, their postbacks refresh
            ' only this panel asynchronously through the ScriptManager.
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            panel.ID = "UpdatePanel1"
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim htmlForm As New HtmlForm()
            ' Builds the single server form in order: ScriptManager, UpdateProgress, a resource
            ' slice, then the UpdatePanel.
            form1 = htmlForm
            htmlForm.ID = "form1"
            Dim manager As ScriptManager
            Dim progress As UpdateProgress
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = htmlForm
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     "))
            manager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            progress = __BuildControlUpdateProgress1()
            parser.AddParsedSubObject(progress)
            ' This slice starts at 6867, where 6485+382 ended, and runs 598 characters, ending at
            ' 7465.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6867, 598, True))
            panel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return htmlForm
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As op_mandatoryfields_aspx)
            ' Culture is initialized before any control is built, so CurrentCulture, which the
            ' binding handlers use, already reflects it.
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim htmlForm As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            ' Writes the doctype and html opening tag as a literal before the head, then adds the
            ' body and form, and finally the closing tags.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            htmlForm = __BuildControlform1()
            parser.AddParsedSubObject(htmlForm)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The resource pointer must be set before the tree is built, because every
            ' CreateResourceBasedLiteralControl call reads from it.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Registers the .aspx and .aspx.vb files as dependencies of this page.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so later reads of form, query string or cookie values
            ' with markup-like content throw HttpRequestValidationException.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -639670582
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
