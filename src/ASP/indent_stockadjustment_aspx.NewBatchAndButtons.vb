Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class indent_stockadjustment_aspx
        Inherits Global.Indent_StockAdjustment

        ''' <summary>
        ''' The New Batch dialog. It starts hidden; the page script opens it as a dialog kept inside
        ''' the form, so the footer's fields are posted with its Add and Clear buttons.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivAddNewBatch() As HtmlGenericControl
            ' The tag given to the constructor is the one rendered, so this is a plain div.
            ' Everything added through the parser below becomes its children, rendered in the
            ' order it is added.
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            ' The page field is set to this instance before anything else, so code-behind that
            ' refers to DivAddNewBatch gets the same div that is rendered.
            DivAddNewBatch = ctrl
            ' TemplateControl ties the control to this page, which is the base for resolving any
            ' relative path inside it.
            ctrl.TemplateControl = Me
            ctrl.ID = "DivAddNewBatch"
            ' These are jQuery UI's dialog classes, so the div carries the dialog frame's styling
            ' in its own markup.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ui-dialog ui-widget ui-widget-content ui-corner-all ui-front ui-draggable ui-resizable")
            ' The div is hidden with CSS rather than with Visible = False. It and its inputs are
            ' still rendered and stay inside the form, so every field in it posts back with the
            ' rest of the page.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Dim repeaterCtl As Repeater
            Dim salesTaxCtl, allowLessMrpCtl, qtyRoundCtl, rateRoundCtl As HtmlInputHidden
            ' For a generic control, AddParsedSubObject appends to its Controls. The sequence of
            ' calls below therefore fixes both the child order and the render order.
            Dim parser As IParserAccessor = ctrl
            ' The literal controls hold only line breaks and indentation. They keep the rendered
            ' markup laid out and carry no behaviour.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            ' The repeater is added first, so its table is the first thing inside the dialog,
            ' above the four hidden fields.
            repeaterCtl = __BuildControlrptNewBatch()
            parser.AddParsedSubObject(repeaterCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            ' The hidden fields after the repeater sit inside the dialog div. Being hidden inputs,
            ' they are never seen, and they post with the form whether or not the dialog is shown.
            salesTaxCtl = __BuildControlhdnSalesTax()
            parser.AddParsedSubObject(salesTaxCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            allowLessMrpCtl = __BuildControlhdnFootAllowLessMRP()
            parser.AddParsedSubObject(allowLessMrpCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            ' hidQtyRound and hidRateRound are added last. Unlike the two hidden fields before
            ' them, they are created without a value.
            qtyRoundCtl = __BuildControlhidQtyRound()
            parser.AddParsedSubObject(qtyRoundCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            rateRoundCtl = __BuildControlhidRateRound()
            parser.AddParsedSubObject(rateRoundCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            ' The div is returned to the caller, which places it in the page's control tree.
            Return ctrl
        End Function

        ''' <summary>
        ''' Bound to an empty table, so it renders only its header (the dialog's table and column
        ''' heads) and its footer (the entry fields and the Add and Clear buttons). The buttons'
        ''' commands reach rptNewBatch.ItemCommand.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptNewBatch() As Repeater
            Dim repeater As New Repeater()
            ' The field is assigned before the templates are set, so it refers to this repeater
            ' when the code-behind binds it and handles its commands.
            rptNewBatch = repeater
            repeater.TemplateControl = Me
            ' CompiledTemplateBuilder wraps the delegate. Each time the repeater instantiates its
            ' header, it calls __BuildControl__control91 with the new header item as the container
            ' to fill.
            repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control91))
            ' No ItemTemplate is set, so rows from the bound data produce no markup. The header
            ' and this footer are the dialog's whole table.
            repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control92))
            ' The repeater and each of its items are naming containers, so the footer's controls
            ' get client ids and names prefixed by rptNewBatch and the footer item. None of them
            ' is kept in a page field, so code-behind must find them through the footer item.
            repeater.ID = "rptNewBatch"
            Return repeater
        End Function

        ''' <summary>
        ''' One row of fourteen cells under the header's fourteen columns, then the closing tags of
        ''' the table the header opened.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control92(ByVal ctrl As Control)
            ' The locals follow cell order: eight hidden inputs and a text input for the first
            ' cell, then one control or one pair per later cell, ending with the two image
            ' buttons.
            Dim control93, control94, control95, control96, control97, control98, control99, control100 As HtmlInputHidden
            Dim control101, control102, control103, control104 As HtmlInputText
            Dim control105 As HtmlSelect
            Dim control106 As HtmlInputText
            Dim control107 As HtmlSelect
            Dim control108, control109, control110 As HtmlInputText
            Dim control111 As HtmlInputHidden
            Dim control112, control113 As HtmlInputText
            Dim control114 As HtmlInputHidden
            Dim control115, control116 As ImageButton
            ' ctrl is the footer RepeaterItem that the repeater passes in. The literals and
            ' controls below are appended to it in document order.
            Dim parser As IParserAccessor = ctrl
            ' This opens the only row and its first cell. The cell widths that follow add up to
            ' 98% (10+7+7+7+5+5+5+10+10+7+10+11+2+2), which leaves the rest of the row to the
            ' browser.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <tr>" & vbCrLf & "                        <td style=""width: 10%;"">" & vbCrLf & "                            "))
            ' The first cell holds the eight hidden inputs built by __BuildControl__control93 to
            ' __BuildControl__control100, then the text input from __BuildControl__control101.
            control93 = __BuildControl__control93()
            parser.AddParsedSubObject(control93)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            control94 = __BuildControl__control94()
            parser.AddParsedSubObject(control94)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            control95 = __BuildControl__control95()
            parser.AddParsedSubObject(control95)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            control96 = __BuildControl__control96()
            parser.AddParsedSubObject(control96)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            control97 = __BuildControl__control97()
            parser.AddParsedSubObject(control97)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            control98 = __BuildControl__control98()
            parser.AddParsedSubObject(control98)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            control99 = __BuildControl__control99()
            parser.AddParsedSubObject(control99)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            control100 = __BuildControl__control100()
            parser.AddParsedSubObject(control100)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            control101 = __BuildControl__control101()
            parser.AddParsedSubObject(control101)
            ' The second cell, 7% wide and right-aligned, holds the text input from
            ' __BuildControl__control102.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 7%; text-align: right;"">" & vbCrLf & "                            "))
            control102 = __BuildControl__control102()
            parser.AddParsedSubObject(control102)
            ' The third cell, 7% wide with 5px of right padding, holds the text input from
            ' __BuildControl__control103.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 7%; text-align: right; padding-right: 5px;"">" & vbCrLf & "                            "))
            control103 = __BuildControl__control103()
            parser.AddParsedSubObject(control103)
            ' The fourth cell holds the read-only expiry date input.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 7%;"">" & vbCrLf & "                            "))
            control104 = __BuildControl__control104()
            parser.AddParsedSubObject(control104)
            ' The fifth cell, 5% wide, holds the purchase type select.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 5%;"">" & vbCrLf & "                            "))
            control105 = __BuildControl__control105()
            parser.AddParsedSubObject(control105)
            ' The sixth cell holds the purchase rate, right-aligned.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                            "))
            control106 = __BuildControl__control106()
            parser.AddParsedSubObject(control106)
            ' The seventh cell holds the MRP type select.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                            "))
            control107 = __BuildControl__control107()
            parser.AddParsedSubObject(control107)
            ' The eighth and ninth cells, 10% each with 5px of right padding, hold the original
            ' MRP and then the new MRP.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 10%; text-align: right; padding-right: 5px;"">" & vbCrLf & "                            "))
            control108 = __BuildControl__control108()
            parser.AddParsedSubObject(control108)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 10%; text-align: right; padding-right: 5px;"">" & vbCrLf & "                            "))
            control109 = __BuildControl__control109()
            parser.AddParsedSubObject(control109)
            ' The tenth cell holds the read-only tax description followed by its hidden code, so
            ' the two post together.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 7%;"">" & vbCrLf & "                            "))
            control110 = __BuildControl__control110()
            parser.AddParsedSubObject(control110)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            control111 = __BuildControl__control111()
            parser.AddParsedSubObject(control111)
            ' The eleventh cell holds the supplier text.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 10%;"">" & vbCrLf & "                            "))
            control112 = __BuildControl__control112()
            parser.AddParsedSubObject(control112)
            ' The twelfth cell is the widest at 11%. It holds the store name followed by the
            ' hidden store code.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 11%;"">" & vbCrLf & "                            "))
            control113 = __BuildControl__control113()
            parser.AddParsedSubObject(control113)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            control114 = __BuildControl__control114()
            parser.AddParsedSubObject(control114)
            ' The last two cells, 2% each, hold Add and then Clear. Their commands bubble out of
            ' the footer item to the repeater.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 2%;"">" & vbCrLf & "                            "))
            control115 = __BuildControl__control115()
            parser.AddParsedSubObject(control115)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width: 2%;"">" & vbCrLf & "                            "))
            control116 = __BuildControl__control116()
            parser.AddParsedSubObject(control116)
            ' Closes the row, and the body and table opened in the header template.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr></tbody></table>" & vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' Read-only: the date comes from the date picker the page script attaches, as dd/mm/yyyy.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control104() As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            ' Setting type to text repeats what HtmlInputText renders by default.
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txt_NewExpiryDate"
            ' The class names are hooks for the page script and the style sheet. The extra spaces
            ' between them do not matter, since a class list is split on whitespace.
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory   jumpFocusToNext")
            ' The input is read-only, not disabled. Browsers still submit a read-only input's
            ' value, so the picked date posts back.
            CType(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 8em; text-align: left;")
            ' Many inputs in this row share tabindex 8. Browsers order equal tabindex values by
            ' their position in the document, so Tab walks them from left to right.
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "8")
            ' 10 is exactly the length of dd/mm/yyyy: 2 + 1 + 2 + 1 + 4 characters.
            input.MaxLength = 10
            Return input
        End Function

        ''' <summary>
        ''' Purchase type: N (No), B (Box), P (Pack). The first option is selected until the script
        ''' sets the item's own type.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control105() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            ctrl.TemplateControl = Me
            ' This ID only has to be unique within the footer item. The name that posts back
            ' carries the repeater and item prefixes.
            ctrl.ID = "cmbPurType"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5em;text-align:right;")
            ' cmbMrpType calls the same helper, so the two selects offer identical options.
            __SetTypeOptions(ctrl)
            Return ctrl
        End Function

        ''' <summary>
        ''' The options N (No), B (Box) and P (Pack). They are also the select's data source: binding
        ''' the repeater binds the select, and Mono's HtmlSelect empties its items whenever it is bound,
        ''' so the binding rebuilds them from this source instead of leaving the select empty.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __SetTypeOptions(ByVal ctrl As HtmlSelect)
            ' The array is built fresh on each call, so each select gets its own data source and
            ' the two selects share nothing.
            Dim options As ListItem() = {New ListItem("No", "N"), New ListItem("Box", "B"), New ListItem("Pack", "P")}
            For Each item As ListItem In options
                ' Copies go into Items instead of the array's own ListItem objects. Marking an
                ' item selected in the select therefore leaves the data source's items untouched.
                ctrl.Items.Add(New ListItem(item.Text, item.Value))
            Next
            ' Nothing is bound here. The source is read only when DataBind reaches this select.
            ctrl.DataSource = options
            ' "Text" and "Value" name ListItem's own properties. Binding therefore yields No/N,
            ' Box/B and Pack/P, the same pairs added above.
            ctrl.DataTextField = "Text"
            ctrl.DataValueField = "Value"
        End Sub

        ''' <summary>
        ''' This is the purchase rate input. DebuggerNonUserCode makes the debugger step over this
        ''' builder and the others like it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txt_NewPurrate"
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory   jumpFocusToNext")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 87%; text-align: right;")
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "8")
            ' A keypress handler that returns false cancels that key. This governs typing only, so
            ' pasted text and the posted value do not pass through numDotOnly.
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
            ' MaxLength renders the maxlength attribute, which is an 18-character limit enforced
            ' by the browser.
            input.MaxLength = 18
            Return input
        End Function

        ''' <summary>
        ''' MRP type, with the same three options as the purchase type.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control107() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "cmbMrpType"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5em;text-align:right;")
            __SetTypeOptions(ctrl)
            Return ctrl
        End Function

        ''' <summary>
        ''' This is the original MRP input. It is built like the purchase rate and new MRP inputs,
        ''' apart from its ID and width.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control108() As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            ' Unlike its neighbours, this ID is spelled txt_originalMrp, without the New prefix. A
            ' lookup by ID has to use this exact form.
            input.ID = "txt_originalMrp"
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory   jumpFocusToNext")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "8")
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
            input.MaxLength = 18
            Return input
        End Function

        ''' <summary>
        ''' This is the new MRP input, the right-hand one of the two MRP cells.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control109() As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txt_NewMrp"
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory   jumpFocusToNext")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "8")
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
            input.MaxLength = 18
            Return input
        End Function

        ''' <summary>
        ''' The tax's description, read-only; its code travels in hidNewTxCode beside it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control110() As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtNewBatchTax"
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "8")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 80%;")
            ' The 18-character limit only bounds typing, which read-only already prevents. A value
            ' set by script is not cut to this length.
            input.MaxLength = 18
            ' Being read-only, the description can be shown but changed only by script, and it
            ' still posts back.
            CType(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return input
        End Function

        ''' <summary>
        ''' This holds the tax code that goes with the description in txtNewBatchTax.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control111() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidNewTxCode"
            hidden.Value = ""
            Return hidden
        End Function

        ''' <summary>
        ''' The supplier as typed; the page script copies it into hidNewSupCode.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control112() As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txt_NewSupplier"
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "8")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 88%;")
            ' clsDictList joins the usual Mandatory and jumpFocusToNext hooks. No MaxLength is
            ' set, so the browser puts no limit on the supplier text.
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory  clsDictList jumpFocusToNext")
            Return input
        End Function

        ''' <summary>
        ''' The store's name; its code travels in hidNewStoreCode beside it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control113() As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txt_NewStore"
            ' tabindex 9 puts the store after every tabindex-8 field of the row, whatever their
            ' position in the document.
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "9")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 88%;")
            ' This field has only the Mandatory class. Unlike the other entry fields, it lacks
            ' jumpFocusToNext.
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return input
        End Function

        ''' <summary>
        ''' This holds the store code paired with txt_NewStore.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidNewStoreCode"
            hidden.Value = ""
            Return hidden
        End Function

        ''' <summary>
        ''' The dialog's Add. Its ID differs from the entry row's StoreReqImagebtnAdd, so a name
        ''' ending in either picks one button; the command name is the same.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control115() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            ' The theme's style sheet skin is applied before the properties below are set, so each
            ' value set afterwards wins over the skin's.
            button.ApplyStyleSheetSkin(Me)
            ' The relative URL is resolved against this page's folder, which is why
            ' TemplateControl is set first.
            button.ImageUrl = "../Img/OK.png"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 2px; margin-top: 0px;")
            ' A click posts back. The command bubbles from the footer item to the repeater, which
            ' raises ItemCommand with CommandName AddRow.
            button.CommandName = "AddRow"
            button.CssClass = "NewButton"
            button.ID = "NewBatchImagebtnAdd"
            button.ToolTip = "Add Item"
            ' TabIndex is a Short, hence the conversion. 10 puts Add after the store field (9) and
            ' before Clear (11).
            button.TabIndex = CType(10, Short)
            Return button
        End Function

        ''' <summary>
        ''' This is the dialog's Clear button, the counterpart of NewBatchImagebtnAdd.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control116() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ImageUrl = "../Img/Clear.png"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 2px; margin-top: 0px;")
            ' Clear posts back like Add and reaches ItemCommand with CommandName ClearTxt. The one
            ' event serves both buttons, and the handler tells them apart by name.
            button.CommandName = "ClearTxt"
            button.CssClass = "NewButton"
            button.ID = "NewBatchImagebtnClear"
            button.ToolTip = "Clear"
            ' 11 is the last stop in the row's tab order.
            button.TabIndex = CType(11, Short)
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnSalesTax() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ' Unlike the footer's inputs, this one is kept in a page field, so code-behind can
            ' read and set it without searching the repeater.
            hdnSalesTax = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSalesTax"
            ' It is rendered with an empty value until something sets it.
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnFootAllowLessMRP() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ' It is kept in a page field like hdnSalesTax and also starts empty.
            hdnFootAllowLessMRP = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFootAllowLessMRP"
            ctrl.Value = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' The hospital's inventory decimals, set by LoadInitData.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidQtyRound() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidQtyRound = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidQtyRound"
            Return ctrl
        End Function

        ''' <summary>
        ''' The hospital's rate decimals, set by LoadInitData.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidRateRound() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidRateRound = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidRateRound"
            Return ctrl
        End Function

        ''' <summary>
        ''' Where the page script shows an item's batches (BindBatch's HTML). Its container
        ''' divDisplayHead starts hidden as well; the script shows both.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivDisplay() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divDisplay = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divDisplay"
            ' The div is hidden by inline CSS, so the element exists in the page for the script to
            ' fill and show.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Dim parser As IParserAccessor = ctrl
            ' Its only server-side child is whitespace. The batch markup is written into it in the
            ' browser, so on postback the server holds none of it as controls.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlviewList() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            viewList = ctrl
            ctrl.TemplateControl = Me
            ' With type button, the browser never submits the form on a click. All the click does
            ' is run the onclick below.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "viewList"
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click to view previous")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.Value = "View Previous"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "ChagePageView()")
            Return ctrl
        End Function

        ''' <summary>
        ''' A client-side button: the script prints the adjustment in view. LoadInitData hides it
        ''' until an adjustment is viewed.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnPrint() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            btnPrint = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnPrint"
            ' accesskey P matches the label's Alt+P, though the actual key combination depends on
            ' the browser.
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "P")
            ctrl.Value = "Print [Alt+P]"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;")
            ' The onclick returns the function's result, which could cancel a default action, but
            ' a type=button input has none.
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "return PrintAdjustment();")
            Return ctrl
        End Function

        ''' <summary>
        ''' Save as the user sees it. Its client click returns false, so it never posts itself: the
        ''' script checks the monthly process first and then clicks the hidden SaveButton.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnTempSave() As Button
            ' Button renders as a submit input, so without the client click's false it would post
            ' the form by itself.
            Dim ctrl As Button = New Button()
            btnTempSave = ctrl
            ctrl.TemplateControl = Me
            ' The skin is applied first, as with the image buttons, so the CssClass, text and
            ' style set below take precedence.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnTempSave"
            ctrl.CssClass = "NewButton"
            ctrl.ToolTip = "Click to save"
            ' AccessKey S matches the label's Alt+S.
            ctrl.AccessKey = "S"
            ctrl.Text = "Save [Alt+S]"
            ctrl.OnClientClick = "return SaveAdjustment();"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;")
            Return ctrl
        End Function

        ''' <summary>
        ''' The button SaveButton_Click handles. Hidden; the script clicks it once the monthly
        ''' process check allows the save.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSaveButton() As Button
            Dim ctrl As Button = New Button()
            SaveButton = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SaveButton"
            ctrl.Text = "Save"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' The button is hidden by CSS, not by Visible = False. An invisible server control is
            ' not rendered at all, so the script would have no element to click and
            ' SaveButton_Click could not fire.
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; display: none;")
            Return ctrl
        End Function

        ''' <summary>
        ''' A server button: assigning the field hooks up BackButton_ServerClick, and with a
        ''' ServerClick handler the button renders a postback in its onclick. Shown while an
        ''' adjustment is viewed.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlBackButton() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            BackButton = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "BackButton"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.Value = "Cancel [Alt+C]"
            ' The button is hidden by inline CSS, so the element and its postback onclick are in
            ' the page while it is not shown.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px; display: none")
            ' accesskey C matches the label's Alt+C.
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "C")
            Return ctrl
        End Function

        ''' <summary>
        ''' Delete: the script asks for the reason and posts MsgButton with CancelMasterEntry.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlBtnCancel() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            BtnCancel = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "BtnCancel"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' The label reads Delete, but script and code-behind address this button by its ID,
            ' BtnCancel.
            ctrl.Value = "Delete[Alt+L]"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "L")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "return CancelAdjustment();")
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden; MsgButton_Click acts on hdnActionState. Its client id is written into the page
        ''' script by __Render__control1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMsgButton() As Button
            Dim ctrl As Button = New Button()
            MsgButton = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MsgButton"
            ' The text is empty because the button is never seen, only clicked by script.
            ctrl.Text = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' The button is hidden by CSS for the same reason as SaveButton: it must be rendered
            ' for the script to click it.
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; display: none")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnItCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ' The field is kept in a page field for the code-behind. No value is set when it is
            ' built.
            hdnItCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItCode"
            Return ctrl
        End Function

    End Class

End Namespace
