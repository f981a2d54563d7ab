Option Explicit On


Namespace ASP
Partial Public Class indent_stockadjustment_aspx
    Inherits Global.Indent_StockAdjustment

    '''<summary>
    '''__DataBinding__control12 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each row-binding handler here follows the same steps: recover the hidden field whose
        ' DataBinding event fired, find the repeater row it sits in, and copy one named column of
        ' that row's data into the field's Value as text.
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        ' Holds the hidden field that raised the event, which is the only control this handler
        ' writes to; the handler keeps no state between rows.
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        ' The cast assumes the handler is attached only to an HtmlInputHidden. Wiring it to any
        ' other control type would throw InvalidCastException during DataBind.
        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        ' BindingContainer is the nearest naming container taking part in binding. The cast to
        ' RepeaterItem means the field must sit inside a Repeater template. A wrong container type
        ' throws here, and a missing one leaves Container as Nothing, so the next line throws
        ' NullReferenceException.
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is typed Object, so the ("ItemSlno") lookup is late-bound against whatever row
        ' object the repeater was bound to. A misspelt or absent column shows up only as a runtime
        ' exception while the repeater binds, never at compile time. Convert.ToString turns
        ' Nothing and DBNull into an empty string.
        target.Value = (Convert.ToString(Container.DataItem("ItemSlno"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control13 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control13() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ' The control built here becomes one row's copy of the serial-number hidden field.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' A new control is created on every call, so each repeater row gets its own hidden field
        ' and rows never share a Value.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ' Setting TemplateControl to this page means template-relative work done by the control,
        ' such as resolving paths, goes through this class.
        __ctrl.TemplateControl = Me
        ' HtmlInputControl keeps its Type in this same attribute collection, so the input renders
        ' as a hidden input.
        __ctrl.Attributes("type") = "hidden"
        ' The ID only has to be unique within one row, because each RepeaterItem is a naming
        ' container. Server code can find this field per row with FindControl("hdnDBSerialNo") on
        ' that item.
        __ctrl.ID = "hdnDBSerialNo"
        ' Value is filled only when DataBind reaches this control. Code that reads it earlier, or
        ' on a postback without rebinding, sees the posted value or an empty string instead.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control13

        ' The caller adds the returned control into the row's control tree. The handler wired
        ' above fires later, when that row is data-bound.
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control13 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        ' Same cast rule as the other handlers: this method must only be attached to an
        ' HtmlInputHidden inside a Repeater row.
        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' The DbSerialNo column becomes text with the current culture. For example, an integer 42
        ' becomes "42", and a DBNull in that column becomes "".
        target.Value = (Convert.ToString(Container.DataItem("DbSerialNo"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control14 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control14() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' A separate instance per row keeps each row's medicine-code value apart, so reading
        ' hdnMedcode from one RepeaterItem never returns another row's code.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' Server code that looks the field up per row must use exactly "hdnMedcode"; FindControl
        ' matching on IDs is case-sensitive.
        __ctrl.ID = "hdnMedcode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control14

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control14 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' MedCode is copied as text without trimming or validation. Whatever the data source
        ' returns, including leading or trailing spaces, ends up in the hidden field unchanged.
        target.Value = (Convert.ToString(Container.DataItem("MedCode"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control15 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control15() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Built once per row by the template, like every other builder in this class.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' The ID hidItem differs from the hdnItemCancel and hiditemcode fields built further down.
        ' Each maps to its own column, so the three must not be confused when reading rows back.
        __ctrl.ID = "hidItem"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control15

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control15 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' Reads the column named exactly "Item". A missing column fails here at bind time instead
        ' of producing an empty field.
        target.Value = (Convert.ToString(Container.DataItem("Item"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control16 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control16() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row, bound to the Batch column.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' hidBatch is unique only within its row; several rows can each hold a hidBatch with
        ' different batch text.
        __ctrl.ID = "hidBatch"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control16

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control16 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' Batch values are copied as text. A numeric batch column would be formatted by the
        ' current culture, while a string column passes through unchanged.
        target.Value = (Convert.ToString(Container.DataItem("Batch"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control17 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control17() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row for the quantity-on-hand value.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidQoh"
        ' The handler below fills this field from the QOH column when the row binds.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control17

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control17 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' Numbers are formatted with the current thread culture and the general format, so no
        ' group separators are added. A decimal 1234.5 becomes "1234.5" under a culture with a dot
        ' separator and "1234,5" under a culture with a comma. Anything parsing this field must
        ' use the same culture.
        target.Value = (Convert.ToString(Container.DataItem("QOH"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control18 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control18() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row for the LooseQuantity column.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' hidLooseQuantity is filled from LooseQuantity, while hidLooseStock further down is
        ' filled from a different column, "Loose.Qty". The names are similar, but the sources are
        ' separate.
        __ctrl.ID = "hidLooseQuantity"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control18

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control18 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' Same culture rule as QOH: a fractional quantity such as 2.5 renders with the current
        ' culture's decimal separator.
        target.Value = (Convert.ToString(Container.DataItem("LooseQuantity"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control19 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control19() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row for the physical-stock column.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' The control ID hidPhystock does not match its source column name, so both names must be
        ' kept in step by hand when either one changes.
        __ctrl.ID = "hidPhystock"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control19

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control19 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' The dot in "Phy.Stock" is part of the column name as looked up here. The data source
        ' must expose a column with exactly that name, dot included.
        target.Value = (Convert.ToString(Container.DataItem("Phy.Stock"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control20 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control20() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row; its value comes from "Loose.Qty", not from LooseQuantity.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' ID and column name differ here too: hidLooseStock is read from "Loose.Qty".
        __ctrl.ID = "hidLooseStock"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control20

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control20 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' As with "Phy.Stock", the dotted name is looked up exactly as written. The result is
        ' culture-formatted like the other numeric fields.
        target.Value = (Convert.ToString(Container.DataItem("Loose.Qty"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control21 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control21() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row for the store value.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' hidStore holds the Store column, while hidstorecode further down holds storecode. Both
        ' exist per row and are bound from separate columns.
        __ctrl.ID = "hidStore"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control21

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control21 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' Store is copied as text in the current culture, with DBNull or Nothing becoming "".
        target.Value = (Convert.ToString(Container.DataItem("Store"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control22 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control22() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row carrying the row's remarks text.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' hidRemarks keeps the row's remarks so they travel with the row through a postback.
        __ctrl.ID = "hidRemarks"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control22

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control22 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' Free text from Remarks is placed into Value as is, with no length limit or trimming
        ' applied here.
        target.Value = (Convert.ToString(Container.DataItem("Remarks"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control23 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control23() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row for the item-cancel column.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' hdnItemCancel uses the hdn prefix like the first two fields, while most others use hid.
        ' Lookups must use the exact prefix.
        __ctrl.ID = "hdnItemCancel"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control23

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control23 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' ItemCancel is stored as text. A Boolean column would render as "True" or "False", and a
        ' numeric one under the current culture.
        target.Value = (Convert.ToString(Container.DataItem("ItemCancel"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control24 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control24() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row bound to the data column named type.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' hidtype is all lower case, which matters for FindControl lookups.
        __ctrl.ID = "hidtype"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control24

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control24 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' This reads the data column named "type". It is unrelated to the "type" HTML attribute
        ' set on the control itself, which stays "hidden".
        target.Value = (Convert.ToString(Container.DataItem("type"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control25 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control25() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row for the document type.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' hiddoctype and hiddocno below are filled from the doctype and docno columns of the same
        ' row.
        __ctrl.ID = "hiddoctype"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control25

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control25 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' doctype is converted with the current culture like every other column here.
        target.Value = (Convert.ToString(Container.DataItem("doctype"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control26 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control26() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row for the document number.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hiddocno"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control26

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control26 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' docno follows the same path: late-bound lookup, then culture-aware text conversion.
        target.Value = (Convert.ToString(Container.DataItem("docno"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control27 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control27() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row bound to the itcslno column.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hiditcslno"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control27

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control27 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' itcslno is read by that exact name. The control ID matches it apart from the hid prefix.
        target.Value = (Convert.ToString(Container.DataItem("itcslno"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control28 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control28() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row for the store code, distinct from hidStore above.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidstorecode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control28

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control28 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' storecode is converted to text; a null value leaves the field empty.
        target.Value = (Convert.ToString(Container.DataItem("storecode"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control29 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control29() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row for the item code, distinct from hidItem.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hiditemcode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control29

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control29 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' itemcode is copied as text, with no formatting beyond the culture conversion.
        target.Value = (Convert.ToString(Container.DataItem("itemcode"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control30 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control30() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row for the expiry column, the only one whose handler tests for DBNull
        ' before converting.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' The handler below fills hidexpirydate and maps a missing expiry to an empty string.
        __ctrl.ID = "hidexpirydate"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control30

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control30 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' DataItem("expirydate") is looked up twice: once for the DBNull test and once for the
        ' value. A DBNull yields "". A DateTime is converted with the current culture's general
        ' pattern, short date plus long time, so its text differs between cultures. Parsing code
        ' must use the same culture.
        target.Value = (Convert.ToString(If(IsDBNull(Container.DataItem("expirydate")), "", Container.DataItem("expirydate")),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control31 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control31() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row for the purchase-rate column.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' hidpurrate and hidmrp, along with hidOrgMrp below, carry the row's price values as
        ' culture-formatted text.
        __ctrl.ID = "hidpurrate"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control31

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control31 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' A purrate of 10.75 becomes "10.75" or "10,75" depending on the current culture's decimal
        ' separator.
        target.Value = (Convert.ToString(Container.DataItem("purrate"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control32 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control32() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row for the mrp column.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidmrp"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control32

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control32 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        ' mrp uses the same culture-dependent numeric text as purrate, with no currency symbol or
        ' rounding applied.
        target.Value = (Convert.ToString(Container.DataItem("mrp"),System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control33 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control33() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' New field per row; it is wired to the handler named __DataBinding__control33 below.
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' hidOrgMrp is a separate field from hidmrp, so the two price values are held side by side
        ' within one row.
        __ctrl.ID = "hidOrgMrp"
        ' The handler must be attached before the repeater binds. Otherwise this field keeps
        ' whatever value it had from posted data or stays empty.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control33

        ' Returned to the template, which places it in the current row alongside the other hidden
        ' fields built in this class.
        Return __ctrl
    End Function
End Class
End Namespace
