' Builds the server-side controls for a table row and a set of entry fields on a stock adjustment
' page. The row builder calls one builder per child and passes each result to the container
' through IParserAccessor.AddParsedSubObject. It puts LiteralControl markup between the children,
' so the rendered HTML keeps the row and cell tags around them. Each single-control builder makes
' a new control, points its TemplateControl at this page, sets the type attribute, the ID and
' either a starting value or client attributes, and returns it without attaching it anywhere, so
' the caller decides where it goes. Names such as numDotOnly, NumOnly, Mandatory and
' jumpFocusToNext appear only as attribute strings; the browser resolves them against the page's
' script and styles.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class indent_stockadjustment_aspx
        Inherits Global.Indent_StockAdjustment

        ''' <summary>
        ''' DebuggerNonUserCode makes the debugger step over these builders by default, so
        ''' breakpoints set inside them are the only way to stop here.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub __BuildControl__control11(ByVal container As Control)
            ' There are thirty-three hidden inputs, numbered 12 through 44. Each local holds a
            ' builder's result only until it is handed to the parser. Nothing here stores them in
            ' fields, so later code reaches them only through the container's child controls.
            Dim hidden12, hidden13, hidden14, hidden15, hidden16, hidden17, hidden18, hidden19, hidden20, hidden21, hidden22, hidden23, hidden24, hidden25, hidden26, hidden27, hidden28, hidden29, hidden30, hidden31, hidden32, hidden33, hidden34, hidden35, hidden36, hidden37, hidden38, hidden39, hidden40, hidden41, hidden42, hidden43, hidden44 As HtmlInputHidden
            ' A DataBoundLiteralControl gets its text when data binding runs, not when it is
            ' built, so it shows nothing until the container is bound.
            Dim literal45 As DataBoundLiteralControl
            ' The first button ends the first cell after the hidden inputs. The second button sits
            ' alone in the second, centred cell.
            Dim button46, button47 As ImageButton
            ' Control implements IParserAccessor, so this is a widening conversion. For the base
            ' Control implementation, AddParsedSubObject adds a Control to the container's
            ' Controls collection, and the order of the calls below becomes the child order and
            ' the render order.
            Dim parser As IParserAccessor = container
            ' This literal opens the row and its first, 3% wide cell. The whitespace literals are
            ' real child controls, so they count toward the container's Controls: 1 opening
            ' literal, 33 hidden inputs, 32 separators, the bound literal, two buttons and two
            ' cell literals give 71 children.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <tr>" & vbCrLf & "                                            <td  style=""width: 3%;"">" & vbCrLf & "                                                "))
            ' Because a separator literal follows each hidden input, hidden input N sits at index
            ' 1 + 2 × (N − 12). For example, hidden12 is at index 1 and hidden44 at index 65. Any
            ' positional lookup depends on this exact interleaving.
            hidden12 = __BuildControl__control12()
            ' All hidden inputs render inside the first cell, so they sit in the same row as the
            ' buttons and their values go back to the server with the form.
            parser.AddParsedSubObject(hidden12)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden13 = __BuildControl__control13()
            parser.AddParsedSubObject(hidden13)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden14 = __BuildControl__control14()
            parser.AddParsedSubObject(hidden14)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden15 = __BuildControl__control15()
            parser.AddParsedSubObject(hidden15)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden16 = __BuildControl__control16()
            parser.AddParsedSubObject(hidden16)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden17 = __BuildControl__control17()
            parser.AddParsedSubObject(hidden17)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden18 = __BuildControl__control18()
            parser.AddParsedSubObject(hidden18)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden19 = __BuildControl__control19()
            parser.AddParsedSubObject(hidden19)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden20 = __BuildControl__control20()
            parser.AddParsedSubObject(hidden20)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden21 = __BuildControl__control21()
            parser.AddParsedSubObject(hidden21)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden22 = __BuildControl__control22()
            parser.AddParsedSubObject(hidden22)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden23 = __BuildControl__control23()
            parser.AddParsedSubObject(hidden23)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden24 = __BuildControl__control24()
            parser.AddParsedSubObject(hidden24)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden25 = __BuildControl__control25()
            parser.AddParsedSubObject(hidden25)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden26 = __BuildControl__control26()
            parser.AddParsedSubObject(hidden26)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden27 = __BuildControl__control27()
            parser.AddParsedSubObject(hidden27)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden28 = __BuildControl__control28()
            parser.AddParsedSubObject(hidden28)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden29 = __BuildControl__control29()
            parser.AddParsedSubObject(hidden29)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden30 = __BuildControl__control30()
            parser.AddParsedSubObject(hidden30)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden31 = __BuildControl__control31()
            parser.AddParsedSubObject(hidden31)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden32 = __BuildControl__control32()
            parser.AddParsedSubObject(hidden32)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden33 = __BuildControl__control33()
            parser.AddParsedSubObject(hidden33)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden34 = __BuildControl__control34()
            parser.AddParsedSubObject(hidden34)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden35 = __BuildControl__control35()
            parser.AddParsedSubObject(hidden35)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden36 = __BuildControl__control36()
            parser.AddParsedSubObject(hidden36)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden37 = __BuildControl__control37()
            parser.AddParsedSubObject(hidden37)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden38 = __BuildControl__control38()
            parser.AddParsedSubObject(hidden38)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden39 = __BuildControl__control39()
            parser.AddParsedSubObject(hidden39)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden40 = __BuildControl__control40()
            parser.AddParsedSubObject(hidden40)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden41 = __BuildControl__control41()
            parser.AddParsedSubObject(hidden41)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden42 = __BuildControl__control42()
            parser.AddParsedSubObject(hidden42)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden43 = __BuildControl__control43()
            parser.AddParsedSubObject(hidden43)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ' This is the last hidden input; unlike the ones before it, no separator literal
            ' follows.
            hidden44 = __BuildControl__control44()
            parser.AddParsedSubObject(hidden44)
            ' The bound literal is added right after hidden44 with no whitespace between them, so
            ' it lands at index 66, with button46 at 67.
            literal45 = __BuildControl__control45()
            parser.AddParsedSubObject(literal45)
            button46 = __BuildControl__control46()
            parser.AddParsedSubObject(button46)
            ' This literal closes the first cell and opens the second, which is centred. It sits
            ' at index 68, which puts button47 at 69.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 3%; text-align: center;"">" & vbCrLf & "                                                "))
            button47 = __BuildControl__control47()
            parser.AddParsedSubObject(button47)
            ' This literal closes the row, at index 70. Its trailing whitespace keeps the
            ' indentation of the markup that follows.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' Each single-control builder follows the same steps. Setting TemplateControl to Me ties
        ''' the control to this page before it joins any tree. SetAttribute writes type="hidden"
        ''' into the control's attribute collection. This field starts as an empty value.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control49() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootItemSlno"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control50() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' This field starts as the text "NIL", not empty, so a check that only tests for an
            ' empty string would treat this starting state as already holding a value.
            ctrl.ID = "hidFooterDbSerialNo"
            ctrl.Value = "NIL"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control51() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' This field starts empty, so until something assigns it the form posts back an empty
            ' value for it.
            ctrl.ID = "hidStoreCode"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control52() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Like the store field above, this one starts empty.
            ctrl.ID = "hidSuppCode"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control53() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' No Value is assigned here, so the control keeps its default instead of an explicit
            ' empty value.
            ctrl.ID = "hidtypeVal"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control54() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFooterItemCancel"
            ' This field starts as "I", not empty. Code that resets the footer row must restore
            ' "I" to return it to its starting state.
            ctrl.Value = "I"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control55() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFooterdoctype"
            ' This field starts as an explicit empty value.
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control56() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' As with hidtypeVal, no Value is set, so the default stays.
            ctrl.ID = "hidFooterdocno"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control57() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFooteritcslno"
            ' This field starts as an explicit empty value.
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control58() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDocdt"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control59() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' This hidden field and the ones that follow each start empty or with no value; the
            ' page fills them after the control is built.
            ctrl.ID = "hidPurtype"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control60() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' No Value is set here, and the same holds for the hidden fields built next
            ' (hidnewmrp, hidnewOrgMrp, hidnewbatch, hidnewexpiry). Their Value keeps the
            ' control's default until something assigns it.
            ctrl.ID = "hidMrptype"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control61() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidstrip"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control62() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidpack"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control63() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidnewpurrate"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control64() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidnewmrp"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control65() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidnewOrgMrp"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control66() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidnewbatch"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control67() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidnewexpiry"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control68() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Unlike the neighbouring new-value fields above, this one is given an explicit empty
            ' Value.
            ctrl.ID = "hidnewsupplier"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control69() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' No Value is set, so this field keeps the control's default.
            ctrl.ID = "hdnItcNew"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control70() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "htditemtxcode"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control71() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' These three footer fields all start with an explicit empty value.
            ctrl.ID = "hdnFooterMedCode"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control72() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFooterITNQOH"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control73() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFooterITNLQOH"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control74() As HtmlInputText
            ' From here on the builders create visible text inputs. Each one is tied to the page
            ' the same way the hidden fields are.
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_ItemAlias"
            ' The class string holds three separate CSS class names that the page's styles and
            ' scripts can select on. This input shares tabindex 7 with txt_Item. Browsers order
            ' equal positive tabindex values by document position, so render order decides which
            ' of the two gets focus first.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList jumpFocusToNext")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control75() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_Item"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList jumpFocusToNext")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            ' Setting autofocus to an empty string still renders the attribute. Presence alone
            ' turns this boolean attribute on, so the browser focuses this field when the page
            ' loads. Autocomplete off stops the browser from offering earlier entries.
            CType(ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control76() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_batch"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 92%; text-align: left; background-color: white;")
            ' Browsers leave disabled inputs out of form submission, so a value placed here on the
            ' client does not post back unless script enables the field first. The white
            ' background keeps it looking like an editable box.
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control77() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_qoh"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 86%; text-align: right; background-color: white;")
            ' The numDotOnly keypress filter only matters after script enables the field. A
            ' disabled input cannot take focus or keystrokes.
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
            ctrl.Disabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control78() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_looseQty"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 86%; text-align: right; background-color: white;")
            ' While the field is disabled, its tabindex 8 has no effect, because disabled fields
            ' are skipped in the tab order.
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "8")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
            ctrl.Disabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control79() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_phystock"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "8")
            ' NumOnly filters keystrokes, and MaxLength 5 renders maxlength="5". Together they cap
            ' typed input at five characters, so the largest entry reachable by typing digits is
            ' 99999.
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumOnly(event)")
            ' maxlength only limits what the browser accepts. A value posted by other means is not
            ' shortened by this setting.
            ctrl.MaxLength = 5
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control80() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_looseqtock"
            ' This input has no tabindex, so in tab order it comes after every element with a
            ' positive tabindex, such as the 7, 8 and 9 fields in this row.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 93%; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumOnly(event)")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' The same five-character cap applies as for txt_phystock, so typed input is capped at
            ' 99999 if only digits go through the filter.
            ctrl.MaxLength = 5
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control81() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtTax"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsDictList jumpFocusToNext")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: left;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' A readonly field, unlike a disabled one, is still sent with the form, so whatever
            ' script writes here posts back. The user cannot type into it.
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control82() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_Store"
            ' This field is marked Mandatory but is also readonly, so a value can only reach it
            ' through script and not by typing. Like txtTax, it is still submitted with the form.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory  clsDictList jumpFocusToNext")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: left;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control83() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_Remarks"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: left;")
            ' Tabindex 9 puts this field after the 7 and 8 fields when tabbing. MaxLength 30
            ' renders maxlength="30", which limits typed remarks to thirty characters.
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "9")
            ctrl.MaxLength = 30
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

    End Class

End Namespace
