Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class indent_stockadjustment_aspx
    Inherits Global.Indent_StockAdjustment

    ''' <summary>
    ''' Builds the add button for the footer row of RptrStoreRequestTable. A click reaches the
    ''' repeater's ItemCommand event with CommandName "AddRow", so the handler must test for that
    ''' exact string. TabIndex 10 places it just before the clear button, which uses 11.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As ImageButton
        Dim button As New ImageButton()
        ' Setting TemplateControl ties the button to this page, so the relative ImageUrl
        ' "../Img/OK.png" is resolved against the page's own directory rather than against the
        ' site root.
        button.TemplateControl = Me
        ' The stylesheet skin is applied before any explicit property is set. Every value assigned
        ' below therefore overrides whatever the theme's skin supplied; moving this call later
        ' would let the skin overwrite them.
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/OK.png"
        ' The padding goes in as a raw attribute through IAttributeAccessor rather than through
        ' the Style property. The markup carries it exactly as written, alongside the CssClass set
        ' below.
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 3px; margin-top: 0px;")
        button.CommandName = "AddRow"
        button.CssClass = "NewButton"
        button.ID = "StoreReqImagebtnAdd"
        button.ToolTip = "Add Item"
        ' WebControl.TabIndex is an Int16, so the literal is cast to Short. Inside the footer,
        ' keyboard focus reaches this button before the clear button.
        button.TabIndex = CType(10, Short)
        Return button
    End Function

    ''' <summary>
    ''' Builds the clear button that sits beside the add button in the same footer row. Clicks
    ''' arrive at the repeater's ItemCommand with CommandName "ClearTxt", and TabIndex 11 makes it
    ''' the next stop after "AddRow".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/Clear.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 3px; margin-top: 0px;")
        button.CommandName = "ClearTxt"
        button.CssClass = "NewButton"
        button.ID = "StoreReqImagebtnClear"
        button.ToolTip = "Clear"
        button.TabIndex = CType(11, Short)
        Return button
    End Function

    ''' <summary>
    ''' Fills the footer item of RptrStoreRequestTable. It builds one hidden table row (class
    ''' 'hide') whose first cell holds twenty-five hidden inputs, control49 through control73. Then
    ''' come one cell per text input, control74 through control83, and two centred cells for the add
    ''' and clear buttons. The footer ends by emitting closing tbody and table tags, so the matching
    ''' opening tags must render before it. Because each RepeaterItem is a naming container, server
    ''' code reaches these inputs by calling FindControl on the footer item, not on the page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(ByVal ctrl As Control)
        ' The declaration order here does not follow the build order. Only the order of the
        ' AddParsedSubObject calls below decides the rendered markup and each control's position
        ' in the footer's Controls collection.
        Dim control49, control58, control59, control60, control61, control62, control63, control64, control65, control66, control67, control50, control68, control69, control70, control71, control72, control73 As HtmlInputHidden
        Dim control74, control75, control76, control77 As HtmlInputText
        Dim control51 As HtmlInputHidden
        Dim control78, control79, control80, control81, control82, control83 As HtmlInputText
        Dim control84, control85 As ImageButton
        Dim control52, control53, control54, control55, control56, control57 As HtmlInputHidden
        ' ctrl is the footer RepeaterItem the repeater created. Each AddParsedSubObject call
        ' appends to its Controls collection in call order, so the markup renders exactly in the
        ' sequence of calls that follows.
        Dim parser As IParserAccessor = ctrl
        ' Opens the row with class 'hide' and its first cell, 3% wide, which holds only the hidden
        ' inputs that follow.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <tr class='hide'>" & vbCrLf & "                                            <td  style=""width: 3%;"">" & vbCrLf & "                                                "))
        ' The hidden inputs are added in numeric order, control49 through control73, each preceded
        ' by a whitespace literal. Reordering these calls changes their index in the Controls
        ' collection, but not their IDs.
        control49 = __BuildControl__control49()
        parser.AddParsedSubObject(control49)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control50 = __BuildControl__control50()
        parser.AddParsedSubObject(control50)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control51 = __BuildControl__control51()
        parser.AddParsedSubObject(control51)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control52 = __BuildControl__control52()
        parser.AddParsedSubObject(control52)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control53 = __BuildControl__control53()
        parser.AddParsedSubObject(control53)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control54 = __BuildControl__control54()
        parser.AddParsedSubObject(control54)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control55 = __BuildControl__control55()
        parser.AddParsedSubObject(control55)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control56 = __BuildControl__control56()
        parser.AddParsedSubObject(control56)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control57 = __BuildControl__control57()
        parser.AddParsedSubObject(control57)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control58 = __BuildControl__control58()
        parser.AddParsedSubObject(control58)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control59 = __BuildControl__control59()
        parser.AddParsedSubObject(control59)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control60 = __BuildControl__control60()
        parser.AddParsedSubObject(control60)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control61 = __BuildControl__control61()
        parser.AddParsedSubObject(control61)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control62 = __BuildControl__control62()
        parser.AddParsedSubObject(control62)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control63 = __BuildControl__control63()
        parser.AddParsedSubObject(control63)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control64 = __BuildControl__control64()
        parser.AddParsedSubObject(control64)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control65 = __BuildControl__control65()
        parser.AddParsedSubObject(control65)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control66 = __BuildControl__control66()
        parser.AddParsedSubObject(control66)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control67 = __BuildControl__control67()
        parser.AddParsedSubObject(control67)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control68 = __BuildControl__control68()
        parser.AddParsedSubObject(control68)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control69 = __BuildControl__control69()
        parser.AddParsedSubObject(control69)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control70 = __BuildControl__control70()
        parser.AddParsedSubObject(control70)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control71 = __BuildControl__control71()
        parser.AddParsedSubObject(control71)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control72 = __BuildControl__control72()
        parser.AddParsedSubObject(control72)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        control73 = __BuildControl__control73()
        parser.AddParsedSubObject(control73)
        ' Closes the hidden-input cell and opens the 10% cell that holds the first visible text
        ' input.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 10%;"">" & vbCrLf & "                                                "))
        control74 = __BuildControl__control74()
        parser.AddParsedSubObject(control74)
        ' The widest cell, 24%, holds the second text input, control75.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 24%;"">" & vbCrLf & "                                                "))
        control75 = __BuildControl__control75()
        parser.AddParsedSubObject(control75)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 10%;"">" & vbCrLf & "                                                "))
        control76 = __BuildControl__control76()
        parser.AddParsedSubObject(control76)
        ' Four consecutive cells, for control77 through control80, carry class 'hideq' and
        ' right-aligned text. The last of them, opened further down, also adds right padding.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='hideq' style=""width: 7%; text-align: right"">" & vbCrLf & "                                                "))
        control77 = __BuildControl__control77()
        parser.AddParsedSubObject(control77)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='hideq' style=""width: 7%; text-align: right"">" & vbCrLf & "                                                "))
        control78 = __BuildControl__control78()
        parser.AddParsedSubObject(control78)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='hideq' style=""width: 7%; text-align: right"">" & vbCrLf & "                                                "))
        control79 = __BuildControl__control79()
        parser.AddParsedSubObject(control79)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='hideq' style=""width: 7%; text-align: right; padding-right: 5px;"">" & vbCrLf & "                                                "))
        control80 = __BuildControl__control80()
        parser.AddParsedSubObject(control80)
        ' The remaining two 9% cells and one 10% cell hold control81, control82 and control83. The
        ' add and clear buttons then follow in their own centred cells.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 9%;"">" & vbCrLf & "                                                "))
        control81 = __BuildControl__control81()
        parser.AddParsedSubObject(control81)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 9%;"">" & vbCrLf & "                                                "))
        control82 = __BuildControl__control82()
        parser.AddParsedSubObject(control82)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 10%;"">" & vbCrLf & "                                                "))
        control83 = __BuildControl__control83()
        parser.AddParsedSubObject(control83)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 3%; text-align: center;"">" & vbCrLf & "                                                "))
        control84 = __BuildControl__control84()
        parser.AddParsedSubObject(control84)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 3%; text-align: center;"">" & vbCrLf & "                                                "))
        control85 = __BuildControl__control85()
        parser.AddParsedSubObject(control85)
        ' Closes the row, then the tbody and the table. These closing tags belong to this footer,
        ' so the table is only well-formed when the footer template renders.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                        </tbody>" & vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
    End Sub

    ''' <summary>
    ''' Creates RptrStoreRequestTable and wires its header, item and footer templates to control10,
    ''' control11 and control48. Each template is wrapped in a CompiledTemplateBuilder, and the
    ''' repeater runs it once for the header, once per data item, and once for the footer each time
    ''' it is data-bound.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRptrStoreRequestTable() As Repeater
        Dim repeater As New Repeater()
        ' The page field is assigned before the templates are set, so page code that touches
        ' RptrStoreRequestTable always sees this same instance.
        RptrStoreRequestTable = repeater
        repeater.TemplateControl = Me
        repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
        repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
        repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control48))
        repeater.ID = "RptrStoreRequestTable"
        Return repeater
    End Function

    ''' <summary>
    ''' Header template for RptrStoreReqHistory. It adds a single static literal taken from the
    ''' page's resource block, so the header contains no server controls.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control86(ByVal ctrl As Control)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3366, 1891, True))
    End Sub

    ''' <summary>
    ''' Builds the data-bound literal that renders most of one history row. It holds ten static
    ''' strings and nine bound slots, rendered alternately as static0, bound0, static1, bound1 and
    ''' so on up to bound8 and then static9. Bound slot 0 therefore lands inside the row's title
    ''' attribute after "Remarks : ". Slots 1 through 7 each land in their own padded cell. Slot 8
    ''' lands in the centred 8% cell, which stays open so that control87 can append the view button
    ''' into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(10, 9)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                        <tr title=""Remarks : ")
        literal.SetStaticString(1, """>" & vbCrLf & "                                            <td  style=""padding-left: 10px"">" & vbCrLf & "                                                ")
        literal.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""padding-left: 10px"">" & vbCrLf & "                                                ")
        literal.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""padding-left: 10px"">" & vbCrLf & "                                                ")
        literal.SetStaticString(4, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""padding-left: 10px"">" & vbCrLf & "                                                ")
        literal.SetStaticString(5, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""padding-left: 10px"">" & vbCrLf & "                                                ")
        literal.SetStaticString(6, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""padding-left: 10px"">" & vbCrLf & "                                                ")
        literal.SetStaticString(7, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""padding-left: 10px"">" & vbCrLf & "                                                ")
        literal.SetStaticString(8, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""width: 8%; text-align: center"">" & vbCrLf & "                                                ")
        literal.SetStaticString(9, vbCrLf & "                                                ")
        ' The bound slots are only filled when the enclosing RepeaterItem is data-bound. Without
        ' this handler, every slot renders empty and only the static markup appears.
        AddHandler literal.DataBinding, AddressOf __DataBind__control88
        Return literal
    End Function

    ''' <summary>
    ''' Fills the nine bound slots from the current row. DataItem is an Object indexed by column
    ''' name through late binding, so each data item must expose a default property keyed by name,
    ''' such as a DataRowView. Text values are HTML-encoded, which matters most for REMARKS because
    ''' it is placed inside an attribute. Slot 1 is the one-based row number: ItemIndex 0 shows "1"
    ''' and ItemIndex 4 shows "5". Dates and numbers are formatted with the request thread's current
    ''' culture.
    ''' </summary>
    Public Sub __DataBind__control88(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("REMARKS"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(1, System.Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("std_date"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(3, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("mcc_Desc"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(4, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("ITC_ALIAS"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(5, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(6, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("ITC_TYPE"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(7, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("USC_NAME"), CultureInfo.CurrentCulture)))
        ' Slot 8 is not encoded because it carries markup. The badge span appears only when
        ' STC_CANCEL equals "Y"; any other value renders an empty string, leaving the cell with
        ' only the view button.
        target.SetDataBoundString(8, System.Convert.ToString(IIf(container.DataItem("STC_CANCEL") = "Y", "<span class='Legend LGShadow Cancelled' title='Cancelled' ><b>Cancelled</b></span>", ""), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the per-row view button. A click reaches the repeater's ItemCommand with CommandName
    ''' "view". Its inline style and CommandArgument are left to the DataBinding handler because
    ''' both depend on the row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/ViewRecord.png"
        button.CommandName = "view"
        button.CssClass = "NewButton"
        button.ID = "ListingimgEdit"
        button.ToolTip = "Click to view"
        AddHandler button.DataBinding, AddressOf __DataBinding__control89
        Return button
    End Function

    ''' <summary>
    ''' For a row whose STC_CANCEL is "Y", the button is hidden with display:none and gets an empty
    ''' CommandArgument. Every other row gets visible padding and st_slno as its argument. For
    ''' example, STC_CANCEL "N" with st_slno 42 yields the style "padding: 2px;margin-top:0px;" and
    ''' the CommandArgument "42". IIf evaluates both branches, so st_slno is read even for cancelled
    ''' rows, and the column must exist in every data item.
    ''' </summary>
    Public Sub __DataBinding__control89(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        container = CType(target.BindingContainer, RepeaterItem)
        CType(target, IAttributeAccessor).SetAttribute("style", System.Convert.ToString(IIf(container.DataItem("STC_CANCEL") = "Y", "display:none;padding: 2px;margin-top:0px;", "padding: 2px;margin-top:0px;"), CultureInfo.CurrentCulture))
        target.CommandArgument = System.Convert.ToString(IIf(container.DataItem("STC_CANCEL") = "Y", "", container.DataItem("st_slno")), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Item template for RptrStoreReqHistory. The literal renders the row up to the open last cell,
    ''' the view button is appended into that cell, and a final literal closes the cell and the row.
    ''' Swapping the first two calls would place the button before the row's opening tag.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control87(ByVal ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control88()
        Dim button As ImageButton
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(literal)
        button = __BuildControl__control89()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
    End Sub

    ''' <summary>
    ''' Footer template for RptrStoreReqHistory. It only closes the tbody and table, so no per-row
    ''' or summary controls exist in the footer.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control90(ByVal ctrl As Control)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody>" & vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
    End Sub

    ''' <summary>
    ''' Creates RptrStoreReqHistory with control86, control87 and control90 as its header, item and
    ''' footer. It assigns the page field before the templates so page code holds this same
    ''' instance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRptrStoreReqHistory() As Repeater
        Dim repeater As New Repeater()
        RptrStoreReqHistory = repeater
        repeater.TemplateControl = Me
        repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control86))
        repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control87))
        repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control90))
        repeater.ID = "RptrStoreReqHistory"
        Return repeater
    End Function

    ''' <summary>
    ''' Adds one static literal from the page's resource block as the whole content of the control
    ''' it is applied to.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control91(ByVal ctrl As Control)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5257, 2824, True))
    End Sub

    ''' <summary>
    ''' Builds the hidden input hidNewSupCode. Its value travels with each postback and can be read
    ''' on the server through the Value property.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidNewSupCode"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    ''' <summary>
    ''' Hidden input hidnewstrip, built the same way as hidNewSupCode, with its own ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control94() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidnewstrip"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    ''' <summary>
    ''' Hidden input hidnewpack, following the same pattern of explicit type attribute and
    ''' page-bound TemplateControl.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidnewpack"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    ''' <summary>
    ''' Hidden input hidnewmrptyp, with the same construction.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control96() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidnewmrptyp"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    ''' <summary>
    ''' Hidden input hidnwpurtye, with the same construction. Server code must use the ID exactly as
    ''' spelled here to find it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control97() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidnwpurtye"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    ''' <summary>
    ''' Hidden input hdnFooterITNQOH, which starts with an explicitly empty Value. Unlike the inputs
    ''' above, the type attribute is set before the ID, which has no effect on rendering.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control98() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnFooterITNQOH"
        hidden.Value = ""
        Return hidden
    End Function

    ''' <summary>
    ''' Hidden input hdnFooterITNLQOH, also starting with an empty Value, paired with
    ''' hdnFooterITNQOH.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control99() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnFooterITNLQOH"
        hidden.Value = ""
        Return hidden
    End Function

    ''' <summary>
    ''' Hidden input hidItemHasLooseStock, with no initial value set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control100() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidItemHasLooseStock"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    ''' <summary>
    ''' Builds the batch text box txt_NewBatch. It accepts at most 15 characters and carries the
    ''' "Mandatory" and "jumpFocusToNext" classes. As an HtmlControl, its tabindex is written as a
    ''' plain string attribute rather than a Short.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control101() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txt_NewBatch"
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory  jumpFocusToNext")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 11em; text-align: left;")
        input.MaxLength = 15
        CType(input, IAttributeAccessor).SetAttribute("tabindex", "8")
        Return input
    End Function

    ''' <summary>
    ''' Builds txt_NewQoh, which is limited to 10 characters. Its onkeypress returns the result of
    ''' NumOnly(event), and a false return cancels the keystroke in the browser. It shares tabindex
    ''' 8 with the other two text inputs, so the browser orders them among themselves by document
    ''' order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control102() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txt_NewQoh"
        CType(input, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
        input.MaxLength = 10
        CType(input, IAttributeAccessor).SetAttribute("tabindex", "8")
        CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumOnly(event)")
        Return input
    End Function

    ''' <summary>
    ''' Builds txt_newLoose, limited to 6 characters, with keystrokes filtered by numDotOnly(event).
    ''' Unlike txt_NewBatch and txt_NewQoh, its class list omits "Mandatory" and keeps only
    ''' "jumpFocusToNext" with leading spaces.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control103() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txt_newLoose"
        input.MaxLength = 6
        CType(input, IAttributeAccessor).SetAttribute("class", "  jumpFocusToNext")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
        CType(input, IAttributeAccessor).SetAttribute("tabindex", "8")
        CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
        Return input
    End Function

End Class
End Namespace
