' Builds the server control tree for a stock re-order screen. In the first section the user ticks
' medicine categories, picks an issue period, and enters day counts and re-order quantities. The
' second section is a per-item grid with editable minimum and maximum stock, editable re-order
' levels and a rack drop-down. FrameworkInitialize points the page at a shared string resource and
' then calls __BuildControlTree. That method nests the head and a form holding a ScriptManager, an
' UpdateProgress and an UpdatePanel around both sections. Row values arrive only when base-class
' code data-binds rptCategory and rptReorderUpdation, which fires the per-control DataBinding
' handlers defined here.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Concrete page type served for ~/PharmacyStore/StoreReorderUpdation.aspx, adding the control
    ''' tree on top of the code-behind base. The base is named with Global. so lookup starts at the
    ''' root namespace rather than inside ASP. Implementing IRequiresSessionState gives each request
    ''' read/write session access. Every named control built here is stored in a field declared in
    ''' the base class, so that code works with the very instances that render.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class pharmacystore_storereorderupdation_aspx
        Inherits Global.PharmacyStore_StoreReorderUpdation
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by all instances of the page. It becomes True after the first constructor has
        ''' loaded the string resource and the dependency list, so later instances skip that work
        ''' and reuse the shared fields.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds the page's literal markup text, read once by ReadStringResource. Each
        ''' CreateResourceBasedLiteralControl call cuts a slice from it, which works only after
        ''' FrameworkInitialize has set the resource pointer to this object.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Wrapped list of the .aspx and .vb files behind this page. It is built once in the
        ''' constructor and attached to each instance in FrameworkInitialize, so the runtime can
        ''' track changes to either file.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Runs once per request instance. The virtual path and the timeout are set every time, but
        ''' the shared resource and the dependency fields are filled only while __initialized is
        ''' still False.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Relative URLs in server controls, such as the ../css hrefs on the HtmlLink controls,
            ' are resolved against this path's folder, ~/PharmacyStore/.
            Me.AppRelativeVirtualPath = "~/PharmacyStore/StoreReorderUpdation.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' New String(1) declares an upper bound of 1, so the array has exactly the two
                ' slots 0 and 1 filled below. A third dependency would need New String(2).
                Dim dependencies() As String = New String(1) {}
                dependencies(0) = "~/PharmacyStore/StoreReorderUpdation.aspx"
                dependencies(1) = "~/PharmacyStore/StoreReorderUpdation.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds, so 30000000 allows about 347 days (30000000 /
            ' 86400 ≈ 347.2), in effect removing the limit for this page's requests. It sits
            ' outside the guard, so it is applied to every instance.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off name-based wiring of handlers such as Page_Load. The base
        ''' class's page and button handlers run only if they are attached explicitly, for example
        ''' with Handles clauses.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Title element for the head. Its only child is the fixed literal 'Opening Stock', so the
        ''' browser tab shows that text whatever the section on screen.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim __ctrl As HtmlTitle
            __ctrl = New HtmlTitle()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Opening Stock"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' First of four stylesheet links added to the head, in this order: the jQuery UI theme,
        ''' listbox, EMRStyle, then EMRPatientRecord. When rules of equal specificity conflict, the
        ''' later sheet wins, so reordering these builders changes the styling.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Unlike the other three links, this one sets only rel and no type attribute. Stylesheet
        ''' links work without a type.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../jqueryui/css/listbox.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../css/EMRStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../css/EMRPatientRecord.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Assembles the server-side head. It adds the title, a resource slice, two stylesheet
        ''' links, a literal script tag for listbox.js, two more links, and finally a
        ''' 26169-character resource slice. Children render in the order added, so the listbox
        ''' script loads after its stylesheet and before the EMR sheets.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim __ctrl As HtmlHead
            __ctrl = New HtmlHead("head")
            Dim __ctrl1 As HtmlTitle = Me.__BuildControl__control3()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            ' Resource slices are contiguous. This one covers characters 0 to 527, the next starts
            ' at 528 (0 + 528), and the one after that starts at 26697 (528 + 26169). Any edit
            ' that changes a slice's length must shift every later offset.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 528, True))
            Dim __ctrl2 As HtmlLink = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As HtmlLink = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__ctrl3)
            ' The script tag is plain literal text, not a server control, so its src is rendered
            ' verbatim and resolved by the browser against the page's own URL.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script src=""../jqueryui/js/listbox.js""></script>" & vbCrLf & "    " & vbCrLf & "    "))
            Dim __ctrl4 As HtmlLink = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(__ctrl4)
            Dim __ctrl5 As HtmlLink = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(528, 26169, True))
            Return __ctrl
        End Function

        ''' <summary>
        ''' ScriptManager is the first control inside the form. The UpdateProgress and UpdatePanel
        ''' built after it rely on it being present earlier in the control tree.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As ScriptManager
            __ctrl = New ScriptManager()
            ' Storing the new control in the base-class field before returning is what lets
            ' code-behind reach it by name. Controls built inside repeater templates skip this
            ' step and must be found per item instead.
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Progress template content: a fixed 'Working...Please Wait...' div. It is created inside
        ''' the UpdateProgress only when the control instantiates its ProgressTemplate, not during
        ''' the page build.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""top: 4px"">" & vbCrLf & "                    Working...Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' No AssociatedUpdatePanelID is set, so this UpdateProgress shows its template during any
        ''' asynchronous postback on the page, including every postback that refreshes UpdatePanel1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim __ctrl As UpdateProgress
            __ctrl = New UpdateProgress()
            Me.divLoadMessage = __ctrl
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            __ctrl.ID = "divLoadMessage"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field posted with every form submit. Its initial value is a CSS attribute
        ''' selector string, and whatever client script stores in it comes back in hidFocus.Value on
        ''' the next postback.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidFocus() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidFocus = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFocus"
            __ctrl.Value = "input[aria-controls=tblCategory]"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Select-all checkbox built inside the rptCategory header template, so it has no
        ''' base-class field. Server code that needs it must look inside the header's RepeaterItem,
        ''' for example with FindControl("chkSelectAll").
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As CheckBox
            Dim __ctrl As CheckBox
            __ctrl = New CheckBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ToolTip = "Select All"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 30px;")
            __ctrl.ID = "chkSelectAll"
            __ctrl.CssClass = "SelAll"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Header of rptCategory: resource slice 26697 (701 characters), the select-all checkbox,
        ''' then slice 27398 (299 characters). Since 26697 + 701 = 27398, the checkbox sits exactly
        ''' between two adjoining slices.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26697, 701, True))
            Dim __ctrl1 As CheckBox = Me.__BuildControl__control11()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27398, 299, True))
        End Sub

        ''' <summary>
        ''' Row label for rptCategory. DataBoundLiteralControl(2, 1) holds two static strings and
        ''' one bound slot, rendered as static 0, bound 0, static 1. Here that is the opening
        ''' &lt;tr&gt;&lt;td&gt; markup, then the MEDCATDESC text, then indentation.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                                <tr>" & vbCrLf & "                                                    <td style=""width: 90%;"">" & vbCrLf & "                                                        ")
            __ctrl.SetStaticString(1, vbCrLf & "                                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control13
            Return __ctrl
        End Function

        ''' <summary>
        ''' Runs for each RepeaterItem when the repeater is data-bound. BindingContainer must be a
        ''' RepeaterItem, so the cast throws if this control is used outside a repeater template.
        ''' DataItem is typed Object, so the ("MEDCATDESC") lookup is late-bound and fails at bind
        ''' time if the column is absent. Convert.ToString turns DBNull into an empty string, so a
        ''' null description renders as nothing.
        ''' </summary>
        Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("MEDCATDESC"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Hidden input in each category row. Each RepeaterItem is a naming container, so the
        ''' repeated ID hdnCatCode gets a distinct client ID per row, and server code finds it per
        ''' item with FindControl.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnCatCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control14
            Return __ctrl
        End Function

        ''' <summary>
        ''' Writes MEDCATCODE into Value, which renders as the value attribute and posts back. The
        ''' category code therefore returns with the form next to the same row's chkRoWSelect state.
        ''' </summary>
        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("MEDCATCODE"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Per-row selection checkbox. No binding sets Checked, so every row starts unticked each
        ''' time rptCategory is bound, and the user's ticks come back through the posted state of
        ''' each item's copy.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As CheckBox
            Dim __ctrl As CheckBox
            __ctrl = New CheckBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 18px;")
            __ctrl.ID = "chkRoWSelect"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "chkboxClass")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Item template for rptCategory. It adds the bound description literal, the hidden code, a
        ''' literal closing the 90% cell and opening a centred 10% cell, the checkbox, and then the
        ''' end of the row. Each data row gets its own fresh set of these controls.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control13()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As HtmlInputHidden = Me.__BuildControl__control14()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 10%; text-align: center;"">" & vbCrLf & "                                                        "))
            Dim __ctrl3 As CheckBox = Me.__BuildControl__control15()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                </tr>" & vbCrLf & "                                            "))
        End Sub

        ''' <summary>
        ''' Footer closes &lt;/tbody&gt; and &lt;/table&gt;. The matching opening tags must
        ''' therefore come from the header template's resource slices, and changing one side without
        ''' the other leaves the category table unbalanced.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </tbody>" & vbCrLf & "                                                </table>" & vbCrLf & "                                            "))
        End Sub

        ''' <summary>
        ''' Wires the header, item and footer builders to rptCategory. They run once for the header,
        ''' once per data row and once for the footer whenever the repeater binds or rebuilds its
        ''' items from view state on postback.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptCategory() As Repeater
            Dim __ctrl As Repeater
            __ctrl = New Repeater()
            Me.rptCategory = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control16))
            __ctrl.ID = "rptCategory"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The readonly attribute stops typing in the browser, but browsers still submit readonly
        ''' fields, so whatever value the field holds reaches txtFromDate.Value. The placeholder
        ''' only hints at dd/mm/yyyy and enforces nothing on the server.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtFromDate() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtFromDate = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.ID = "txtFromDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "W100 Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 110px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Built exactly like txtFromDate, with the same readonly, class, placeholder and width, so
        ''' any change to one date box normally belongs on both.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtToDate() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtToDate = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.ID = "txtToDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "W100 Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 110px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' The notice text is fixed here. Assigning lblDate.Text in server code replaces it for
        ''' that response, and the change persists through view state.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblDate() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.lblDate = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblDate"
            __ctrl.CssClass = "Notification"
            __ctrl.Text = "NB: Considered all the store issue in the given period"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Day-count box. The onkeypress and onfocus handlers act only in the browser, so the
        ''' posted Text is still a free string, and server code reading it must cope with empty or
        ''' non-numeric input.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtMinDays() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            Me.txtMinDays = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtMinDays"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "W100 Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 70%; text-align: right;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Same setup as txtMinDays. The two day boxes sit in separate slices of the criteria
        ''' table, with lblDays following them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtMaxDays() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            Me.txtMaxDays = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtMaxDays"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "W100 Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 70%; text-align: right;")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblDays() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.lblDays = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblDays"
            __ctrl.CssClass = "Notification"
            __ctrl.Text = "NB: Min. & Max. stock required for given days for an item "
            Return __ctrl
        End Function

        ''' <summary>
        ''' First of three re-order quantity boxes (minimum, medium, maximum). They are set up
        ''' exactly like the day boxes, and lblReOrderDays below describes them as quantities
        ''' required for the given days of an item.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtReOrderMin() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            Me.txtReOrderMin = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtReOrderMin"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "W100 Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 70%; text-align: right;")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtReOrderMedium() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            Me.txtReOrderMedium = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtReOrderMedium"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "W100 Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 70%; text-align: right;")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtReOrderMax() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            Me.txtReOrderMax = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtReOrderMax"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "W100 Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 70%; text-align: right;")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblReOrderDays() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.lblReOrderDays = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblReOrderDays"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            __ctrl.CssClass = "Notification"
            __ctrl.Text = "NB: Min., Med. & Max. re-order level qty. required for given days of an item "
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field with no initial value. It posts with the form, so a value written into it
        ''' by client script is readable on the server through hidConfirm.Value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidConfirm() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidConfirm = __ctrl
            __ctrl.ID = "hidConfirm"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:50px")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "textbox")
            Return __ctrl
        End Function

        ''' <summary>
        ''' None of the buttons in this page attach Click handlers, and SupportAutoEvents is False.
        ''' Any server action for this or the other buttons must therefore be attached in the base
        ''' class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnSetRlevel() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnSetRlevel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnSetRlevel"
            __ctrl.CssClass = "NewButton EditClass"
            __ctrl.Text = "Set Reorder Level as 0"
            __ctrl.ToolTip = "Set Reorder Level as 0"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 150px; height: 30px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' AccessKey H renders as the accesskey attribute, so the browser's access-key modifier
        ''' plus H activates the button, as its caption says.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnShow() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnShow = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnShow"
            __ctrl.CssClass = "NewButton EditClass"
            __ctrl.Text = " Show [Alt+H] "
            __ctrl.AccessKey = "H"
            __ctrl.ToolTip = "Show"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; height: 30px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' AccessKey O is also used by btnWindowClose in the entry section.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnCancel() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnCancel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnCancel"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = "Close [Alt+O]"
            __ctrl.ToolTip = "Close"
            __ctrl.AccessKey = "O"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; height: 30px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' First section of the page. It interleaves resource slices with the category repeater,
        ''' the dates, the day counts, the re-order quantities, the hidden confirm field and three
        ''' buttons. Offsets chain: 27697 + 410 = 28107, 28107 + 1381 = 29488, and 29488 + 464 =
        ''' 29952, so each slice starts where the previous one ended, with a control between.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivReorderUpdation() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.divReorderUpdation = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 100%;")
            __ctrl.ID = "divReorderUpdation"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27697, 410, True))
            Dim __ctrl1 As Repeater = Me.__BuildControlrptCategory()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28107, 1381, True))
            Dim __ctrl2 As HtmlInputText = Me.__BuildControltxtFromDate()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29488, 464, True))
            Dim __ctrl3 As HtmlInputText = Me.__BuildControltxtToDate()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29952, 612, True))
            Dim __ctrl4 As Label = Me.__BuildControllblDate()
            __parser.AddParsedSubObject(__ctrl4)
            ' The chain continues: 29952 + 612 = 30564, 30564 + 1273 = 31837, 31837 + 733 = 32570,
            ' and 32570 + 615 = 33185.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30564, 1273, True))
            Dim __ctrl5 As TextBox = Me.__BuildControltxtMinDays()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31837, 733, True))
            Dim __ctrl6 As TextBox = Me.__BuildControltxtMaxDays()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32570, 615, True))
            Dim __ctrl7 As Label = Me.__BuildControllblDays()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33185, 1292, True))
            Dim __ctrl8 As TextBox = Me.__BuildControltxtReOrderMin()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(34477, 732, True))
            Dim __ctrl9 As TextBox = Me.__BuildControltxtReOrderMedium()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(35209, 733, True))
            Dim __ctrl10 As TextBox = Me.__BuildControltxtReOrderMax()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(35942, 612, True))
            Dim __ctrl11 As Label = Me.__BuildControllblReOrderDays()
            __parser.AddParsedSubObject(__ctrl11)
            ' 35942 + 612 = 36554 and 36554 + 712 = 37266, which is exactly where the
            ' rptReorderUpdation header slice starts. The resource is consumed in page order
            ' across both sections.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(36554, 712, True))
            Dim __ctrl12 As HtmlInputHidden = Me.__BuildControlhidConfirm()
            __parser.AddParsedSubObject(__ctrl12)
            ' From here to the end of the section, plain literals replace resource slices, so the
            ' whitespace around the buttons and the closing tags are written directly in these
            ' strings.
            __parser.AddParsedSubObject(New LiteralControl("     " & vbCrLf & "                                            " & vbCrLf & "                                            "))
            Dim __ctrl13 As Button = Me.__BuildControlbtnSetRlevel()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                                                                                                        " & vbCrLf & "                                            "))
            Dim __ctrl14 As Button = Me.__BuildControlbtnShow()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl15 As Button = Me.__BuildControlbtnCancel()
            __parser.AddParsedSubObject(__ctrl15)
            ' The two </div> here do not close this section's own div, which the
            ' HtmlGenericControl closes itself after its last child. They, like the td, tr and
            ' table close tags, close elements opened in the resource slices above.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </div>" & vbCrLf & vbCrLf & "                                    </div>" & vbCrLf & vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' First of seven header labels in the entry section. None of them is given Text here, so
        ''' they render empty unless code assigns it. Of the seven, only lblMaxQty omits the 15%
        ''' width in its style.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblIssueFrom() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.lblIssueFrom = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblIssueFrom"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "labelHead")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "font-weight: bold; width: 15%")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblMinQty() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.lblMinQty = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblMinQty"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "labelHead")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "font-weight: bold; width: 15%")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblMaxQty() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.lblMaxQty = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblMaxQty"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "labelHead")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "font-weight: bold")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblIssueTo() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.lblIssueTo = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblIssueTo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "labelHead")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "font-weight: bold; width: 15%")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblReorderMin() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.lblReorderMin = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblReorderMin"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "labelHead")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "font-weight: bold; width: 15%")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblReorderMed() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.lblReorderMed = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblReorderMed"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "labelHead")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "font-weight: bold; width: 15%")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblReorderMax() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.lblReorderMax = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblReorderMax"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "labelHead")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "font-weight: bold; width: 15%")
            Return __ctrl
        End Function

        ''' <summary>
        ''' The whole header of the item grid is one 3130-character slice starting at 37266. Since
        ''' 37266 + 3130 = 40396, the first slice of the entry section begins right after it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(37266, 3130, True))
        End Sub

        ''' <summary>
        ''' First cell of each grid row. Static 0 opens &lt;tr&gt; and a 3% cell, the bound slot
        ''' receives the serial number, and static 1 is indentation before hidSlno.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""width: 3%;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control19
            Return __ctrl
        End Function

        ''' <summary>
        ''' ItemIndex is zero-based and counts only data rows, not the header. The first row
        ''' therefore shows 1 and the tenth shows 10, so numbering follows position in the bound
        ''' data rather than any column.
        ''' </summary>
        Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Same ItemIndex + 1 as the visible serial, kept in a hidden input so each row's number
        ''' travels with the posted form.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hidSlno"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control20
            Return __ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Static 0 closes the serial cell and opens a 10% cell for MCC_DESC. Static 1 closes that
        ''' cell and opens the 20% cell where lblItem and hdnItemcode are placed.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 20%;"">" & vbCrLf & "                                            ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control21
            Return __ctrl
        End Function

        ''' <summary>
        ''' MCC_DESC is read late-bound from the row like the other columns. DBNull renders as an
        ''' empty cell, and a missing column throws during binding.
        ''' </summary>
        Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("MCC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' The item name goes in a Label (rendered as a span) rather than a literal, so server code
        ''' can read lblItem.Text from each item after binding.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblItem"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control22
            Return __ctrl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Per-row hidden input for IT_CODE, placed in the same cell as lblItem, so each posted row
        ''' carries its item code beside the editable values.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hdnItemcode"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return __ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("IT_CODE"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Four static strings and three bound slots render as s0, b0, s1, b1, s2, b2, s3. The
        ''' first string closes the item cell, then ITN_PACK, ITN_STRIP and QTY each fill their own
        ''' right-aligned cell, and s3 opens the 8% cell that holds txtMinStock.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(4, 3)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%; text-align: right;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%; text-align: right;"">" & vbCrLf & "                                            ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control24
            Return __ctrl
        End Function

        ''' <summary>
        ''' All three slots are filled in one handler, so a missing ITN_PACK, ITN_STRIP or QTY
        ''' column throws for the whole row rather than leaving only one cell blank.
        ''' </summary>
        Public Sub __DataBind__control24(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("ITN_PACK"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(Container.DataItem("ITN_STRIP"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(Container.DataItem("QTY"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Per-row minimum stock input. Its rendered value comes from the MINSTOCK binding below,
        ''' and the user's edit returns in Value when the form posts.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NumOnly")
            __ctrl.ID = "txtMinStock"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numbersonly(event);")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control25
            Return __ctrl
        End Function

        ''' <summary>
        ''' Int floors the column value, Convert.ToInt32 makes it an Integer, and zero is shown as
        ''' an empty box. For example, 12.7 gives Int 12 and shows "12", 0.4 gives 0 and shows "",
        ''' and -0.5 gives -1 and shows "-1", because Int rounds toward negative infinity. The
        ''' column is read twice, once for the test and once for the value.
        ''' </summary>
        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(If(Convert.ToInt32(Int(Container.DataItem("MINSTOCK"))) <> 0, Convert.ToInt32(Int(Container.DataItem("MINSTOCK"))), ""), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NumOnly")
            __ctrl.ID = "txtMaxStock"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numbersonly(event);")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control26
            Return __ctrl
        End Function

        ''' <summary>
        ''' Same floor-and-blank-zero rule for MAXSTOCK. A stored 30.0 shows "30" and a stored 0
        ''' shows an empty box, so on screen a zero and an unset level look alike.
        ''' </summary>
        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(If(Convert.ToInt32(Int(Container.DataItem("MAXSTOCK"))) <> 0, Convert.ToInt32(Int(Container.DataItem("MAXSTOCK"))), ""), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NumOnly")
            __ctrl.ID = "txtReorderMin"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numbersonly(event);")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return __ctrl
        End Function

        ''' <summary>
        ''' Same rule for MINROL. After binding, an empty box means MINROL floored to 0, so code
        ''' reading the posted Value must handle an empty string as well as digits.
        ''' </summary>
        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(If(Convert.ToInt32(Int(Container.DataItem("MINROL"))) <> 0, Convert.ToInt32(Int(Container.DataItem("MINROL"))), ""), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtReorderMedium"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numbersonly(event);")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control28
            Return __ctrl
        End Function

        ''' <summary>
        ''' Same rule for MEDROL. A value of 5.99 floors to 5, so fractional levels are shown
        ''' truncated, and posting the row back sends the truncated figure.
        ''' </summary>
        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(If(Convert.ToInt32(Int(Container.DataItem("MEDROL"))) <> 0, Convert.ToInt32(Int(Container.DataItem("MEDROL"))), ""), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtReorderMax"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numbersonly(event);")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return __ctrl
        End Function

        ''' <summary>
        ''' Same rule for MAXROL. This is the last numeric cell, which the literal before it gives
        ''' extra right padding.
        ''' </summary>
        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(If(Convert.ToInt32(Int(Container.DataItem("MAXROL"))) <> 0, Convert.ToInt32(Int(Container.DataItem("MAXROL"))), ""), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Hidden input holding the RACK column as text, in the same cell as the CmbRack list. The
        ''' list itself has no binding here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnRack"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control30
            Return __ctrl
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("RACK"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Built with no items and no binding, so it renders as an empty list unless code fills it
        ''' for each row. Its width is 90% of the cell through a Percentage Unit.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As DropDownList
            Dim __ctrl As DropDownList
            __ctrl = New DropDownList()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "CmbRack"
            __ctrl.Width = New Unit(90.0R, UnitType.Percentage)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Row layout: the serial cell, the description cell, the item cell (lblItem and
        ''' hdnItemcode), three bound numeric cells, five input cells, and the rack cell. Several
        ''' cells are opened by the static strings of the DataBoundLiteralControls, so moving a
        ''' control changes which cell it lands in.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control19()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As HtmlInputHidden = Me.__BuildControl__control20()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As DataBoundLiteralControl = Me.__BuildControl__control21()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As Label = Me.__BuildControl__control22()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl5 As HtmlInputHidden = Me.__BuildControl__control23()
            __parser.AddParsedSubObject(__ctrl5)
            Dim __ctrl6 As DataBoundLiteralControl = Me.__BuildControl__control24()
            __parser.AddParsedSubObject(__ctrl6)
            Dim __ctrl7 As HtmlInputText = Me.__BuildControl__control25()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%; text-align: right;"">" & vbCrLf & "                                            "))
            Dim __ctrl8 As HtmlInputText = Me.__BuildControl__control26()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%; text-align: right;"">" & vbCrLf & "                                            "))
            Dim __ctrl9 As HtmlInputText = Me.__BuildControl__control27()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%; text-align: right;"">" & vbCrLf & "                                            "))
            Dim __ctrl10 As HtmlInputText = Me.__BuildControl__control28()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%; text-align: right; padding-right: 10px;"">" & vbCrLf & "                                            "))
            Dim __ctrl11 As HtmlInputText = Me.__BuildControl__control29()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%;"">" & vbCrLf & "                                            "))
            Dim __ctrl12 As HtmlInputHidden = Me.__BuildControl__control30()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl13 As DropDownList = Me.__BuildControl__control31()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Closes the grid's </tbody> and </table>. The opening tags are in the 3130-character
            ' header slice, so both sides must change together.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' Wires the grid's three templates. Item controls are recreated for every data row when
        ''' the repeater binds, and on postback they are rebuilt from view state so posted values
        ''' can be read per item.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptReorderUpdation() As Repeater
            Dim __ctrl As Repeater
            __ctrl = New Repeater()
            Me.rptReorderUpdation = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control17))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control18))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control32))
            __ctrl.ID = "rptReorderUpdation"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Rendered with display:none, so it is not visible on load. It remains a normal submit
        ''' button that posts the form if clicked by script or made visible.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btSave = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btSave"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = "Save [Alt+S]"
            __ctrl.ToolTip = "Save"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display:none;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Labelled Cancel with AccessKey L. Like the other buttons, it needs a handler attached in
        ''' the base class to do anything on the server.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnClose() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnClose = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnClose"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = "Cancel [Alt+L]"
            __ctrl.ToolTip = "Cancel"
            __ctrl.AccessKey = "L"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' A second Close button with AccessKey O, this one in the entry section, while btnCancel
        ''' sits in the criteria section.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnWindowClose() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnWindowClose = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnWindowClose"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = "Close [Alt+O]"
            __ctrl.ToolTip = "Close"
            __ctrl.AccessKey = "O"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; height: 30px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Second section of the page: summary labels in a header table, the item grid, and the
        ''' Save, Cancel and Close buttons. Offsets chain: 40396 + 668 = 41064, 41064 + 450 = 41514,
        ''' 41514 + 275 = 41789, 41789 + 398 = 42187, and 42187 + 405 = 42592.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivReorderUpdationEntry() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.divReorderUpdationEntry = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divReorderUpdationEntry"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; /* padding: 16px; *//* margin-left: 8px; *//* border: solid 1px; */height: 100%; /* border-color: #824208; */box-sizing: border-box;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(40396, 668, True))
            Dim __ctrl1 As Label = Me.__BuildControllblIssueFrom()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(41064, 450, True))
            Dim __ctrl2 As Label = Me.__BuildControllblMinQty()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(41514, 275, True))
            Dim __ctrl3 As Label = Me.__BuildControllblMaxQty()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(41789, 398, True))
            Dim __ctrl4 As Label = Me.__BuildControllblIssueTo()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42187, 405, True))
            Dim __ctrl5 As Label = Me.__BuildControllblReorderMin()
            __parser.AddParsedSubObject(__ctrl5)
            ' The 'Medium Qty.' and 'Maximum Qty.' headings are written directly in these literals
            ' rather than in the resource, between the re-order labels.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>Medium Qty.                         " & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            Dim __ctrl6 As Label = Me.__BuildControllblReorderMed()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>Maximum Qty.                               " & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            Dim __ctrl7 As Label = Me.__BuildControllblReorderMax()
            __parser.AddParsedSubObject(__ctrl7)
            ' 42592 + 294 = 42886, the slice after the grid, and 42886 + 472 = 43358, the form's
            ' own slice, so the section's slices are all adjacent in the resource.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42592, 294, True))
            Dim __ctrl8 As Repeater = Me.__BuildControlrptReorderUpdation()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42886, 472, True))
            Dim __ctrl9 As Button = Me.__BuildControlbtSave()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl("                        " & vbCrLf & "                            "))
            Dim __ctrl10 As Button = Me.__BuildControlbtnClose()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim __ctrl11 As Button = Me.__BuildControlbtnWindowClose()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Page-level hidden input with a base-class field, unlike the per-row hdnCatCode. It sits
        ''' inside UpdatePanel1, so its value is posted with partial postbacks as well.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnCategoryCode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hdnCategoryCode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnCategoryCode"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Content of UpdatePanel1: hidFocus, then a SummaryDiv wrapping both sections, a hidden
        ''' 'No Data Found !' div, and hdnCategoryCode. A partial postback that updates the panel
        ''' re-renders everything here, so both sections and the hidden fields refresh together.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl1 As HtmlInputHidden = Me.__BuildControlhidFocus()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""SummaryDiv"" class=""LGBorder"" style=""width: 100%; box-sizing: border-box; padding: 3px; overflow: auto; height: auto; margin-top: 35px;"">" & vbCrLf & "                    "))
            Dim __ctrl2 As HtmlGenericControl = Me.__BuildControldivReorderUpdation()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim __ctrl3 As HtmlGenericControl = Me.__BuildControldivReorderUpdationEntry()
            __parser.AddParsedSubObject(__ctrl3)
            ' infodiv is plain HTML rather than a server control, so no server field can show it.
            ' It can only be toggled by client script using its id, or by changing this literal.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""cssNoContent"" id=""infodiv"" style=""margin-top: 59px; display: none"">" & vbCrLf & "                        No Data Found !" & vbCrLf & "                    </div>" & vbCrLf & "                    "))
            Dim __ctrl4 As HtmlInputHidden = Me.__BuildControlhdnCategoryCode()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' UpdateMode and ChildrenAsTriggers keep their defaults (Always and True), so a postback
        ''' from any control inside, including every button in both sections, refreshes this panel
        ''' asynchronously.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel
            __ctrl = New UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
            __ctrl.ID = "UpdatePanel1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The page's only form. The ScriptManager comes first, then the UpdateProgress, a
        ''' 424-character slice from offset 43358, and the panel, in the order they render.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm
            __ctrl = New HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim __ctrl1 As ScriptManager = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim __ctrl2 As UpdateProgress = Me.__BuildControldivLoadMessage()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(43358, 424, True))
            Dim __ctrl3 As UpdatePanel = Me.__BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Calls InitializeCulture before adding any control, so a culture chosen there is already
        ''' in place for later data binding, whose Convert.ToString calls use
        ''' CultureInfo.CurrentCulture. The doctype, html and body tags are plain literals around
        ''' the head and form.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_storereorderupdation_aspx)
            Me.InitializeCulture()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim __ctrl1 As HtmlHead = Me.__BuildControl__control2()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim __ctrl2 As HtmlForm = Me.__BuildControlform1()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Order matters. The base initialisation runs first, the resource pointer must be set
        ''' before the tree is built because every resource literal reads from it, and file
        ''' dependencies and input validation follow the build.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Offset 0 means slice offsets such as 528 or 43358 are counted from the start of the
            ' shared resource read in the constructor.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for this request. Posted form values, query strings and
            ' cookies are checked when first read, and a value containing markup such as <script>
            ' raises HttpRequestValidationException.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed constant, so every instance of this page type reports the same hash.
        ''' Page uses this value when checking posted view state, and it must not vary between
        ''' requests.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1770834209
        End Function

        ''' <summary>
        ''' Hands the request straight to the base Page pipeline, which runs FrameworkInitialize and
        ''' then the full page life cycle.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
