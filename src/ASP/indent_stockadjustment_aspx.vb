' Builds the server-side control tree for the stock adjustment page under Indent: a head with
' title and stylesheets, a script manager with an update progress panel, a set of hidden fields,
' date, alias and item search inputs, and a search button. Each builder method creates one
' control, stores it in the page field of the same name where there is one, sets its ID and
' attributes, and returns it to the caller that adds it to a parent. Container builders add
' children through IParserAccessor in render order. Static markup comes from offset and length
' slices of a string resource that the constructor reads once and shares across instances.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Partial Public Class indent_stockadjustment_aspx
        Inherits Global.Indent_StockAdjustment
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared across every instance of the page class, so the resource read and dependency
        ''' setup in the constructor run for the first instance only; later instances reuse the
        ''' shared values already set.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Runs on every request that creates the page; only the block guarded by __initialized is
        ''' skipped after the first instance, while the virtual path and script timeout are set each
        ''' time.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The app-relative path is what "~" paths and relative URLs on this page resolve
            ' against, so it must name the page's own location.
            Me.AppRelativeVirtualPath = "~/Indent/StockAdjustment.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' VB array bounds are inclusive, so New String(1) {} holds two elements, index 0
                ' for the markup file and index 1 for its code-behind.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/Indent/StockAdjustment.aspx"
                dependencies(1) = "~/Indent/StockAdjustment.aspx.vb"
                ' Registers both files as dependencies of the page, so a change to either one
                ' invalidates the built page.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds, so 30000000 gives a limit of about 347 days
            ' (30000000 / 86400). It is applied per instance, outside the one-time block.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means handlers such as Page_Load are not wired up by method name. Any
        ''' page event handler must be connected explicitly, for example with a Handles clause, or
        ''' it will not run.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The title text is added as a literal child rather than through a property, so Page.Title
        ''' reads and writes this same HtmlTitle.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Stock Adjustment"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Each stylesheet link is built the same way: Href set as a relative URL and rel and type
        ''' added as plain attributes. From ~/Indent/StockAdjustment.aspx the "../" prefix resolves
        ''' to folders at the application root.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Same pattern as the previous link. Its position in the head decides which rules win when
        ''' selectors of equal specificity clash.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Third stylesheet in head order, so its rules override equal-specificity rules from the
        ''' two before it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' The jQuery UI theme stylesheet comes after the three site sheets, so its rules take
        ''' precedence where they clash with them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Added last in the head, so it overrides all four earlier stylesheets for rules of equal
        ''' specificity.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Assembles the head in a fixed order: title, the five stylesheet links in builder order,
        ''' then a resource literal. Reordering the AddParsedSubObject calls changes the rendered
        ''' order and therefore the CSS cascade.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            ' The Head1 field is assigned before any children are added, so page code can reach
            ' the head through the field once it is built.
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Head1 = ctrl
            ctrl.ID = "Head1"
            Dim headTitle As HtmlTitle = __BuildControl__control2()
            Dim link1, link2, link3, link4, link5 As HtmlLink
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(headTitle)
            link1 = __BuildControl__control3()
            parser.AddParsedSubObject(link1)
            link2 = __BuildControl__control4()
            parser.AddParsedSubObject(link2)
            link3 = __BuildControl__control5()
            parser.AddParsedSubObject(link3)
            link4 = __BuildControl__control6()
            parser.AddParsedSubObject(link4)
            link5 = __BuildControl__control7()
            parser.AddParsedSubObject(link5)
            ' Emits the resource slice starting at offset 0 with length 524. The next slice, used
            ' by titledisplay, starts at 524, and 524 + 443 = 967 is where the later template
            ' slice begins, so the three slices are consecutive.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 524, True))
            Return ctrl
        End Function

        ''' <summary>
        ''' A ScriptManager is needed before UpdateProgress or other partial-rendering controls can
        ''' work, and ASP.NET AJAX allows only one per page.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        ''' <summary>
        ''' The signature matches BuildTemplateMethod, so this runs each time the progress template
        ''' is instantiated and fills the given container with the "Working...Please Wait..."
        ''' markup.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""top: 4px"">" & vbCrLf & "                    Working...Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' UpdateProgress renders its template hidden and shows it during asynchronous postbacks,
        ''' so the wait message appears only while a partial update is in progress.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            updateProgress1 = ctrl
            ' The template is stored as a builder delegate rather than built at once, so
            ' __BuildControl__control8 runs only when the UpdateProgress instantiates its
            ' template.
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            ctrl.ID = "updateProgress1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Only the wrapper div and its class are set here. Its inner markup is the 443-character
        ''' resource slice that starts at offset 524.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltitledisplay() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            titledisplay = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
            ctrl.ID = "titledisplay"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(524, 443, True))
            Return ctrl
        End Function

        ''' <summary>
        ''' No initial Value is set, so the field renders empty unless page code assigns one. On
        ''' postback, Value holds whatever the browser submitted.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRateRights() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            RateRights = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "RateRights"
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts at "I" on first render. As a hidden input it posts back its current value, so a
        ''' value changed in the browser is what server code reads on postback.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnPageState() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnPageState = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPageState"
            ctrl.Value = "I"
            Return ctrl
        End Function

        ''' <summary>
        ''' Set to the empty string rather than left unset, so it renders a value attribute with no
        ''' content.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnEdtDbSerialNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnEdtDbSerialNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnEdtDbSerialNo"
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnRequsetFrom() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnRequsetFrom = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRequsetFrom"
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnOutletCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnOutletCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnOutletCode"
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnReqDocId() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnReqDocId = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnReqDocId"
            ctrl.Value = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts at "P" and is posted back like the other hidden fields, so server code sees "P"
        ''' unless the browser changed it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnReqType() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnReqType = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnReqType"
            ctrl.Value = "P"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnReqtBy() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnReqtBy = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnReqtBy"
            ctrl.Value = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts at "H", which is what the field posts back if nothing changes it in the browser.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnPriority() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnPriority = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPriority"
            ctrl.Value = "H"
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts at "S" and is posted back on each submit along with the other request hidden
        ''' fields.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnReqTo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnReqTo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnReqTo"
            ctrl.Value = "S"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnReqFrom() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnReqFrom = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnReqFrom"
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnPharCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnPharCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPharCode"
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnStoreCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnStoreCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnStoreCode"
            ctrl.Value = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' Like hdnDeleteReason below, no Value is set, so it renders empty until page code or the
        ''' browser assigns one.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnActionState() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnActionState = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnActionState"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnDeleteReason() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnDeleteReason = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDeleteReason"
            Return ctrl
        End Function

        ''' <summary>
        ''' The initial value is a string that names a control ID. It is only stored here; nothing
        ''' shown reads it to move focus.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnFocusControl() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnFocusControl = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFocusControl"
            ctrl.Value = "RptrStoreRequestTable_txt_Item"
            Return ctrl
        End Function

        ''' <summary>
        ''' The shown code gives this div no content apart from whitespace, so any date text must be
        ''' put in by other code. The same holds for div_outlet, div_hosp and div_user, which are
        ''' built the same way.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldiv_date() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            div_date = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "div_date"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldiv_outlet() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            div_outlet = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "div_outlet"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldiv_hosp() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            div_hosp = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "div_hosp"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldiv_user() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            div_user = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "div_user"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' The class attribute is set to the literal text shown, not evaluated. The label text is
        ''' added as a LiteralControl child.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSpan1() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Span1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Span1"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "<%--UserName--%>")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default; margin-left: 10px; /*padding-right: 25px; */")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("From"))
            Return ctrl
        End Function

        ''' <summary>
        ''' autocomplete is turned off so the browser does not overlay its own suggestion list on
        ''' the input. The four search inputs share the serchdateclass class and differ only in
        ''' width, placeholder and title.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtFDate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtFDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "serchdateclass")
            ctrl.ID = "txtFDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100PX; position: relative;")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "From Date")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "From Date")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSpan2() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Span2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Span2"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "<%--UserName--%>")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default; margin-left: 10px; /*padding-right: 25px; */")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("To"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Same as the From field except for a 90px width and its own placeholder and title.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtTDate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtTDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "serchdateclass")
            ctrl.ID = "txtTDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90PX; position: relative;")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "To Date")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "To Date")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSpan3() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Span3 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Span3"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "<%--UserName--%>")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default; margin-left: 10px; /*padding-right: 25px; */")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Alias"))
            Return ctrl
        End Function

        ''' <summary>
        ''' The same class is used for the alias box even though it is not a date field, so any
        ''' script or style keyed on that class also applies here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtAlias() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtAlias = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "serchdateclass")
            ctrl.ID = "txtAlias"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 150PX; position: relative;")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Item Alias")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Item Alias")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSpan4() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Span4 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Span4"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "<%--UserName--%>")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: default; margin-left: 10px; /*padding-right: 25px; */")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Item"))
            Return ctrl
        End Function

        ''' <summary>
        ''' The widest of the four inputs, at 250px against 100, 90 and 150 for the others.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtItem() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtItem = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "serchdateclass")
            ctrl.ID = "txtItem"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 250pX; position: relative;")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Item Name")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Item Name")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        ''' <summary>
        ''' A server Button, so clicking it causes a postback. No click handler is attached here,
        ''' and with SupportAutoEvents False any handler has to be wired explicitly.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlPendingSearch() As Button
            Dim ctrl As Button = New Button()
            PendingSearch = ctrl
            ctrl.TemplateControl = Me
            ' The theme skin is applied before the properties below are assigned, so each explicit
            ' Text, CssClass and ToolTip value overrides whatever the skin sets.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Text = "Search [Alt+R]"
            ' AccessKey "R" is what makes the "[Alt+R]" hint in the button text work in browsers
            ' that use Alt as the access-key modifier.
            ctrl.AccessKey = "R"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "PendingSearch"
            ctrl.ToolTip = "Click to search"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-top: 0px;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Template builder whose content is a single resource literal, the 2399-character slice
        ''' that starts at offset 967 (967 + 2399 = 3366), immediately after the titledisplay slice.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(967, 2399, True))
        End Sub

        ''' <summary>
        ''' Unlike the other hidden fields, this one is not stored in a page field, so it is
        ''' reachable only through the control tree, for example by FindControl with "hdnItemId".
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemId"
            ' Its value is supplied when data binding reaches this control: the DataBinding event
            ' fires during DataBind and runs the handler registered here.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control12
            Return ctrl
        End Function

    End Class

End Namespace
