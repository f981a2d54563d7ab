Imports System.Web
Imports System.Web.Services
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Reflection
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports Cylaza.Mediware.CAS.Core

Partial Public Class Indent_StockAdjustment
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Server controls of the page markup, each bound to the element with the same ID. The handlers
    ''' below rely on a few of them. hdnSerial holds the number of the adjustment being viewed.
    ''' hdnActionState and hdnDeleteReason carry the client's choice when MsgButton posts back. The
    ''' decimal hidden fields are filled at load. Of the three repeaters, RptrStoreRequestTable
    ''' holds the lines being entered or viewed, RptrStoreReqHistory lists earlier adjustments, and
    ''' rptNewBatch holds the form for a new batch.
    ''' </summary>
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents updateProgress1 As Global.System.Web.UI.UpdateProgress
    Protected WithEvents titledisplay As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents RateRights As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnPageState As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnEdtDbSerialNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnRequsetFrom As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnOutletCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnReqDocId As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnReqType As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnReqtBy As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnPriority As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnReqTo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnReqFrom As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnPharCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnStoreCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnActionState As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnDeleteReason As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnFocusControl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents div_date As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents div_outlet As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents div_hosp As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents div_user As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Span1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtFDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Span2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtTDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Span3 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtAlias As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Span4 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtItem As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents PendingSearch As Global.System.Web.UI.WebControls.Button
    Protected WithEvents RptrStoreRequestTable As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents RptrStoreReqHistory As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents rptNewBatch As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents hdnSalesTax As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnFootAllowLessMRP As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Rounding values handed to the client. hidQtyRound takes the hospital's inventory decimals
    ''' and hidRateRound takes its rate decimals, both set in LoadInitData. QtyAndRateTypeConvertion
    ''' also rounds rates by hidQtyRound.
    ''' </summary>
    Protected WithEvents hidQtyRound As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidRateRound As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents DivAddNewBatch As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divDisplay As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents viewList As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnPrint As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnTempSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents SaveButton As Global.System.Web.UI.WebControls.Button
    Protected WithEvents BackButton As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents BtnCancel As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents MsgButton As Global.System.Web.UI.WebControls.Button
    Protected WithEvents hdnItCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnSerial As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdn_delete As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents Itc_New As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnItemCheck As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hdnItemMedMrp As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnItemPurrate As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' The same two decimal settings again, set only on first load. hdnInvDecimal comes from
    ''' HospitalInventoryDecimal and hdnHonDecimal from HospitalDecimal.
    ''' </summary>
    Protected WithEvents hdnInvDecimal As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnHonDecimal As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btndelete As Global.System.Web.UI.WebControls.Button
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents StoreRequisition As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' _dt is a scratch table reused by several handlers for whatever the last IndentBLL call
    ''' returned. Each use reads it right after filling it, and the page object is new on each
    ''' request, so nothing carries over between requests. Fdate and Tdate hold the search dates
    ''' parsed by GetStockAdjHistory. clsobject supplies the Datevalid check that SaveData runs on
    ''' expiry dates.
    ''' </summary>
    Dim _genFun As New GenFunction
    Dim _dt As New DataTable
    Dim Fdate As Date
    Dim Tdate As Date
    Dim clsobject As New ClassDbFunctions

#Region "Page Load"

    ''' <summary>
    ''' Every request first passes through CheckSession. On first load, the search range is set to
    ''' today through today. The entry grid gets its empty footer and today's adjustments are
    ''' listed. The header and the new-batch form are set up, and the hospital's decimals go into
    ''' hidden fields for the client. On a postback only the client scripts DateShow and
    ''' DateShowPrev run again, since the controls keep their posted values.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        _genFun.CheckSession()

        If IsPostBack = False Then
            ' Both boxes take today's date in day/month/year order, the format GetStockAdjHistory
            ' parses back.
            txtFDate.Value = Format(Date.Today.Date, "dd/MM/yyyy")
            txtTDate.Value = Format(Date.Today.Date, "dd/MM/yyyy")
            initializeRepeater()
            ' This runs before LoadInitData, so the list uses the IndentOutletCode already in
            ' session at this point. LoadInitData may replace that outlet when Calfrom is PB.
            GetStockAdjHistory()
            LoadInitData()
            LoadNewBatch()
            'Hospital Decimal Settings
            Dim IndentBLL As New IndentBLL
            ' Each GetHospitalSettings call runs its own query. A hospital with no settings row
            ' yields 0 for both values, so both hidden fields then hold 0.
            Dim invDecimal As Decimal = Convert.ToDecimal(IndentBLL.GetHospitalSettings().HospitalInventoryDecimal)
            Dim hodecimal As Decimal = Convert.ToDecimal(IndentBLL.GetHospitalSettings().HospitalDecimal)
            hdnInvDecimal.Value = Convert.ToString(invDecimal)
            hdnHonDecimal.Value = Convert.ToString(hodecimal)

        Else
            _genFun.RunScript(Me, "DateShow();", False)
            _genFun.RunScript(Me, "DateShowPrev();", False)
        End If

    End Sub

#End Region

#Region "Load New Batch Template"

    ''' <summary>
    ''' An empty table still makes the repeater render its header and footer templates, with no data
    ''' rows. Those templates hold the new-batch form that rptNewBatch_ItemCommand reads.
    ''' </summary>
    Public Sub LoadNewBatch()

        rptNewBatch.DataSource = New DataTable
        rptNewBatch.DataBind()

    End Sub

#End Region

#Region "Load Initial Data"

    ''' <summary>
    ''' Puts the page in entry mode: temporary save shown, cancel and print hidden. It fills the
    ''' header with the current date, the signed-in hospital's name, the user's name in proper case
    ''' and the outlet. A successful save and BackButton_ServerClick call it again to leave the view
    ''' of an old adjustment.
    ''' </summary>
    Public Sub LoadInitData()

        btnTempSave.Visible = True
        BtnCancel.Visible = False
        btnPrint.Visible = False
        Dim IndentBLL As New IndentBLL

        ' The date is formatted with the invariant culture, so the day/month/year text does not
        ' depend on the server's regional settings.
        div_date.InnerText = DateTime.Now.ToString("dd/MM/yyyy ", System.Globalization.CultureInfo.InvariantCulture)

        ' Rows(0) is read directly, so the hospital in HoCode is expected to have a row. A null
        ' hospital name shows as an empty header.
        _dt = IndentBLL.GetClinic(Session("HoCode"))

        div_hosp.InnerText = IIf(IsDBNull(_dt.Rows(0)("Mhc_Desc")), "", _dt.Rows(0)("Mhc_Desc"))
        div_user.InnerText = StrConv(Session("UserName"), VbStrConv.ProperCase)

        ' Calfrom PB makes the PHOUTLET/PHCode outlet the one this page works on. IndentBLL reads
        ' IndentOutletCode from session for saving and listing, so this choice decides which
        ' outlet's stock is adjusted and listed.
        If Request("Calfrom") = "PB" Then
            Session("IndentOutletName") = Session("PHOUTLET")
            Session("IndentOutletCode") = Session("PHCode")
        End If

        div_outlet.InnerText = Session("IndentOutletName")
        ' Inventory decimals govern quantities and hospital decimals govern rates, matching
        ' hdnInvDecimal and hdnHonDecimal from Page_Load. Each line runs another settings query.
        hidQtyRound.Value = IndentBLL.GetHospitalSettings().HospitalInventoryDecimal ' Hospital siettings decimal
        hidRateRound.Value = IndentBLL.GetHospitalSettings().HospitalDecimal ' Hospital siettings decimal

    End Sub

#End Region

#Region "get Adjusted List"

    ''' <summary>
    ''' Lists the signed-in outlet's adjustment lines between the two search dates, filtered by the
    ''' alias and item text; empty text matches everything. A box left empty leaves Fdate or Tdate
    ''' at the Date default, the first day of year 1, since the page object is new on each request.
    ''' Any error is logged and the history grid keeps what it showed before.
    ''' </summary>
    Public Sub GetStockAdjHistory()
        Try

            Dim TsFDate As String
            Dim TsTDate As String

            TsFDate = txtFDate.Value
            TsTDate = txtTDate.Value

            If TsFDate <> "" Then
                ' ConvertToDate parses the day-first text into Fdate by reference, as day, month,
                ' then four-digit year.
                _genFun.ConvertToDate(TsFDate, Fdate, "dd/MM/yyyy")
            End If
            If TsTDate <> "" Then
                _genFun.ConvertToDate(TsTDate, Tdate, "dd/MM/yyyy")
            End If

            ' Both filters are trimmed, so surrounding spaces never stop an alias or name from
            ' matching. The last argument is one IndentBLL ignores.
            _dt = New IndentBLL().GetStockAdjHistory(Fdate, Tdate, txtAlias.Value.Trim, txtItem.Value.Trim, "")

            ' An empty result is still bound, as an empty table, so the repeater re-renders
            ' without the rows of an earlier search.
            If Not IsNothing(_dt) AndAlso _dt.Rows.Count > 0 Then

                RptrStoreReqHistory.DataSource = _dt
                RptrStoreReqHistory.DataBind()

            Else
                RptrStoreReqHistory.DataSource = New DataTable
                RptrStoreReqHistory.DataBind()

            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

#End Region

#Region "Initialize Repeater"

    ''' <summary>
    ''' Binds an empty table that has the grid's column names. RptrStoreRequestTable then shows no
    ''' lines but still renders its footer, the entry row that every ItemCommand reaches through the
    ''' repeater's last child control. Calling this clears any lines entered or viewed on the page.
    ''' </summary>
    Public Sub initializeRepeater()

        Dim dt As New DataTable
        dt.Columns.Add("slno")
        dt.Columns.Add("ItemSlno")
        dt.Columns.Add("item")
        dt.Columns.Add("batch")
        dt.Columns.Add("qoh")
        dt.Columns.Add("lQty")

        dt.Columns.Add("phystrock")
        dt.Columns.Add("loosestock")

        dt.Columns.Add("remarks")

        RptrStoreRequestTable.DataSource = dt
        RptrStoreRequestTable.DataBind()

    End Sub

#End Region

#Region "Bind Batch Data"

    ''' <summary>
    ''' Page method called from the client with an item code and a number of back days; it answers
    ''' with ready HTML for the batch picker. With dayVal 0 it lists the item's batches that hold
    ''' stock in the session outlet. When none do, it falls back to the item's own defaults so a new
    ''' batch can still be made. A positive dayVal lists batches with no stock left that were
    ''' brought in within that many days. After logging an error it returns Nothing.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function BindBatch(ByVal itemCode As String, ByVal dayVal As Integer) As String

        Dim _genFun As New GenFunction
        ' A shared method gets no page lifecycle, so the session check that Page_Load does is
        ' repeated here.
        _genFun.CheckSession()
        Dim indentBll As New IndentBLL
        Dim _itemRates As New UserRightsDto
        Dim DataLayer As New UserProfileDAL

        Dim _dt As New DataTable
        Dim nillStockDt As New DataTable

        Try


            ' The user's REP_SHOW_RATE right, for the session hospital, decides whether the
            ' Purchase Rate column and its cells are written. The selling rate is written in every
            ' case.
            _itemRates = DataLayer.GetUserRightsByUniqueid(System.Web.HttpContext.Current.Session("UserCode"), "IT", "REP_SHOW_RATE", System.Web.HttpContext.Current.Session("HoCode"))
            Dim purRateRights As Boolean

            If _itemRates.Process = True Then 'True means eligible
                purRateRights = True 'Show Rate
            Else
                purRateRights = False 'Hide Rate
            End If

            If dayVal = 0 Then
                ' An empty flag asks for one row per batch whose quantity or loose stock is above
                ' zero. Rows are numbered and ordered by expiry, then batch, then store.
                _dt = indentBll.GetBatchList(itemCode, System.Web.HttpContext.Current.Session("IndentOutletCode"), "", "", "SA")
                If _dt.Rows.Count = 0 Then
                    ' Flag N returns the item's own rates, types, pack sizes and outlet totals as
                    ' one row. It is asked only when no batch has stock, and it feeds the second
                    ' branch below.
                    nillStockDt = indentBll.GetBatchList(itemCode, System.Web.HttpContext.Current.Session("IndentOutletCode"), "N", "", "")
                End If
            Else
                ' Here the rows are batches with zero quantity and zero loose stock whose document
                ' date lies within dayVal days of today. For example, dayVal 30 keeps batches
                ' brought in during the last 30 days.
                _dt = indentBll.GetNillStockBatchList(itemCode, System.Web.HttpContext.Current.Session("IndentOutletCode"), dayVal)
            End If
            ' Only the inventory decimals are used below, for rates as well as quantities; the
            ' hospital decimal is read but not used in the markup.
            Dim hodecimal As Decimal = Convert.ToDecimal(indentBll.GetHospitalSettings().HospitalDecimal)
            Dim invDecimal As Decimal = Convert.ToDecimal(indentBll.GetHospitalSettings().HospitalInventoryDecimal)

            Dim GetBatchList As String

            ' There are three possible answers. One is a table of batches. Another is a table with
            ' only the New Batch and Nil Batch choices, when a stock search (dayVal 0) found no
            ' stocked batch but the item exists. The third is a "No data found" note, for example
            ' when a nil-stock search matches nothing or the item code is unknown.
            If Not IsNothing(_dt) AndAlso _dt.Rows.Count > 0 Then
                Dim intIndex As Integer

                ' Each clickable row passes itself to the function named in its onclick. The
                ' hidden inputs inside the row carry the values that row stands for, under fixed
                ' ids.
                GetBatchList = "    <table width='100%'  border='0' cellspacing='0' cellpadding='0' class='tablestyle' id='tblIpList' style='margin-top: 3px;' >"


                GetBatchList = GetBatchList & "    <thead style='background-color: #dddddd;'>"
                GetBatchList = GetBatchList & "      <tr style='height: 20px;'>"
                GetBatchList = GetBatchList & "        <th style='text-align:left;width:5%;' >Sl#</th>"
                GetBatchList = GetBatchList & "        <th style='text-align:left;width:14%;' >Batch</th>"
                GetBatchList = GetBatchList & "        <th style='text-align:left;width:15%;' >Expiry Date</th>"
                GetBatchList = GetBatchList & "        <th style='width:10%;text-align:right;' >Qty</th>"
                GetBatchList = GetBatchList & "        <th style='width:10%;text-align:right;'>Loose</th>"
                ' With the rate right off, the header has one column fewer. The body cells below
                ' use the same test, so the columns still line up.
                If purRateRights Then
                    GetBatchList = GetBatchList & "        <th style='width:5%;text-align:right;' >Purchase Rate</th>"
                End If
                GetBatchList = GetBatchList & "        <th style='width:12%;text-align:right;'>Selling Rate</th>"
                GetBatchList = GetBatchList & "      </tr>"
                GetBatchList = GetBatchList & "     </thead>"
                GetBatchList = GetBatchList & "<tfoot>"
                ' The New Batch footer row carries the item's own defaults in hidden inputs, taken
                ' from the first row. Those columns come from the item and its outlet totals, not
                ' the batch, so every batch row holds the same values for them.
                GetBatchList = GetBatchList & "<tr title='Click  for adding a new Batch' onclick='NewBatch(this);' >"
                GetBatchList = GetBatchList & "<td  colspan='7' align='center' style='cursor:pointer' runat='server'><strong><b><font size='3'>New Batch</font></b></strong>"
                ' Rates and the total quantity are rounded to the inventory decimals by
                ' FormatNumber without digit grouping, so the text converts back to a number. For
                ' example, 12.3456 with 2 decimals becomes 12.35, and 1234.5 becomes 1234.50, not
                ' 1,234.50.
                Dim medPurRate As Decimal = IIf(IsDBNull(_dt.Rows(0)("medprate")), FormatNumber(0, Convert.ToInt32(invDecimal), , , TriState.False), FormatNumber(CDbl(_dt.Rows(0)("medprate")), invDecimal, , , TriState.False))
                Dim medMrp As Decimal = IIf(IsDBNull(_dt.Rows(0)("medMrp")), FormatNumber(0, Convert.ToInt32(invDecimal), , , TriState.False), FormatNumber(CDbl(_dt.Rows(0)("medMrp")), invDecimal, , , TriState.False))
                Dim medQty As Double = IIf(IsDBNull(_dt.Rows(0)("meditnqty")), FormatNumber(0, Convert.ToInt32(invDecimal), , , TriState.False), FormatNumber(CDbl(_dt.Rows(0)("meditnqty")), invDecimal, , , TriState.False))

                GetBatchList = GetBatchList & "<input type='hidden' id='hdnmedmrp' value='" & medMrp & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdmedmrptype' value='" & HtmlText(_dt.Rows(0)("medmrptype")) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdmedpurtype' value='" & HtmlText(_dt.Rows(0)("medpurtype")) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdmeditnstrip' value='" & HtmlText(_dt.Rows(0)("meditnstrip")) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdmeditnpack' value='" & HtmlText(_dt.Rows(0)("meditnpack")) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnmeditnqty' value='" & medQty & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnmedpurrate' value='" & medPurRate & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnmedtxcode' value='" & HtmlText(_dt.Rows(0)("MedtxCode")) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnmedtxdesc' value='" & HtmlText(_dt.Rows(0)("MedTax")) & "'/>"
                ' ITN_QOH and ITN_LOSSE are the item's total quantity and total loose stock across
                ' all of the outlet's stores, not the figures of a single batch.
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnITN_QOH' value='" & HtmlText(IIf(IsDBNull(_dt.Rows(0)("ITN_QOH")), 0, _dt.Rows(0)("ITN_QOH"))) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnITN_LOSSE' value='" & HtmlText(IIf(IsDBNull(_dt.Rows(0)("ITN_LOSSE")), 0, _dt.Rows(0)("ITN_LOSSE"))) & "'/>"
                ' A missing breakable flag is sent as N and a missing break quantity as 0.
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnBreakable' value='" & HtmlText(IIf(IsDBNull(_dt.Rows(0)("ITC_BREAKABLE")), "N", _dt.Rows(0)("ITC_BREAKABLE"))) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnBreakableQty' value='" & HtmlText(IIf(IsDBNull(_dt.Rows(0)("ITN_BREAKQTY")), 0, _dt.Rows(0)("ITN_BREAKQTY"))) & "'/>"

                GetBatchList = GetBatchList & "</td>"

                GetBatchList = GetBatchList & "</tr>"


                ' The Nil Batch choice is offered only on the stock list (dayVal 0). It carries
                ' the item code in hdnItemCode.
                If dayVal = 0 Then
                    GetBatchList = GetBatchList & "<tr title='Click  for adding a Nil Batch' onclick='getNillItemBatch(this);' >"
                    GetBatchList = GetBatchList & "<td  colspan='7' style='cursor:pointer' align='center' runat='server'><strong><b><font size='3'>Nil Batch</font></b></strong>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdnItemCode' value='" & HtmlText(itemCode) & "'/>"
                    GetBatchList = GetBatchList & "</td>"
                    GetBatchList = GetBatchList & "</tr>"
                End If

                GetBatchList = GetBatchList & "</tfoot><tbody>"

                ' Batch rows go into a nested table inside one cell that spans the columns. That
                ' cell sits in a div between 100 and 200 pixels high that scrolls, so a long list
                ' stays inside the picker.
                GetBatchList = GetBatchList & "<tr><td colspan='7' style='padding: 0px;'><div id='divAdd' style='min-height:100px;max-height:200px; overflow: auto;' ><table id='tblName'  style='width:100%;cursor:pointer'  class='tablestyle' >"

                For intIndex = 0 To _dt.Rows.Count - 1


                    ' Each batch's purchase rate, selling rate and quantity are rounded like the
                    ' item defaults above, all to the inventory decimals.
                    Dim bchrate As Decimal = IIf(IsDBNull(_dt.Rows(intIndex)("Itn_Prate")), FormatNumber(0, Convert.ToInt32(invDecimal), , , TriState.False), FormatNumber(CDbl(_dt.Rows(intIndex)("Itn_Prate")), invDecimal, , , TriState.False))
                    Dim bchmrp As Decimal = IIf(IsDBNull(_dt.Rows(intIndex)("Itn_Mrp")), FormatNumber(0, Convert.ToInt32(invDecimal), , , TriState.False), FormatNumber(CDbl(_dt.Rows(intIndex)("Itn_Mrp")), invDecimal, , , TriState.False))
                    Dim bchqoh As Double = IIf(IsDBNull(_dt.Rows(intIndex)("Itn_Qty")), FormatNumber(0, Convert.ToInt32(invDecimal), , , TriState.False), FormatNumber(CDbl(_dt.Rows(intIndex)("Itn_Qty")), invDecimal, , , TriState.False))

                    GetBatchList = GetBatchList & "<tr  title='Click on  the row to select Batch' onclick='getItemDetails(this);' >"
                    ' The visible number is intIndex + 1, and the hidden hdnslno holds lblSlNo
                    ' from the query. The query orders by lblSlNo, so both count 1, 2, 3 in the
                    ' same order.
                    GetBatchList = GetBatchList & "<td style='text-align:left;width:2%;' >" & intIndex + 1

                    GetBatchList = GetBatchList & "<input type='hidden' id='hdnslno' value='" & HtmlText(_dt.Rows(intIndex)("lblSlNo")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_mcCode' value='" & HtmlText(_dt.Rows(intIndex)("mc_code")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_mcc_desc' value='" & HtmlText(_dt.Rows(intIndex)("mcc_desc")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_it_code' value='" & HtmlText(_dt.Rows(intIndex)("it_code")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_itc_Desc' value='" & HtmlText(_dt.Rows(intIndex)("itc_desc")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_batch' value='" & HtmlText(_dt.Rows(intIndex)("batch")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_qoh' value='" & bchqoh & "'/>"

                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_Storename' value='" & HtmlText(_dt.Rows(intIndex)("PSC_DESC")) & "'/>"

                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_Storevalue' value='" & HtmlText(_dt.Rows(intIndex)("PHC_STCODE")) & "'/>"

                    ' Doc type, doc no and sl no, together with item, store and batch, form the
                    ' key IndentBLL uses to find the batch row when the adjustment is saved or
                    ' cancelled. These values must travel with the chosen row unchanged.
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_itcDoctypeval' value='" & HtmlText(_dt.Rows(intIndex)("itc_doctype")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_itcdocnoval' value='" & HtmlText(_dt.Rows(intIndex)("itc_docno")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_itcSlno' value='" & HtmlText(_dt.Rows(intIndex)("itc_slno")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_itnLooseqty' value='" & HtmlText(_dt.Rows(intIndex)("itn_loose")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_itdDocdt' value='" & HtmlText(_dt.Rows(intIndex)("itd_docdt")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_purtype' value='" & HtmlText(_dt.Rows(intIndex)("itc_purtype")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_mrptype' value='" & HtmlText(_dt.Rows(intIndex)("itc_mrptype")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_strip' value='" & HtmlText(_dt.Rows(intIndex)("itn_strip")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdn_pack' value='" & HtmlText(_dt.Rows(intIndex)("itn_pack")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdnexpdate' value='" & HtmlText(_dt.Rows(intIndex)("Itd_Expdate")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdnpurrate' value='" & bchrate & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdnmrp' value='" & bchmrp & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdnsupcode' value='" & HtmlText(_dt.Rows(intIndex)("Su_Code")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdntxcodeval' value='" & HtmlText(_dt.Rows(intIndex)("Tx_Code")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdntxdescval' value='" & HtmlText(_dt.Rows(intIndex)("Txc_Desc")) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdnITN_QOH' value='" & HtmlText(IIf(IsDBNull(_dt.Rows(intIndex)("ITN_QOH")), 0, _dt.Rows(intIndex)("ITN_QOH"))) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdnITN_LOSSE' value='" & HtmlText(IIf(IsDBNull(_dt.Rows(intIndex)("ITN_LOSSE")), 0, _dt.Rows(intIndex)("ITN_LOSSE"))) & "'/>"
                    ' The breakable flag and break quantity are read from row 0 because they come
                    ' from the item table, so every row holds the same values.
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdnBreakable' value='" & HtmlText(IIf(IsDBNull(_dt.Rows(0)("ITC_BREAKABLE")), "N", _dt.Rows(0)("ITC_BREAKABLE"))) & "'/>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdnBreakableQty' value='" & HtmlText(IIf(IsDBNull(_dt.Rows(0)("ITN_BREAKQTY")), 0, _dt.Rows(0)("ITN_BREAKQTY"))) & "'/>"

                    ' Rows from the stock list are marked O: existing batches whose stock is
                    ' overwritten on save. Rows from the nil-stock list are marked N. SaveStockAdj
                    ' saves an N line by inserting a fresh batch row with doc type A, instead of
                    ' updating the emptied one.
                    If dayVal = 0 Then
                        GetBatchList = GetBatchList & "<input type='hidden' id='hdnITC_NEW' value='O'/>"
                    Else
                        GetBatchList = GetBatchList & "<input type='hidden' id='hdnITC_NEW' value='N'/>"
                    End If

                    GetBatchList = GetBatchList & "</td>"


                    GetBatchList = GetBatchList & "<td style='text-align:left;width:15%;' >" & HtmlText(_dt.Rows(intIndex)("batch")) & "</td>"

                    GetBatchList = GetBatchList & "<td style='text-align:left;width:15%;' >" & HtmlText(_dt.Rows(intIndex)("Itd_Expdate")) & " </td>"
                    ' The visible Qty and Loose cells show the stored values unrounded, while
                    ' hdn_qoh holds the rounded quantity. A null shows as 0.
                    GetBatchList = GetBatchList & "<td style='text-align:right;width:10%;' >" & HtmlText(IIf(IsDBNull(_dt.Rows(intIndex)("Itn_Qty")), 0, _dt.Rows(intIndex)("Itn_Qty"))) & " </td>"
                    GetBatchList = GetBatchList & "<td style='text-align:right;width:10%;' >" & HtmlText(IIf(IsDBNull(_dt.Rows(intIndex)("itn_loose")), 0, _dt.Rows(intIndex)("itn_loose"))) & " </td>"
                    If purRateRights Then
                        GetBatchList = GetBatchList & "<td style='text-align:right;width:10%;' >" & bchrate & " </td>"
                    End If
                    GetBatchList = GetBatchList & "<td style='text-align:right;width:10%;' >" & bchmrp & " </td>"

                    GetBatchList = GetBatchList & "</tr>"

                Next

                GetBatchList = GetBatchList & "</table></div>"
                GetBatchList = GetBatchList & "<tr><td colspan='7' ><strong><font size='2'>"
                ' The summary line under the list shows the break quantity only for breakable
                ' items. It then uses Compute to sum Itn_Qty and itn_loose over every listed
                ' batch. For example, batches of 10 and 5 with loose 2 and 0 show Total Qty : 15
                ' and Total Loose Qty : 2.
                If _dt.Rows(0)("ITC_BREAKABLE") = "Y" Then
                    GetBatchList = GetBatchList & "  Breakable Qty : " & _dt.Rows(0)("ITN_BREAKQTY")
                End If
                GetBatchList = GetBatchList & "  Total Qty : " & _dt.Compute("SUM(Itn_Qty)", "") & " "
                GetBatchList = GetBatchList & "  Total Loose Qty : " & _dt.Compute("SUM(itn_loose)", "")
                GetBatchList = GetBatchList & "</font></strong></td></tr>"
                GetBatchList = GetBatchList & "</tbody></table>"
            ElseIf dayVal = 0 AndAlso nillStockDt.Rows.Count > 0 Then


                ' No batch holds stock here. The picker keeps only New Batch, filled from the
                ' item's own defaults, and Nil Batch, so the user can either add a new batch or
                ' pick from recently emptied ones.
                Dim medPurRate As Decimal = IIf(IsDBNull(nillStockDt.Rows(0)("medprate")), FormatNumber(0, Convert.ToInt32(invDecimal), , , TriState.False), FormatNumber(CDbl(nillStockDt.Rows(0)("medprate")), invDecimal, , , TriState.False))
                Dim medMrp As Decimal = IIf(IsDBNull(nillStockDt.Rows(0)("medMrp")), FormatNumber(0, Convert.ToInt32(invDecimal), , , TriState.False), FormatNumber(CDbl(nillStockDt.Rows(0)("medMrp")), invDecimal, , , TriState.False))
                Dim medQty As Double = IIf(IsDBNull(nillStockDt.Rows(0)("meditnqty")), FormatNumber(0, Convert.ToInt32(invDecimal), , , TriState.False), FormatNumber(CDbl(nillStockDt.Rows(0)("meditnqty")), invDecimal, , , TriState.False))

                GetBatchList = "    <table width='100%' height='10px'  style='cursor:pointer'  border='0' cellspacing='0' cellpadding='4' class='tablestyle' id='tblIpList' >"
                GetBatchList = GetBatchList & "<tfoot>"
                GetBatchList = GetBatchList & "<tr title='Click  for adding a new Batch' onclick='NewBatch(this);' >"
                GetBatchList = GetBatchList & "<td  colspan='7' align='center' runat='server'><strong><b><font size='3'>New Batch</font></b></strong>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnmedmrp' value='" & medMrp & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdmedmrptype' value='" & HtmlText(nillStockDt.Rows(0)("medmrptype")) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdmedpurtype' value='" & HtmlText(nillStockDt.Rows(0)("medpurtype")) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdmeditnstrip' value='" & HtmlText(nillStockDt.Rows(0)("meditnstrip")) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdmeditnpack' value='" & HtmlText(nillStockDt.Rows(0)("meditnpack")) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnmeditnqty' value='" & medQty & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnmedpurrate' value='" & medPurRate & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnmedtxcode' value='" & HtmlText(nillStockDt.Rows(0)("MedtxCode")) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnmedtxdesc' value='" & HtmlText(nillStockDt.Rows(0)("MedTax")) & "'/>"
                ' Unlike the stock list, these two values are written as read, with no N or 0 put
                ' in for a null.
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnBreakable' value='" & HtmlText(nillStockDt.Rows(0)("ITC_BREAKABLE")) & "'/>"
                GetBatchList = GetBatchList & "<input type='hidden' id='hdnBreakableQty' value='" & HtmlText(nillStockDt.Rows(0)("ITN_BREAKQTY")) & "'/>"
                GetBatchList = GetBatchList & "</td>"
                GetBatchList = GetBatchList & "</tr>"

                If dayVal = 0 Then
                    GetBatchList = GetBatchList & "<tr title='Click  for adding a Nil Batch' onclick='getNillItemBatch(this);' >"
                    GetBatchList = GetBatchList & "<td  colspan='7' align='center' runat='server'><b><font size='3'>Nil Batch</b></font>"
                    GetBatchList = GetBatchList & "<input type='hidden' id='hdnItemCode' value='" & HtmlText(itemCode) & "'/>"
                    GetBatchList = GetBatchList & "</td>"
                    GetBatchList = GetBatchList & "</tr>"
                End If

                ' The break quantity line appears only for breakable items. There is no total
                ' line, as there are no batches to sum.
                If nillStockDt.Rows(0)("ITC_BREAKABLE") = "Y" Then
                    GetBatchList = GetBatchList & "<tr><td colspan='7' ><strong><font size='2'>"
                    GetBatchList = GetBatchList & "  Breakable Qty : " & nillStockDt.Rows(0)("ITN_BREAKQTY")
                    GetBatchList = GetBatchList & "</font></strong></td></tr>"
                End If
                GetBatchList = GetBatchList & "</tfoot>"
                GetBatchList = GetBatchList & "</table>"

            Else
                GetBatchList = "<div style='height:105px;'><table style='height:100%;width:100%;color:red'><tr><td style='text-align:center;'><b>No data found !</b></td></tr></table></div>"
            End If

            Return GetBatchList
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Every database value written into the HTML passes through here. Concatenating with an empty
    ''' string turns DBNull or Nothing into empty text. HtmlEncode then escapes quotes and angle
    ''' brackets, so a value stays inside its attribute or cell.
    ''' </summary>
    Private Shared Function HtmlText(ByVal value As Object) As String
        Return HttpUtility.HtmlEncode("" & value)
    End Function

#End Region

    ''' <summary>
    ''' Returns the small form that asks for back days, preset to 30. The maxlength of three and the
    ''' client's NumOnly key filter allow at most 999 to be typed.
    ''' </summary>
    <WebMethod()> _
     Public Shared Function BindNillBatchSearch() As String

        Dim GetBatchList As String = ""

        GetBatchList = "<table id='tblIssItem' cellpadding='0' cellspacing='0'  class='mdl_rigt_cntnt_table CommonTable' style='width:100%;height:100%;colour:black; border:none;'>"
        GetBatchList = GetBatchList & "<tr><td style='width:25%;' align='right'><b>Backdays</b></td><td align='center'></td>"
        GetBatchList = GetBatchList & "<td style='width:75%;text-align:center;'><input type='text' value='30' id='txtValue' onkeypress='return NumOnly(event)' maxlength='3' style='width:200px;' /></td>"
        GetBatchList = GetBatchList & "</tr>"
        GetBatchList = GetBatchList & "</table>"

        Return GetBatchList

    End Function

    ''' <summary>
    ''' Handles the entry grid's commands. The lines exist only in the repeater's posted hidden
    ''' fields. AddRow and DeleteRow rebuild reqDt from those fields, change it and bind it again.
    ''' EditRow copies one line into the footer, and ClearTxt empties the footer. reqDt's column
    ''' names must match what the item template binds, since GetStockAdjHistoryDetail returns the
    ''' same names when an old adjustment is viewed.
    ''' </summary>
    Protected Sub RptrStoreRequestTable_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptrStoreRequestTable.ItemCommand
        Dim reqDt As New DataTable
        Dim row As DataRow
        Dim phyqoh As String
        Dim looseqty As String
        Dim logTime As DateTime
        Dim itemlogTime As DateTime
        Dim slno As Integer = 0
        Dim itemSlno As Integer = 0
        Dim expirydate As String
        Dim docdate As String
        Try


            reqDt.Columns.Add("slno")
            reqDt.Columns.Add("ItemSlno")
            reqDt.Columns.Add("DbSerialNo")
            reqDt.Columns.Add("ItemCancel")
            reqDt.Columns.Add("Item")
            reqDt.Columns.Add("MedCode")
            reqDt.Columns.Add("Batch")
            reqDt.Columns.Add("QOH")
            reqDt.Columns.Add("LooseQuantity")
            reqDt.Columns.Add("Phy.Stock")

            reqDt.Columns.Add("Loose.Qty")

            reqDt.Columns.Add("Store")
            reqDt.Columns.Add("Remarks")
            reqDt.Columns.Add("doctype")
            reqDt.Columns.Add("docno")
            reqDt.Columns.Add("itcslno")
            reqDt.Columns.Add("type")
            reqDt.Columns.Add("storecode")
            reqDt.Columns.Add("itemcode")
            reqDt.Columns.Add("expirydate")
            reqDt.Columns.Add("purrate")
            reqDt.Columns.Add("mrp")
            reqDt.Columns.Add("orgMrp")
            reqDt.Columns.Add("supplier")
            reqDt.Columns.Add("ItcNew")
            reqDt.Columns.Add("itnstrip")
            reqDt.Columns.Add("itnpack")
            reqDt.Columns.Add("purtype")
            reqDt.Columns.Add("mrptype")
            reqDt.Columns.Add("docdt")
            reqDt.Columns.Add("txcode")
            reqDt.Columns.Add("tax")
            reqDt.Columns.Add("ITN_QOH")
            reqDt.Columns.Add("ITN_LQOH")

            Select Case e.CommandName
                Case "AddRow"
                    ' The footer item is the repeater's last child. FindControl started from its
                    ' first control resolves within the footer, which is where the entry fields
                    ' are found.
                    Dim cnt As Control = RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0)

                    ' The typed item text and the hidden item code must both be present, so text
                    ' typed without picking an item is refused.
                    If CType(cnt.FindControl("txt_Item"), HtmlInputText).Value.Length = 0 Or CType(cnt.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value.Length = 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','Please select any item');", False)
                        CType(cnt.FindControl("txt_Item"), HtmlInputText).Focus()
                        _genFun.RunScript(Me, "ResetRepeater();", False)
                        Exit Sub
                    ElseIf CType(cnt.FindControl("txt_batch"), HtmlInputText).Value.Length = 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','Please select a batch');", False)
                        CType(cnt.FindControl("txt_Item"), HtmlInputText).Focus()
                        _genFun.RunScript(Me, "ResetRepeater();", False)
                        Exit Sub
                    End If
                    ' phyqoh and looseqty are the batch's current stock shown in the footer.
                    ' phystock and looseqtock are what was counted.
                    phyqoh = CType(cnt.FindControl("txt_qoh"), HtmlInputText).Value
                    looseqty = CType(cnt.FindControl("txt_looseQty"), HtmlInputText).Value
                    Dim phystock As String = CType(cnt.FindControl("txt_phystock"), HtmlInputText).Value
                    Dim looseqtock As String = CType(cnt.FindControl("txt_looseqtock"), HtmlInputText).Value

                    ' At least one of the two counted fields must be filled. A 0 typed into either
                    ' counts as filled.
                    If phystock.Length = 0 And looseqtock.Length = 0 Then
                        CType(cnt.FindControl("txt_phystock"), HtmlInputText).Focus()
                        _genFun.RunScript(Me, "ShowError('Warning','Please enter quantity');", False)
                        Exit Sub
                    ElseIf CType(cnt.FindControl("hdnItcNew"), HtmlInputHidden).Value <> "N" Then
                        If Val(phystock) > 0 AndAlso Val(phystock) = Val(phyqoh) Then
                            If Val(looseqtock) = 0 Then
                                CType(cnt.FindControl("txt_phystock"), HtmlInputText).Focus()
                                _genFun.RunScript(Me, "ShowError('Warning','Physical qty cannot be equal to QOH');", False)
                                Exit Sub
                            ElseIf Val(looseqtock) = Val(looseqty) Then
                                CType(cnt.FindControl("txt_looseqtock"), HtmlInputText).Focus()
                                _genFun.RunScript(Me, "ShowError('Warning','Physical stock cannot be equal to current stock');", False)
                                Exit Sub
                            End If
                        End If
                    End If

                    ' The line's type compares quantities only. With QOH 10, a count of 12 is E,
                    ' while a count of 8, or of 10 with only a loose change, is S. Loose stock
                    ' never decides the type.
                    If Val(phystock) > Val(phyqoh) Then
                        CType(cnt.FindControl("hidtypeVal"), HtmlInputHidden).Value = "E" 'Physical Stock Higher than physical Stock in grid
                    Else
                        CType(cnt.FindControl("hidtypeVal"), HtmlInputHidden).Value = "S" 'Physical Stock Lower or Same as physical Stock in grid
                    End If

                    ' The break settings come from the item table by the picked item code. Rows(0)
                    ' is read directly, so the item is expected to exist.
                    _dt = New IndentBLL().GetBreakQty(CType(cnt.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value)

                    ' Any non-empty loose text is checked. An item whose flag is N cannot take
                    ' loose stock, so the field is cleared. A null flag reads as empty and passes.
                    ' Otherwise the loose count may not exceed ITN_BREAKQTY: with a break quantity
                    ' of 10, loose 10 passes and 12 is refused.
                    If looseqtock <> "" Or Val(looseqtock) > 0 Then
                        If IIf(IsDBNull(_dt.Rows(0)("ITC_BREAKABLE")), "", _dt.Rows(0)("ITC_BREAKABLE")) = "N" Then
                            CType(cnt.FindControl("txt_looseqtock"), HtmlInputText).Focus()
                            CType(cnt.FindControl("txt_looseqtock"), HtmlInputText).Value = ""
                            _genFun.RunScript(Me, "ShowError('Warning','Item is not breakable');", False)
                            Exit Sub
                        ElseIf Val(looseqtock) > IIf(IsDBNull(_dt.Rows(0)("ITN_BREAKQTY")), 0, _dt.Rows(0)("ITN_BREAKQTY")) Then
                            CType(cnt.FindControl("txt_looseqtock"), HtmlInputText).Value = ""
                            CType(cnt.FindControl("txt_looseqtock"), HtmlInputText).Focus()
                            _genFun.RunScript(Me, "ShowError('Warning','Loose qty must less that breakable qty');", False)
                            Exit Sub
                        End If
                    End If

                    If CType(cnt.FindControl("txt_Store"), HtmlInputText).Value = "" Then
                        _genFun.RunScript(Me, "ShowError('Warning',' Please select any store');", False)
                        Exit Sub
                    End If

                    Dim footcnt As Integer = 0
                    cnt = Nothing
                    Dim rp1 As Repeater = RptrStoreRequestTable


                    ' reqDt is rebuilt from every line's hidden fields, with slno renumbered 1, 2,
                    ' 3 in order. ItemSlno is kept as posted, so later EditRow and DeleteRow
                    ' arguments still match their lines. itemSlno ends as the last line's value
                    ' and seeds the number of the next new line.
                    reqDt.Clear()
                    For footcnt = 0 To RptrStoreRequestTable.Items.Count - 1

                        row = reqDt.NewRow()


                        slno = slno + 1
                        row("slno") = slno
                        row("ItemSlno") = CType(rp1.Items(footcnt).FindControl("hdnItemId"), HtmlInputHidden).Value
                        row("DbSerialNo") = CType(rp1.Items(footcnt).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                        row("ItemCancel") = CType(rp1.Items(footcnt).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        row("Item") = CType(rp1.Items(footcnt).FindControl("hidItem"), HtmlInputHidden).Value
                        row("MedCode") = CType(rp1.Items(footcnt).FindControl("hdnMedcode"), HtmlInputHidden).Value
                        row("Batch") = CType(rp1.Items(footcnt).FindControl("hidBatch"), HtmlInputHidden).Value.Trim
                        row("QOH") = CType(rp1.Items(footcnt).FindControl("hidQoh"), HtmlInputHidden).Value
                        row("LooseQuantity") = CType(rp1.Items(footcnt).FindControl("hidLooseQuantity"), HtmlInputHidden).Value
                        row("Phy.Stock") = CType(rp1.Items(footcnt).FindControl("hidPhystock"), HtmlInputHidden).Value
                        row("Loose.Qty") = CType(rp1.Items(footcnt).FindControl("hidLooseStock"), HtmlInputHidden).Value
                        row("Store") = CType(rp1.Items(footcnt).FindControl("hidStore"), HtmlInputHidden).Value
                        row("Remarks") = CType(rp1.Items(footcnt).FindControl("hidRemarks"), HtmlInputHidden).Value
                        row("doctype") = CType(rp1.Items(footcnt).FindControl("hiddoctype"), HtmlInputHidden).Value
                        row("docno") = CType(rp1.Items(footcnt).FindControl("hiddocno"), HtmlInputHidden).Value
                        row("itcslno") = CType(rp1.Items(footcnt).FindControl("hiditcslno"), HtmlInputHidden).Value
                        row("type") = CType(rp1.Items(footcnt).FindControl("hidtype"), HtmlInputHidden).Value
                        row("storecode") = CType(rp1.Items(footcnt).FindControl("hidstorecode"), HtmlInputHidden).Value
                        row("itemcode") = CType(rp1.Items(footcnt).FindControl("hiditemcode"), HtmlInputHidden).Value
                        expirydate = CType(rp1.Items(footcnt).FindControl("hidexpirydate"), HtmlInputHidden).Value
                        ' Dates are checked and rewritten as dd/MM/yyyy. One unreadable date stops
                        ' the whole command with a warning, and the grid is not rebound.
                        If expirydate <> "" Then
                            If Not _genFun.ConvertToDate(expirydate, itemlogTime, "dd/MM/yyyy") Then
                                _genFun.RunScript(Me, "ShowError('Warning','Error in expiry date')", False)
                                Exit Sub
                            Else
                                row("expirydate") = _genFun.GetDateString(itemlogTime, "dd/MM/yyyy")
                            End If
                        End If

                        docdate = CType(rp1.Items(footcnt).FindControl("hiddocdt"), HtmlInputHidden).Value
                        If docdate <> "" Then
                            If Not _genFun.ConvertToDate(docdate, logTime, "dd/MM/yyyy") Then
                                _genFun.RunScript(Me, "ShowError('Warning','Error in doc date..')", False)
                                Exit Sub
                            Else
                                row("docdt") = _genFun.GetDateString(logTime, "dd/MM/yyyy")
                            End If
                        End If

                        row("purrate") = CType(rp1.Items(footcnt).FindControl("hidpurrate"), HtmlInputHidden).Value
                        row("mrp") = CType(rp1.Items(footcnt).FindControl("hidmrp"), HtmlInputHidden).Value
                        row("orgMrp") = CType(rp1.Items(footcnt).FindControl("hidOrgMrp"), HtmlInputHidden).Value
                        row("supplier") = CType(rp1.Items(footcnt).FindControl("hidsupplier"), HtmlInputHidden).Value
                        row("ItcNew") = CType(rp1.Items(footcnt).FindControl("hidItcNew"), HtmlInputHidden).Value
                        row("itnstrip") = CType(rp1.Items(footcnt).FindControl("hiditnstrip"), HtmlInputHidden).Value
                        row("itnpack") = CType(rp1.Items(footcnt).FindControl("hiditnpack"), HtmlInputHidden).Value
                        row("purtype") = CType(rp1.Items(footcnt).FindControl("hidpurtype"), HtmlInputHidden).Value
                        row("mrptype") = CType(rp1.Items(footcnt).FindControl("hidmrptype"), HtmlInputHidden).Value
                        row("txcode") = CType(rp1.Items(footcnt).FindControl("hidtxcode"), HtmlInputHidden).Value
                        row("tax") = CType(rp1.Items(footcnt).FindControl("hidTax"), HtmlInputHidden).Value
                        row("ITN_QOH") = CType(rp1.Items(footcnt).FindControl("hdnITNQOH"), HtmlInputHidden).Value
                        row("ITN_LQOH") = CType(rp1.Items(footcnt).FindControl("hdnITNLQOH"), HtmlInputHidden).Value
                        itemSlno = row("ItemSlno")
                        reqDt.Rows.Add(row)
                    Next
                    rp1 = Nothing

                    Dim cnt1 As Control = RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0)

                    If reqDt.Select("ItemSlno='" & CType(cnt1.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count <> 0 Then
                        row = reqDt.Select("ItemSlno='" & CType(cnt1.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault()
                    Else
                        ' For an existing batch the doc key is the batch's own, so two lines for
                        ' one batch clash. A new batch from rptNewBatch has an empty doc key, so
                        ' two new batches clash only when their batch text is the same.
                        If reqDt.Select("MedCode='" & CType(cnt1.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value & "'" _
                        & "  AND   BATCH='" & CType(cnt1.FindControl("hidnewbatch"), HtmlInputHidden).Value & "'" _
                        & "  AND   DOCNO='" & CType(cnt1.FindControl("hidFooterdocno"), HtmlInputHidden).Value & "'" _
                        & "  AND   ITCSLNO='" & CType(cnt1.FindControl("hidFooteritcslno"), HtmlInputHidden).Value & "'" _
                        & "  AND DOCTYPE='" & CType(cnt1.FindControl("hidFooterdoctype"), HtmlInputHidden).Value & "'" _
                                                 & "  ").Count() = 0 Then

                            row = reqDt.NewRow()


                            slno = slno + 1
                            row("SlNo") = slno
                            row("ItemSlno") = itemSlno + 1
                        Else
                            _genFun.RunScript(Me, "ShowError('Warning','Request already added');", False)
                            CType(cnt1.FindControl("txt_Item"), HtmlInputText).Focus()
                            _genFun.RunScript(Me, "ResetRepeater()", False)
                            Exit Sub
                        End If

                    End If

                    ' From here the footer's values fill row, whether it is the edited line
                    ' already in reqDt or the new detached row.
                    row("DbSerialNo") = CType(cnt1.FindControl("hidFooterDbSerialNo"), HtmlInputHidden).Value
                    row("ItemCancel") = CType(cnt1.FindControl("hidFooterItemCancel"), HtmlInputHidden).Value
                    row("Item") = CType(cnt1.FindControl("txt_Item"), HtmlInputText).Value
                    row("MedCode") = CType(cnt1.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value
                    row("Batch") = CType(cnt1.FindControl("txt_batch"), HtmlInputText).Value.Trim
                    ' The footer quantities pass through Val, so empty or non-numeric text is
                    ' stored as 0 on this line. The rebuilt lines above keep their posted text as
                    ' it was.
                    row("QOH") = Val(CType(cnt1.FindControl("txt_qoh"), HtmlInputText).Value)
                    row("LooseQuantity") = Val(CType(cnt1.FindControl("txt_looseQty"), HtmlInputText).Value)
                    row("Phy.Stock") = Val(CType(cnt1.FindControl("txt_phystock"), HtmlInputText).Value)
                    row("Loose.Qty") = Val(CType(cnt1.FindControl("txt_looseqtock"), HtmlInputText).Value)
                    row("Store") = CType(cnt1.FindControl("txt_Store"), HtmlInputText).Value
                    row("Remarks") = CType(cnt1.FindControl("txt_Remarks"), HtmlInputText).Value
                    row("doctype") = CType(cnt1.FindControl("hidFooterdoctype"), HtmlInputHidden).Value
                    row("docno") = CType(cnt1.FindControl("hidFooterdocno"), HtmlInputHidden).Value
                    row("itcslno") = CType(cnt1.FindControl("hidFooteritcslno"), HtmlInputHidden).Value
                    row("type") = CType(cnt1.FindControl("hidtypeVal"), HtmlInputHidden).Value
                    row("storecode") = CType(cnt1.FindControl("hidStoreCode"), HtmlInputHidden).Value
                    ' The itemcode column takes the alias typed in txt_ItemAlias for display.
                    ' MedCode holds the item code that SaveData sends to the database.
                    row("itemcode") = CType(cnt1.FindControl("txt_ItemAlias"), HtmlInputText).Value
                    expirydate = CType(cnt1.FindControl("hidnewexpiry"), HtmlInputHidden).Value.Trim
                    If expirydate <> "" Then
                        If Not _genFun.ConvertToDate(expirydate, itemlogTime, "dd/MM/yyyy") Then
                            _genFun.RunScript(Me, "ShowError('Warning','Error in expiry date')", False)
                            Exit Sub
                        Else
                            row("expirydate") = _genFun.GetDateString(itemlogTime, "dd/MM/yyyy")
                        End If
                    End If

                    docdate = CType(cnt1.FindControl("hidDocdt"), HtmlInputHidden).Value.Trim
                    If docdate <> "" Then
                        If Not _genFun.ConvertToDate(docdate, logTime, "dd/MM/yyyy") Then
                            _genFun.RunScript(Me, "ShowError('Warning','Error in doc date..')", False)
                            Exit Sub
                        Else
                            row("docdt") = _genFun.GetDateString(logTime, "dd/MM/yyyy")
                        End If
                    End If


                    row("purrate") = CType(cnt1.FindControl("hidnewpurrate"), HtmlInputHidden).Value
                    row("mrp") = CType(cnt1.FindControl("hidnewmrp"), HtmlInputHidden).Value
                    row("orgMrp") = CType(cnt1.FindControl("hidnewOrgMrp"), HtmlInputHidden).Value
                    row("supplier") = CType(cnt1.FindControl("hidnewsupplier"), HtmlInputHidden).Value
                    row("ItcNew") = CType(cnt1.FindControl("hdnItcNew"), HtmlInputHidden).Value
                    row("itnstrip") = CType(cnt1.FindControl("hidstrip"), HtmlInputHidden).Value
                    row("itnpack") = CType(cnt1.FindControl("hidpack"), HtmlInputHidden).Value
                    row("purtype") = CType(cnt1.FindControl("hidPurtype"), HtmlInputHidden).Value
                    row("mrptype") = CType(cnt1.FindControl("hidMrptype"), HtmlInputHidden).Value
                    row("txcode") = CType(cnt1.FindControl("htditemtxcode"), HtmlInputHidden).Value
                    row("tax") = CType(cnt1.FindControl("txtTax"), HtmlInputText).Value
                    row("ITN_QOH") = Val(CType(cnt1.FindControl("hdnFooterITNQOH"), HtmlInputHidden).Value)
                    row("ITN_LQOH") = Val(CType(cnt1.FindControl("hdnFooterITNLQOH"), HtmlInputHidden).Value)
                    ' Only a row whose key is not yet in reqDt is added. A line opened by EditRow
                    ' is already in the table, so its new values stand in place.
                    If reqDt.Select("MedCode='" & CType(cnt1.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value & "'" _
                    & "  AND   BATCH='" & CType(cnt1.FindControl("hidnewbatch"), HtmlInputHidden).Value & "'" _
                    & "  AND   DOCNO='" & CType(cnt1.FindControl("hidFooterdocno"), HtmlInputHidden).Value & "'" _
                     & "  AND ITCSLNO='" & CType(cnt1.FindControl("hidFooteritcslno"), HtmlInputHidden).Value & "'" _
                     & "  AND DOCTYPE='" & CType(cnt1.FindControl("hidFooterdoctype"), HtmlInputHidden).Value & "'" _
                              & "  ").Count() = 0 Then
                        reqDt.Rows.Add(row)
                    End If
                    cnt1 = Nothing

                    ' The grid is rebound with every line and focus moves back to the footer's
                    ' item field for the next entry.
                    reqDt.AcceptChanges()
                    RptrStoreRequestTable.DataSource = reqDt
                    RptrStoreRequestTable.DataBind()
                    RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0).FindControl("txt_Item").Focus()

                ' Finds the line whose hdnItemId equals the command argument and copies all its
                ' values into the footer. That includes hidFootItemSlno, which tells the next
                ' AddRow to overwrite this line instead of adding another. The grid is not
                ' rebound, so the line stays listed while it is being edited.
                Case "EditRow"
                    Dim rp As Repeater = RptrStoreRequestTable
                    reqDt.Clear()
                    Dim i As Integer = 0
                    For i = 0 To RptrStoreRequestTable.Items.Count - 1
                        If e.CommandArgument = (CType(rp.Items(i).FindControl("hdnItemId"), HtmlInputHidden).Value) Then
                            Dim cnt1 As Control = RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0)
                            CType(cnt1.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hdnItemId"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidFooterDbSerialNo"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("txt_Item"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidItem"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hdnMedCode"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("txt_batch"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidBatch"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("txt_qoh"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidQoh"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("txt_looseQty"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidLooseQuantity"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("txt_phystock"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidPhystock"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("txt_looseqtock"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidLooseStock"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("txt_Store"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidStore"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("txt_Remarks"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidRemarks"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("txt_ItemAlias"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hiditemcode"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("txtTax"), HtmlInputText).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidTax"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hdnItcNew"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidItcNew"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("htditemtxcode"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidtxcode"), HtmlInputHidden).Value
                            ' hidnewbatch gets the batch too, because AddRow's duplicate check
                            ' reads the batch from hidnewbatch rather than from txt_batch.
                            CType(cnt1.FindControl("hidnewbatch"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidBatch"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidFooterItemCancel"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidFooterdoctype"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hiddoctype"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidFooterdocno"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hiddocno"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidFooteritcslno"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hiditcslno"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidtypeVal"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidtype"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidStoreCode"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidstorecode"), HtmlInputHidden).Value

                            ' The line's dates are checked again and put back into the footer as
                            ' dd/MM/yyyy. An unreadable date stops the copy partway, with a
                            ' warning.
                            expirydate = CType(RptrStoreRequestTable.Items(i).FindControl("hidexpirydate"), HtmlInputHidden).Value.Trim
                            If expirydate <> "" Then
                                If Not _genFun.ConvertToDate(expirydate, itemlogTime, "dd/MM/yyyy") Then
                                    _genFun.RunScript(Me, "ShowError('Warning','Error in expiry date..')", False)
                                    Exit Sub
                                Else
                                    CType(cnt1.FindControl("hidnewexpiry"), HtmlInputHidden).Value = _genFun.GetDateString(itemlogTime, "dd/MM/yyyy")
                                End If
                            End If
                            docdate = CType(RptrStoreRequestTable.Items(i).FindControl("hiddocdt"), HtmlInputHidden).Value.Trim
                            If docdate <> "" Then
                                If Not _genFun.ConvertToDate(docdate, logTime, "dd/MM/yyyy") Then
                                    _genFun.RunScript(Me, "ShowError('Warning','Error in doc date')", False)
                                    Exit Sub
                                Else
                                    CType(cnt1.FindControl("hidDocdt"), HtmlInputHidden).Value = _genFun.GetDateString(logTime, "dd/MM/yyyy")
                                End If
                            End If

                            CType(cnt1.FindControl("hidnewpurrate"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidpurrate"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidnewmrp"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidmrp"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidnewOrgMrp"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidOrgMrp"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidnewsupplier"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidsupplier"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hdnItcNew"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidItcNew"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidstrip"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hiditnstrip"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidpack"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hiditnpack"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidPurtype"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidpurtype"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hidMrptype"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hidmrptype"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hdnFooterITNQOH"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hdnITNQOH"), HtmlInputHidden).Value
                            CType(cnt1.FindControl("hdnFooterITNLQOH"), HtmlInputHidden).Value = CType(RptrStoreRequestTable.Items(i).FindControl("hdnITNLQOH"), HtmlInputHidden).Value
                            cnt1 = Nothing
                        End If
                    Next
                    rp = Nothing


                ' Copies every line except the one whose hdnItemId equals the argument,
                ' renumbering slno from 1. For example, deleting the second of three lines leaves
                ' slno 1 and 2 with ItemSlno 1 and 3. Nothing changes in the database, since lines
                ' exist only on the page until saved.
                Case "DeleteRow"
                    Dim rp As Repeater = RptrStoreRequestTable
                    reqDt.Clear()
                    Dim i As Integer = 0
                    For i = 0 To RptrStoreRequestTable.Items.Count - 1
                        row = reqDt.NewRow()
                        row("ItemSlno") = CType(rp.Items(i).FindControl("hdnItemId"), HtmlInputHidden).Value
                        row("DbSerialNo") = CType(rp.Items(i).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                        row("ItemCancel") = CType(rp.Items(i).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        row("Item") = CType(rp.Items(i).FindControl("hidItem"), HtmlInputHidden).Value
                        row("MedCode") = CType(rp.Items(i).FindControl("hdnMedcode"), HtmlInputHidden).Value
                        row("Batch") = CType(rp.Items(i).FindControl("hidBatch"), HtmlInputHidden).Value
                        row("QOH") = CType(rp.Items(i).FindControl("hidQoh"), HtmlInputHidden).Value
                        row("LooseQuantity") = CType(rp.Items(i).FindControl("hidLooseQuantity"), HtmlInputHidden).Value
                        row("Phy.Stock") = CType(rp.Items(i).FindControl("hidPhystock"), HtmlInputHidden).Value
                        row("Loose.Qty") = CType(rp.Items(i).FindControl("hidLooseStock"), HtmlInputHidden).Value
                        row("Store") = CType(rp.Items(i).FindControl("hidStore"), HtmlInputHidden).Value
                        row("Remarks") = CType(rp.Items(i).FindControl("hidRemarks"), HtmlInputHidden).Value
                        row("doctype") = CType(rp.Items(i).FindControl("hiddoctype"), HtmlInputHidden).Value
                        row("docno") = CType(rp.Items(i).FindControl("hiddocno"), HtmlInputHidden).Value
                        row("itcslno") = CType(rp.Items(i).FindControl("hiditcslno"), HtmlInputHidden).Value
                        row("type") = CType(rp.Items(i).FindControl("hidtype"), HtmlInputHidden).Value
                        row("storecode") = CType(rp.Items(i).FindControl("hidstorecode"), HtmlInputHidden).Value
                        row("itemcode") = CType(rp.Items(i).FindControl("hiditemcode"), HtmlInputHidden).Value
                        row("expirydate") = CType(rp.Items(i).FindControl("hidexpirydate"), HtmlInputHidden).Value
                        row("purrate") = CType(rp.Items(i).FindControl("hidpurrate"), HtmlInputHidden).Value
                        row("mrp") = CType(rp.Items(i).FindControl("hidmrp"), HtmlInputHidden).Value
                        row("orgMrp") = CType(rp.Items(i).FindControl("hidOrgMrp"), HtmlInputHidden).Value
                        row("supplier") = CType(rp.Items(i).FindControl("hidsupplier"), HtmlInputHidden).Value
                        row("ItcNew") = CType(rp.Items(i).FindControl("hidItcNew"), HtmlInputHidden).Value
                        row("itnstrip") = CType(rp.Items(i).FindControl("hiditnstrip"), HtmlInputHidden).Value
                        row("itnpack") = CType(rp.Items(i).FindControl("hiditnpack"), HtmlInputHidden).Value
                        row("purtype") = CType(rp.Items(i).FindControl("hidpurtype"), HtmlInputHidden).Value
                        row("mrptype") = CType(rp.Items(i).FindControl("hidmrptype"), HtmlInputHidden).Value
                        row("docdt") = CType(rp.Items(i).FindControl("hiddocdt"), HtmlInputHidden).Value
                        row("txcode") = CType(rp.Items(i).FindControl("hidtxcode"), HtmlInputHidden).Value
                        row("tax") = CType(rp.Items(i).FindControl("hidTax"), HtmlInputHidden).Value
                        row("ITN_QOH") = CType(rp.Items(i).FindControl("hdnITNQOH"), HtmlInputHidden).Value
                        row("ITN_LQOH") = CType(rp.Items(i).FindControl("hdnITNLQOH"), HtmlInputHidden).Value
                        If CType(rp.Items(i).FindControl("hdnItemId"), HtmlInputHidden).Value <> e.CommandArgument.ToString Then
                            slno = slno + 1
                            row("slno") = slno
                            reqDt.Rows.Add(row)
                        End If
                    Next
                    rp = Nothing
                    reqDt.AcceptChanges()
                    RptrStoreRequestTable.DataSource = reqDt
                    RptrStoreRequestTable.DataBind()


                ' Empties the footer for a fresh line. An empty hidFootItemSlno makes the next
                ' AddRow add a line rather than overwrite one. The ItcNew flag is cleared, and the
                ' counted fields are enabled again.
                Case "ClearTxt"
                    Dim cnt As Control = RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0)
                    CType(cnt.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = ""
                    CType(cnt.FindControl("hidFooterDbSerialNo"), HtmlInputHidden).Value = "NIL"
                    CType(cnt.FindControl("hidFooterItemCancel"), HtmlInputHidden).Value = ""
                    CType(cnt.FindControl("hidStoreCode"), HtmlInputHidden).Value = ""
                    CType(cnt.FindControl("hidSuppCode"), HtmlInputHidden).Value = "NIL"
                    CType(cnt.FindControl("hidtypeVal"), HtmlInputHidden).Value = ""
                    CType(cnt.FindControl("txt_Item"), HtmlInputText).Value = ""
                    CType(cnt.FindControl("txt_batch"), HtmlInputText).Value = ""
                    CType(cnt.FindControl("txt_qoh"), HtmlInputText).Value = ""
                    CType(cnt.FindControl("txt_looseQty"), HtmlInputText).Value = ""
                    CType(cnt.FindControl("txt_phystock"), HtmlInputText).Value = ""
                    CType(cnt.FindControl("txt_looseqtock"), HtmlInputText).Value = ""
                    CType(cnt.FindControl("txt_Store"), HtmlInputText).Value = ""
                    CType(cnt.FindControl("txt_Remarks"), HtmlInputText).Value = ""
                    CType(cnt.FindControl("txt_ItemAlias"), HtmlInputText).Value = ""
                    CType(cnt.FindControl("hdnItcNew"), HtmlInputHidden).Value = ""
                    CType(cnt.FindControl("txt_phystock"), HtmlInputText).Disabled = False
                    CType(cnt.FindControl("txt_looseqtock"), HtmlInputText).Disabled = False
                    CType(cnt.FindControl("htditemtxcode"), HtmlInputHidden).Value = ""
                    CType(cnt.FindControl("txtTax"), HtmlInputText).Value = ""
                    CType(cnt.FindControl("hdnFooterITNQOH"), HtmlInputHidden).Value = ""
                    CType(cnt.FindControl("hdnFooterITNLQOH"), HtmlInputHidden).Value = ""
                    cnt = Nothing
            End Select


            ' These client scripts run after every command that gets this far. The early Exit Sub
            ' paths above run only their own scripts.
            _genFun.RunScript(Me, "ResetRepeater()", False)
            _genFun.RunScript(Me, "$('#RptrStoreRequestTable_txt_MedList').focus();", False)
            _genFun.RunScript(Me, "ReqTypeCheck();", False)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Moves a batch typed into the new-batch form into the entry footer, where AddRow then checks
    ''' and lists it. The current stock is set to 0 because a new batch has none. The doc key is
    ''' emptied because SaveData assigns doc type A, the adjustment number and 001 on save.
    ''' hdnItcNew N marks the line for insertion, and the new quantity and loose become the footer's
    ''' counted values.
    ''' </summary>
    Protected Sub rptNewBatch_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptNewBatch.ItemCommand
        Dim cnt As Control = RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0)
        Select Case e.CommandName
            Case "AddRow"
                CType(cnt.FindControl("txt_batch"), HtmlInputText).Value = CType(e.Item.FindControl("txt_NewBatch"), HtmlInputText).Value.Trim
                CType(cnt.FindControl("hidnewbatch"), HtmlInputHidden).Value = CType(e.Item.FindControl("txt_NewBatch"), HtmlInputText).Value.Trim
                CType(cnt.FindControl("txt_qoh"), HtmlInputText).Value = "0"
                CType(cnt.FindControl("txt_looseQty"), HtmlInputText).Value = "0"
                CType(cnt.FindControl("txt_phystock"), HtmlInputText).Value = CType(e.Item.FindControl("txt_NewQoh"), HtmlInputText).Value
                CType(cnt.FindControl("txt_looseqtock"), HtmlInputText).Value = CType(e.Item.FindControl("txt_newLoose"), HtmlInputText).Value
                CType(cnt.FindControl("hidnewexpiry"), HtmlInputHidden).Value = CType(e.Item.FindControl("txt_NewExpiryDate"), HtmlInputText).Value
                CType(cnt.FindControl("hidPurtype"), HtmlInputHidden).Value = CType(e.Item.FindControl("cmbPurType"), HtmlSelect).Value
                CType(cnt.FindControl("hidnewpurrate"), HtmlInputHidden).Value = CType(e.Item.FindControl("txt_NewPurrate"), HtmlInputText).Value
                CType(cnt.FindControl("hidMrptype"), HtmlInputHidden).Value = CType(e.Item.FindControl("cmbMrpType"), HtmlSelect).Value
                CType(cnt.FindControl("hidnewOrgMrp"), HtmlInputHidden).Value = CType(e.Item.FindControl("txt_originalMrp"), HtmlInputText).Value
                CType(cnt.FindControl("hidnewmrp"), HtmlInputHidden).Value = CType(e.Item.FindControl("txt_NewMrp"), HtmlInputText).Value
                CType(cnt.FindControl("txtTax"), HtmlInputText).Value = CType(e.Item.FindControl("txtNewBatchTax"), HtmlInputText).Value
                CType(cnt.FindControl("htditemtxcode"), HtmlInputHidden).Value = CType(e.Item.FindControl("hidNewTxCode"), HtmlInputHidden).Value
                CType(cnt.FindControl("hidnewsupplier"), HtmlInputHidden).Value = CType(e.Item.FindControl("hidNewSupCode"), HtmlInputHidden).Value
                CType(cnt.FindControl("txt_Store"), HtmlInputText).Value = CType(e.Item.FindControl("txt_NewStore"), HtmlInputText).Value
                CType(cnt.FindControl("hidStoreCode"), HtmlInputHidden).Value = CType(e.Item.FindControl("hidNewStoreCode"), HtmlInputHidden).Value
                CType(cnt.FindControl("hidstrip"), HtmlInputHidden).Value = CType(e.Item.FindControl("hidnewstrip"), HtmlInputHidden).Value
                CType(cnt.FindControl("hidpack"), HtmlInputHidden).Value = CType(e.Item.FindControl("hidnewpack"), HtmlInputHidden).Value
                CType(cnt.FindControl("hidFooterdoctype"), HtmlInputHidden).Value = ""
                CType(cnt.FindControl("hidFooterdocno"), HtmlInputHidden).Value = ""
                CType(cnt.FindControl("hidFooteritcslno"), HtmlInputHidden).Value = ""
                CType(cnt.FindControl("hdnItcNew"), HtmlInputHidden).Value = "N"
            ' Only the item's direct child controls are cleared. Inputs nested deeper keep their
            ' values, and so do the selects, which are not HtmlInputControl.
            Case "ClearTxt"
                For Each field As Control In e.Item.Controls
                    If TypeOf field Is HtmlInputControl Then CType(field, HtmlInputControl).Value = ""
                Next
        End Select
        _genFun.RunScript(Me, "ResetRepeater();", False)
    End Sub

#Region "Save Button Click Event"

    ''' <summary>
    ''' An empty grid only gets a warning. On success the page returns to entry mode: the grid is
    ''' emptied, the history re-read and the header reset. On failure the lines stay on the page so
    ''' the user can try again, and SaveStockAdj keeps nothing of the failed save.
    ''' </summary>
    Protected Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        If RptrStoreRequestTable.Items.Count = 0 Then
            _genFun.RunScript(Me, "ShowError('Warning','Add any item ');", False)
            CType(RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0).FindControl("txt_Item"), HtmlInputText).Focus()


        Else
            If SaveData() Then
                ' The message is queued first; the grid, list and header are reset after it in the
                ' same response.
                _genFun.RunScript(Me, "ShowError('Info','Data saved successfully');", False)
                ClientScript.RegisterStartupScript(Me.[GetType](), "hide", "$('#BackButton').hide();", True)
                'use seperate function to Empty
                initializeRepeater()
                GetStockAdjHistory()
                LoadInitData()
                CType(RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0).FindControl("txt_Item"), HtmlInputText).Focus()
            Else
                _genFun.RunScript(Me, "ShowError('Error','Error cannot save');", False)
            End If
            btnTempSave.Enabled = True

        End If
    End Sub

#End Region

    ''' <summary>
    ''' When given a number, keeps it in hdnSerial and asks in the browser whether to print,
    ''' clicking btnPrint on yes. With an empty number, the registered script is empty, so nothing
    ''' is asked.
    ''' </summary>
    Private Sub ShowPopUp(nSerialNo As String)
        Dim _script As String = ""
        If nSerialNo.Length > 0 Then
            hdnSerial.Value = nSerialNo
            _script = "var cnfm=confirm('Do you want to print ?'); " & _
                "   if (cnfm) { $('#btnPrint').trigger('click'); } "
        End If
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "ShowAlert", _script, True)
    End Sub

#Region "Save"

    ''' <summary>
    ''' Turns every grid line into a StockAdjItemList and hands the whole list to SaveStockAdj,
    ''' which writes it in one transaction. Any conversion error throws before anything is written,
    ''' is logged, and gives False. Examples are text in a quantity field or a bad date.
    ''' </summary>
    Public Function SaveData() As Boolean
        Dim stkAdjBll As New IndentBLL
        Dim stockAdjDto As New StockAdjustmentDto


        Dim expDateStr As String
        Dim purDateStr As String
        Try
            For Sno As Integer = 0 To RptrStoreRequestTable.Items.Count - 1

                ' The next number is read again for each line. Nothing is written before
                ' SaveStockAdj, so the loop itself never moves the number on. The first number of
                ' a year is year * 100000 + 1, the next one more.
                _dt = New IndentBLL()._GenStockAdSlno(Date.Now.Year)
                Dim _slno = IIf(IsDBNull(_dt.Rows(0)("slno")), 0, _dt.Rows(0)("slno"))

                Dim stockAdjItems As New StockAdjItemList
                stockAdjItems.Slno = _slno
                ' An empty hidden field leaves the property at its default: Nothing for text, 0
                ' for numbers.
                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidtype"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.ItcType = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidtype"), HtmlInputHidden).Value
                End If
                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidstorecode"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.StoreCode = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidstorecode"), HtmlInputHidden).Value
                End If
                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hdnMedcode"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.ItemCode = CType(RptrStoreRequestTable.Items(Sno).FindControl("hdnMedcode"), HtmlInputHidden).Value
                End If

                ' Text-to-Decimal conversion here follows the current culture. Non-numeric text
                ' throws and ends the save with False.
                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidPhystock"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.PhyStock = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidPhystock"), HtmlInputHidden).Value
                End If
                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidLooseStock"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.LooseStock = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidLooseStock"), HtmlInputHidden).Value
                End If
                ' For every line, PhyQty and LooseQty first take the batch's current stock as
                ' shown. They are overwritten below depending on whether the line is new or
                ' existing.
                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidQoh"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.PhyQty = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidQoh"), HtmlInputHidden).Value
                End If
                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidLooseQuantity"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.LooseQty = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidLooseQuantity"), HtmlInputHidden).Value
                End If
                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidItcNew"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.ItcNew = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidItcNew"), HtmlInputHidden).Value
                End If
                ' A new batch takes its counted quantity and loose as its whole stock, and its
                ' type is E in every case, since stock rises from nothing. For example, a new
                ' batch counted at 20 with 5 loose is inserted with 20 and 5.
                If stockAdjItems.ItcNew = "N" Then
                    If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidPhystock"), HtmlInputHidden).Value <> "" Then
                        stockAdjItems.PhyQty = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidPhystock"), HtmlInputHidden).Value
                    End If

                    If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidLooseStock"), HtmlInputHidden).Value <> "" Then
                        stockAdjItems.LooseQty = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidLooseStock"), HtmlInputHidden).Value
                    End If
                    stockAdjItems.ItcType = "E"
                End If

                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidRemarks"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.StcDesc = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidRemarks"), HtmlInputHidden).Value.Replace("'", "''")
                End If

                ' The item's break settings fill Breakable and BreakQty. Rows(0) is read directly,
                ' so the item is expected to exist.
                _dt = New IndentBLL().GetBreakQty(stockAdjItems.ItemCode)

                stockAdjItems.Breakable = IIf(IsDBNull(_dt.Rows(0)("ITC_BREAKABLE")), "", _dt.Rows(0)("ITC_BREAKABLE"))
                stockAdjItems.BreakQty = IIf(IsDBNull(_dt.Rows(0)("ITN_BREAKQTY")), 0, _dt.Rows(0)("ITN_BREAKQTY"))

                stockAdjItems.Batch = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidBatch"), HtmlInputHidden).Value.Trim.Replace("'", "''")

                ' An expiry that is given must pass Datevalid, where an empty message means valid.
                ' It must then parse as dd/MM/yyyy into ExpiryDate, which SaveStockAdj stores for
                ' a new batch. Either failure throws, and the save returns False.
                expDateStr = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidexpirydate"), HtmlInputHidden).Value.Trim
                If expDateStr.Trim.Length > 0 Then
                    Dim errmsg As String = ""
                    errmsg = clsobject.Datevalid(expDateStr, errmsg)
                    If errmsg = "" Then
                        stockAdjItems.ItemExpiryDate = " To_Date('" & expDateStr & "','dd/MM/yyyy')"
                        If Not _genFun.ConvertToDate(expDateStr, stockAdjItems.ExpiryDate, "dd/MM/yyyy") Then
                            Throw New Exception("Error in Conversion of Expiry Date")
                        End If
                    Else
                        Throw New Exception("Error in Conversion of Expiry Date " & errmsg)
                    End If
                End If

                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidpurrate"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.PurRate = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidpurrate"), HtmlInputHidden).Value
                End If
                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidmrp"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.ItemMrp = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidmrp"), HtmlInputHidden).Value
                End If

                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidOrgMrp"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.OrgMRP = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidOrgMrp"), HtmlInputHidden).Value
                End If
                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidsupplier"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.SuppCode = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidsupplier"), HtmlInputHidden).Value
                End If

                ' The batch's document date is parsed the same way. An empty field leaves Docdt at
                ' its default.
                purDateStr = CType(RptrStoreRequestTable.Items(Sno).FindControl("hiddocdt"), HtmlInputHidden).Value.Trim
                If purDateStr <> "" Then
                    If Not _genFun.ConvertToDate(purDateStr, stockAdjItems.Docdt, "dd/MM/yyyy") Then
                        Throw New Exception("Error in Conversion of Doc Date")
                    End If
                End If

                ' The item's outlet totals default to 0 when empty. Val reads only the leading
                ' number of the text.
                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hdnITNQOH"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.ITNQOH = Val(CType(RptrStoreRequestTable.Items(Sno).FindControl("hdnITNQOH"), HtmlInputHidden).Value)
                Else
                    stockAdjItems.ITNQOH = 0
                End If
                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hdnITNLQOH"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.ITNLQOH = Val(CType(RptrStoreRequestTable.Items(Sno).FindControl("hdnITNLQOH"), HtmlInputHidden).Value)
                Else
                    stockAdjItems.ITNLQOH = 0
                End If

                ' For an existing batch, the doc key picks the row to update, and the counted
                ' PhyStock and RemLooseQty become its new stock. For example, a batch holding 10
                ' with 3 loose, counted at 8 with 2 loose, is set to 8 and 2. SaveStockAdj itself
                ' reads 10 and 3 from the database and records them as the old stock.
                If stockAdjItems.ItcNew = "O" Then
                    If CType(RptrStoreRequestTable.Items(Sno).FindControl("hiddoctype"), HtmlInputHidden).Value <> "" Then
                        stockAdjItems.Doctype = CType(RptrStoreRequestTable.Items(Sno).FindControl("hiddoctype"), HtmlInputHidden).Value
                    End If
                    If CType(RptrStoreRequestTable.Items(Sno).FindControl("hiddocno"), HtmlInputHidden).Value <> "" Then
                        stockAdjItems.Docno = CType(RptrStoreRequestTable.Items(Sno).FindControl("hiddocno"), HtmlInputHidden).Value
                    End If
                    If CType(RptrStoreRequestTable.Items(Sno).FindControl("hiditcslno"), HtmlInputHidden).Value <> "" Then
                        stockAdjItems.ItcSlno = CType(RptrStoreRequestTable.Items(Sno).FindControl("hiditcslno"), HtmlInputHidden).Value
                    End If
                    stockAdjItems.RemLooseQty = stockAdjItems.LooseStock
                    stockAdjItems.PhyQty = stockAdjItems.PhyStock
                Else
                    If Not _genFun.ConvertToDate(Format(Date.Today.Date, "dd/MM/yyyy"), stockAdjItems.Docdt, "dd/MM/yyyy") Then
                        Throw New Exception("Error in Conversion of Doc Date.")
                    End If
                    stockAdjItems.Doctype = "A"
                    stockAdjItems.Docno = _slno
                    stockAdjItems.ItcSlno = "001"
                    stockAdjItems.RemLooseQty = stockAdjItems.LooseStock
                End If


                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hiditnstrip"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.ItnStrip = CType(RptrStoreRequestTable.Items(Sno).FindControl("hiditnstrip"), HtmlInputHidden).Value
                End If

                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hiditnpack"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.ItnPack = CType(RptrStoreRequestTable.Items(Sno).FindControl("hiditnpack"), HtmlInputHidden).Value
                End If

                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidmrptype"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.MrpType = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidmrptype"), HtmlInputHidden).Value
                End If

                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidpurtype"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.Purtype = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidpurtype"), HtmlInputHidden).Value
                End If

                If CType(RptrStoreRequestTable.Items(Sno).FindControl("hidtxcode"), HtmlInputHidden).Value <> "" Then
                    stockAdjItems.TxCode = CType(RptrStoreRequestTable.Items(Sno).FindControl("hidtxcode"), HtmlInputHidden).Value
                End If

                ' The line joins the list only after every field converted; a throw on any line
                ' leaves the list unsent.
                stockAdjDto.stockAdj.Add(stockAdjItems)
            Next

            ' Calfrom is passed along, but SaveStockAdj takes the outlet from session
            ' IndentOutletCode.
            SaveData = stkAdjBll.SaveStockAdj(stockAdjDto, Request("Calfrom"))
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            SaveData = False
        Finally
            ' The temporary save button is enabled again whatever the outcome.
            btnTempSave.Enabled = True
        End Try
    End Function

#End Region

    ''' <summary>
    ''' The view command opens a saved adjustment read-only. Its lines fill the entry grid under the
    ''' column names the template binds. The header shows the adjustment's own date, hospital, user
    ''' and outlet instead of the session's, and the buttons switch to cancel and print.
    ''' </summary>
    Protected Sub RptrStoreReqHistory_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptrStoreReqHistory.ItemCommand
        Dim dt As New DataTable
        If e.CommandName = "view" Then
            ' hdnSerial keeps the viewed number, which Delete and MsgButton_Click cancel by.
            hdnSerial.Value = e.CommandArgument

            _dt = New IndentBLL().GetStockAdjHistoryDetail(e.CommandArgument)
            ' An unknown or non-numeric number returns no rows, and the page stays as it was.
            If _dt.Rows.Count > 0 Then
                btnPrint.Visible = True
                RptrStoreRequestTable.DataSource = _dt
                RptrStoreRequestTable.DataBind()
                If Not IsDBNull(_dt.Rows(0)("ADJDATE")) Then
                    div_date.InnerText = _genFun.GetDateString(_dt.Rows(0)("ADJDATE"), "dd/MM/yyyy")
                End If
                If Not IsDBNull(_dt.Rows(0)("STC_MHCODE")) Then
                    ' The hospital name is looked up from the adjustment's own STC_MHCODE, so an
                    ' adjustment made under another hospital shows that hospital.
                    dt = New IndentBLL().GetClinic(_dt.Rows(0)("STC_MHCODE"))
                    div_hosp.InnerText = IIf(IsDBNull(dt.Rows(0)("Mhc_Desc")), "", dt.Rows(0)("Mhc_Desc"))
                End If
                If Not IsDBNull(_dt.Rows(0)("USC_NAME")) Then
                    div_user.InnerText = StrConv(_dt.Rows(0)("USC_NAME"), VbStrConv.ProperCase)
                End If
                If Not IsDBNull(_dt.Rows(0)("OUC_DESC")) Then
                    div_outlet.InnerText = _dt.Rows(0)("OUC_DESC")
                End If
                ' BackButton is shown so the user can return to entry mode. The .hide and .hideq
                ' elements are hidden by script in this view.
                System.Web.UI.ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), "setalert", "<script language='javascript'>$('#BackButton').show();</script>", False)
                btnTempSave.Visible = False
                BtnCancel.Visible = True
                btnPrint.Visible = True
                _genFun.RunScript(Me, "$('.hide').hide();", True)
                _genFun.RunScript(Me, "$('.hideq').hide();", True)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Cancels by number, with no reason, through CancelStkAdj. That call gives True only when the
    ''' cancel went through; an already-cancelled adjustment, missing stock and errors all give
    ''' False.
    ''' </summary>
    Public Function DeleteStockAdj(ByVal StSlno As String) As Boolean

        Dim stkAdjBll As New IndentBLL
        DeleteStockAdj = False

        DeleteStockAdj = stkAdjBll.CancelStkAdj(StSlno)

    End Function


    ''' <summary>
    ''' Leaves the view of an old adjustment. The alias and item filters are cleared, and the list
    ''' is re-read for the dates still in the boxes. The header goes back to the session's values,
    ''' the grid empties and the buttons return to entry mode.
    ''' </summary>
    Protected Sub BackButton_ServerClick(sender As Object, e As EventArgs) Handles BackButton.ServerClick
        txtAlias.Value = ""
        txtItem.Value = ""
        GetStockAdjHistory()
        _genFun.RunScript(Me, "changeToPageLoadView();", True)
        LoadInitData()
        initializeRepeater()
        btnPrint.Visible = False
        btnTempSave.Visible = True
        BtnCancel.Visible = False
        CType(RptrStoreRequestTable.Controls(RptrStoreRequestTable.Controls.Count - 1).Controls(0).FindControl("txt_Item"), HtmlInputText).Focus()
    End Sub

    ''' <summary>
    ''' Cancels the adjustment held in hdnSerial with an empty reason, by the rules of
    ''' CancelStockAdj.
    ''' </summary>
    Public Function Delete() As Boolean
        Delete = New IndentBLL().CancelStockAdj(hdnSerial.Value, "")
    End Function

    Protected Sub btndelete_Click(sender As Object, e As EventArgs) Handles btndelete.Click
    End Sub

    ''' <summary>
    ''' Runs the action the client put in hdnActionState before posting MsgButton. CancelMasterEntry
    ''' cancels the adjustment in hdnSerial with the reason in hdnDeleteReason. CancelStockAdj
    ''' answers with a Boolean or a String, and each answer gets its own message. The history is
    ''' then re-read, so the list shows the new state.
    ''' </summary>
    Protected Sub MsgButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MsgButton.Click

        If hdnActionState.Value = "CancelMasterEntry" Then
            Dim retresult As Object = New IndentBLL().CancelStockAdj(hdnSerial.Value, hdnDeleteReason.Value)
            ' A Boolean True means the adjustment was cancelled. False means no such adjustment or
            ' an error.
            If TypeOf retresult Is Boolean Then
                If retresult Then
                    _genFun.RunScript(Me, "ShowError('Info','Cancelled successfully ')", False)
                    _genFun.RunScript(Me, "$('.hide').hide();", True)
                Else
                    _genFun.RunScript(Me, "ShowError('Error','Failed to cancel stock adjustment')", False)
                    _genFun.RunScript(Me, "$('.hide').hide();", True)
                End If
            ElseIf TypeOf retresult Is String Then
                If retresult = "CANCEL" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Already cancelled.')", False)
                    _genFun.RunScript(Me, "$('.hide').hide();", True)
                ElseIf retresult = "NOSTOCK" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Stock not found')", False)
                    _genFun.RunScript(Me, "$('.hide').hide();", True)
                End If
            End If
            GetStockAdjHistory()
        End If

        If hdnActionState.Value = "Print" Then
            _genFun.RunScript(Me, "$('#btnPrint').trigger('click');", True)
        End If
    End Sub

#Region "Search button Click"

    ''' <summary>
    ''' Both dates are required. Each empty box gets its own warning and focus, and the list is
    ''' re-read only when both are filled. ChagePageView runs in every case.
    ''' </summary>
    Protected Sub PendingSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PendingSearch.Click

        Try

            If txtFDate.Value = "" Then
                _genFun.RunScript(Me, "ShowError('Warning','Enter From Date')", False)
                txtFDate.Focus()
            End If
            If txtTDate.Value = "" Then
                _genFun.RunScript(Me, "ShowError('Warning','Enter To Date')", False)
                txtTDate.Focus()
            End If
            _genFun.RunScript(Me, "ChagePageView();", False)
            If txtFDate.Value <> "" AndAlso txtTDate.Value <> "" Then GetStockAdjHistory()
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try


    End Sub

#End Region

#Region "Item Qty And Rate Type Convertion"

    ''' <summary>
    ''' valType B, P or N says whether value counts boxes, packs or single units. For QTY it
    ''' multiplies up: 2 boxes with PcakQty 10 and BoxQty 5 give 100, and 2 packs give 20. For RATE
    ''' it divides down and rounds to hidQtyRound decimals without digit grouping: a box rate of 100
    ''' gives 100 / 10 / 5 = 2. Any other valType or ConvertionFor gives 0.
    ''' </summary>
    Private Function QtyAndRateTypeConvertion(value As Double, valType As String, PcakQty As Integer, BoxQty As Integer, ConvertionFor As String) As Double
        Dim convertedQty As Double = 0
        If ConvertionFor.ToUpper = "QTY" Then
            Select Case valType
                Case "B"
                    convertedQty = value * PcakQty * BoxQty
                Case "P"
                    convertedQty = value * PcakQty
                Case "N"
                    convertedQty = value
            End Select
        ElseIf ConvertionFor.ToUpper = "RATE" Then
            Select Case valType
                Case "B"
                    convertedQty = FormatNumber(value / PcakQty / BoxQty, Val(hidQtyRound.Value), TriState.True, TriState.False, TriState.False)
                Case "P"
                    convertedQty = FormatNumber(value / PcakQty, Val(hidQtyRound.Value), TriState.True, TriState.False, TriState.False)

                Case "N"
                    convertedQty = FormatNumber(value, Val(hidQtyRound.Value), TriState.True, TriState.False, TriState.False)
            End Select
        End If
        Return convertedQty
    End Function

#End Region
    ''' <summary>
    ''' Page method that takes a dd/MM/yyyy date and answers with a code. It returns 1 when the
    ''' session outlet has run its monthly process for that date's month and 0 when it has not. It
    ''' returns 2 when the text is not a valid date and 3 on any other error.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function CheckMonthlyProcessexists(ByVal paramData As String) As Integer
        Dim mydate As Date
        Dim StockAdjustment As New Indent_StockAdjustment
        Dim _genFun As New GenFunction
        Try
            If Not _genFun.ConvertToDate(paramData, mydate, "dd/MM/yyyy") Then
                Throw New Exception("Invalid date")
            End If
            ' The outlet comes from session IndentOutletCode, read through a new page instance,
            ' since a shared method has no page of its own. "O" says the code is an outlet.
            Return New PharmacyStoreBLL().CheckMonthlyProcessExists(StockAdjustment.Session("IndentOutletCode"), mydate, "O")
        Catch ex As Exception

            _genFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' The thrown "Invalid date" text is what separates a date failure from other errors.
            ' Changing that message would turn answer 2 into 3.
            If ex.Message.Contains("Invalid date") Then
                Return 2
            End If
            Return 3
        End Try
    End Function

End Class
