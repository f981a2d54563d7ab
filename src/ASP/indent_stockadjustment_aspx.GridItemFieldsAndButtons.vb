' Builds the per-row controls of a Repeater item template and fills them from each row's data
' item. Each build function creates one control, ties it to this page, sets its ID and attributes,
' and attaches a DataBinding handler; nothing is read from the data at build time. When the item
' is data bound, each handler casts its binding container to a RepeaterItem and copies one or more
' named fields into the control as strings formatted with the current culture. Hidden inputs each
' carry one field, a literal renders the visible table cells with row values between static HTML,
' and two image buttons carry the row's ItemSlno as their command argument.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class indent_stockadjustment_aspx
        Inherits Global.Indent_StockAdjustment

        ''' <summary>
        ''' Copies the row's orgMrp field into the hidden input that raised DataBinding, so it must
        ''' only be wired to an HtmlInputHidden that sits inside a RepeaterItem.
        ''' </summary>
        Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' BindingContainer is the nearest naming container, here the RepeaterItem; if the
            ' control sits under another container type, the cast throws an InvalidCastException.
            container = CType(target.BindingContainer, RepeaterItem)
            ' DataItem is an Object indexed late-bound by field name, so the bound row must expose
            ' a string indexer such as a DataRowView; Convert.ToString turns Nothing or DBNull
            ' into an empty string rather than throwing.
            target.Value = Convert.ToString(container.DataItem("orgMrp"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Creates the hidden input for the supplier field; it only attaches the handler, and the
        ''' value is filled later when the repeater item is data bound.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ' Sets TemplateControl to this page so that the control resolves relative paths and
            ' templates against the page rather than a user control.
            ctrl.TemplateControl = Me
            ' Writes the type attribute through IAttributeAccessor, which puts it straight into
            ' the rendered attribute collection.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' The ID repeats in every row, but the RepeaterItem is a naming container, so the
            ' client IDs stay unique per row; server code must find the control with FindControl
            ' on the item.
            ctrl.ID = "hidsupplier"
            ' The handler runs only when DataBind reaches this item, so the control is empty on a
            ' postback that rebuilds items from view state without rebinding.
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control34
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' A missing supplier column makes the indexer throw during binding, not at build time.
            target.Value = Convert.ToString(container.DataItem("supplier"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds the ItcNew field per row; the handler below is the only place its value is
            ' assigned.
            ctrl.ID = "hidItcNew"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control35
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("ItcNew"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds the itnstrip field, paired with hiditnpack below, which holds itnpack.
            ctrl.ID = "hiditnstrip"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control36
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("itnstrip"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            ' ID is assigned before the type attribute here, unlike the other hidden inputs; the
            ' order has no effect on the result.
            ctrl.ID = "hiditnpack"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control37
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("itnpack"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidpurtype"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control38
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Formatting uses CurrentCulture, so numeric fields follow the thread culture; for
            ' example, 12.5 renders as "12,5" under a culture that uses a comma as the decimal
            ' separator.
            target.Value = Convert.ToString(container.DataItem("purtype"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidmrptype"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control39
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("mrptype"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hiddocdt"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control40
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' A DateTime docdt is written in the current culture's date format, so any client code
            ' that parses this hidden value depends on that culture.
            target.Value = Convert.ToString(container.DataItem("docdt"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidtxcode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control41
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("txcode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' The hdn prefix here and on the next input differs from the hid prefix of the others,
            ' so lookups by ID must use the exact names.
            ctrl.ID = "hdnITNQOH"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control42
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' The source field name contains an underscore (ITN_QOH) while the control ID has
            ' none.
            target.Value = Convert.ToString(container.DataItem("ITN_QOH"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnITNLQOH"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control43
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("ITN_LQOH"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' The tax value is kept in this hidden input and also shown in a visible cell of the
            ' literal built below.
            ctrl.ID = "hidTax"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control44
            result = ctrl
            Return result
        End Function

        Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("tax"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As DataBoundLiteralControl
            Dim result As DataBoundLiteralControl
            ' Takes 12 static strings and 11 data-bound strings, rendered alternately as static 0,
            ' bound 0, static 1, bound 1 and so on, ending with static 11; the indexes used below
            ' must stay within those counts.
            Dim literal As New DataBoundLiteralControl(12, 11)
            literal.TemplateControl = Me
            ' Static 0 only adds whitespace, so bound 0 (Slno) is written into the cell that the
            ' surrounding markup has already opened.
            literal.SetStaticString(0, vbCrLf & "                                                ")
            ' Each later static string closes the current cell and opens the next one with its
            ' width, so bound value n lands in the cell opened by static n.
            literal.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 10%;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 24%;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 10%;"">" & vbCrLf & "                                                ")
            ' QOH and LooseQuantity go into cells with the hideq class, which lets styling hide
            ' those two columns without removing the values.
            literal.SetStaticString(4, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='hideq' style=""width: 7%; text-align: right"">" & vbCrLf & "                                                ")
            literal.SetStaticString(5, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='hideq' style=""width: 7%; text-align: right"">" & vbCrLf & "                                                ")
            literal.SetStaticString(6, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 7%; text-align: right"">" & vbCrLf & "                                                ")
            literal.SetStaticString(7, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 7%; text-align: right; padding-right: 5px;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(8, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 9%;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(9, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 9%;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(10, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 10%;"">" & vbCrLf & "                                                ")
            ' The last static string opens a narrow centered cell and has no bound value after it,
            ' leaving that cell for the edit and delete buttons that follow.
            literal.SetStaticString(11, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 3%; text-align: center;"">" & vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control45
            result = literal
            Return result
        End Function

        ''' <summary>
        ''' Fills all 11 bound slots from one row; a missing field throws in the late-bound lookup
        ''' and stops the item from binding.
        ''' </summary>
        Public Sub __DataBind__control45(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(container.DataItem("Slno"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, Convert.ToString(container.DataItem("ItemCode"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(2, Convert.ToString(container.DataItem("Item"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(3, Convert.ToString(container.DataItem("Batch"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(4, Convert.ToString(container.DataItem("QOH"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(5, Convert.ToString(container.DataItem("LooseQuantity"), CultureInfo.CurrentCulture))
            ' The names Phy.Stock and Loose.Qty are passed to the indexer as they are, so the dot
            ' is part of the column name.
            literal.SetDataBoundString(6, Convert.ToString(container.DataItem("Phy.Stock"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(7, Convert.ToString(container.DataItem("Loose.Qty"), CultureInfo.CurrentCulture))
            ' Bound slot 8 shows the same tax field that the hidTax hidden input stores.
            literal.SetDataBoundString(8, Convert.ToString(container.DataItem("tax"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(9, Convert.ToString(container.DataItem("Store"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(10, Convert.ToString(container.DataItem("Remarks"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As ImageButton
            Dim result As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            ' Applies the stylesheet theme skin first, so the properties assigned afterwards
            ' override whatever the skin sets.
            button.ApplyStyleSheetSkin(Me)
            button.ImageUrl = "../Img/Edit.png"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 2px; margin-top: 0px;")
            ' The repeater's ItemCommand tells this button from the delete button only by
            ' CommandName, since both carry the same argument.
            button.CommandName = "EditRow"
            ' The hide class is set at build time, so the button's visibility depends on styling
            ' or script outside these controls.
            button.CssClass = "NewButton hide"
            button.ID = "DietListingimgEdit"
            button.ToolTip = "Edit Item"
            AddHandler button.DataBinding, AddressOf __DataBinding__control46
            result = button
            Return result
        End Function

        Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim button As ImageButton = CType(sender, ImageButton)
            container = CType(button.BindingContainer, RepeaterItem)
            ' The command argument is ItemSlno, not the displayed Slno, so the command handler
            ' identifies the row by that field.
            button.CommandArgument = Convert.ToString(container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As ImageButton
            Dim result As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "DietListingimgDelete"
            CType(button, IAttributeAccessor).SetAttribute("title", "Clear")
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 3px; margin-top: 0px; cursor: pointer;")
            button.CssClass = "NewButton hide"
            button.ImageUrl = "../Img/Clear.png"
            button.ToolTip = "Delete Row"
            ' DeleteRow is the name the command handler must match; renaming it here without
            ' changing the handler would drop the command.
            button.CommandName = "DeleteRow"
            AddHandler button.DataBinding, AddressOf __DataBinding__control47
            result = button
            Return result
        End Function

        Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim button As ImageButton = CType(sender, ImageButton)
            container = CType(button.BindingContainer, RepeaterItem)
            ' Uses the same ItemSlno key as the edit button, so both commands on a row refer to
            ' one identifier.
            button.CommandArgument = Convert.ToString(container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
        End Sub

    End Class
End Namespace
