Imports System.Web
Imports Npgsql
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The stock adjustment's data: hospital settings, items and their batches, saving,
    ''' listing and cancelling adjustments. The signed-in user, outlet and hospital come from
    ''' the session (UserCode, IndentOutletCode, HoCode).
    ''' </summary>
    Public Class IndentBLL

        ' The item's own defaults and its total stock in the outlet (tot), as the batch look-up reads them.
        Private Const ItemColumns As String =
            " i.ITN_PRATE AS medprate, i.ITN_MRP AS medmrp, tot.qty AS meditnqty," &
            " i.ITC_MRPTYPE AS medmrptype, i.ITC_PURTYPE AS medpurtype, i.ITN_STRIP AS meditnstrip," &
            " i.ITN_PACK AS meditnpack, i.ITC_TXCODE AS medtxcode, it.TXC_DESC AS medtax," &
            " tot.qty AS ITN_QOH, tot.loose AS ITN_LOSSE, i.ITC_BREAKABLE, i.ITN_BREAKQTY"

        Private Const ItemTotals As String =
            " LEFT JOIN tax it ON it.TX_CODE = i.ITC_TXCODE" &
            " CROSS JOIN (SELECT COALESCE(SUM(x.PHN_QTY), 0) AS qty, COALESCE(SUM(x.PHN_LOOSE), 0) AS loose" &
            "   FROM batch_stock x JOIN store y ON y.PS_CODE = x.PHC_STCODE" &
            "   WHERE x.PHC_ITCODE = @item AND y.PSC_OUCODE = @outlet) tot"

        ' One row per batch of the item in the outlet's stores; the caller adds the stock condition.
        Private Const BatchSelect As String =
            "SELECT row_number() OVER (ORDER BY b.PHD_EXPDATE, b.PHC_BATCH, b.PHC_STCODE) AS lblSlNo," &
            " i.ITC_MCCODE AS mc_code, c.MCC_DESC, i.IT_CODE, i.ITC_DESC," &
            " b.PHC_BATCH AS batch, s.PSC_DESC, b.PHC_STCODE," &
            " b.PHC_DOCTYPE AS itc_doctype, b.PHC_DOCNO AS itc_docno, b.PHC_SLNO AS itc_slno," &
            " to_char(b.PHD_DOCDT, 'DD/MM/YYYY') AS itd_docdt, to_char(b.PHD_EXPDATE, 'DD/MM/YYYY') AS itd_expdate," &
            " b.PHN_QTY AS itn_qty, b.PHN_LOOSE AS itn_loose, b.PHN_PRATE AS itn_prate, b.PHN_MRP AS itn_mrp," &
            " b.PHN_ORGMRP AS itn_orgmrp, b.PHC_SUCODE AS su_code, b.PHC_TXCODE AS tx_code, t.TXC_DESC," &
            " b.PHN_STRIP AS itn_strip, b.PHN_PACK AS itn_pack, b.PHC_PURTYPE AS itc_purtype, b.PHC_MRPTYPE AS itc_mrptype," &
            ItemColumns &
            " FROM batch_stock b" &
            " JOIN store s ON s.PS_CODE = b.PHC_STCODE" &
            " JOIN item i ON i.IT_CODE = b.PHC_ITCODE" &
            " LEFT JOIN item_category c ON c.MC_CODE = i.ITC_MCCODE" &
            " LEFT JOIN tax t ON t.TX_CODE = b.PHC_TXCODE" &
            ItemTotals &
            " WHERE b.PHC_ITCODE = @item AND s.PSC_OUCODE = @outlet"

        Private Const BatchKey As String =
            " PHC_ITCODE = @item AND PHC_STCODE = @store AND PHC_BATCH = @batch" &
            " AND PHC_DOCTYPE = @doctype AND PHC_DOCNO = @docno AND PHC_SLNO = @slno"

        Private Shared Function SessionValue(ByVal key As String) As String
            Return "" & HttpContext.Current.Session(key)
        End Function

        Private Shared Sub LogError(ByVal method As String, ByVal ex As Exception)
            Try
                Call New GenFunction().AddToLogFile("Method : IndentBLL." & method & " , Exception: " & ex.Message, ex, SessionValue("UserCode"), "")
            Catch
                ' the log is a help, not a need: an error in writing it must not hide the answer
            End Try
        End Sub

#Region "Hospital and item"

        ''' <summary>The decimals of the signed-in hospital (HoCode); zero when it has none.</summary>
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim dt As DataTable = DbHelper.Query(
                "SELECT MHN_DECIMAL, MHN_INVDECIMAL FROM hospital WHERE MH_CODE = @hospital",
                DbHelper.Param("hospital", SessionValue("HoCode")))
            Dim settings As New HospitalSettingsDto
            If dt.Rows.Count > 0 Then
                settings.HospitalDecimal = dt.Rows(0)("MHN_DECIMAL")
                settings.HospitalInventoryDecimal = dt.Rows(0)("MHN_INVDECIMAL")
            End If
            Return settings
        End Function

        ''' <summary>The hospital: MH_CODE, MHC_DESC.</summary>
        Public Function GetClinic(ByVal hospitalCode As String) As DataTable
            Return DbHelper.Query("SELECT MH_CODE, MHC_DESC FROM hospital WHERE MH_CODE = @hospital",
                                  DbHelper.Param("hospital", hospitalCode))
        End Function

        ''' <summary>Whether the item is breakable (ITC_BREAKABLE Y/N) and its loose units (ITN_BREAKQTY).</summary>
        Public Function GetBreakQty(ByVal itemCode As String) As DataTable
            Return DbHelper.Query("SELECT ITC_BREAKABLE, ITN_BREAKQTY FROM item WHERE IT_CODE = @item",
                                  DbHelper.Param("item", itemCode))
        End Function

#End Region

#Region "Batches"

        ''' <summary>
        ''' flag "N": the item's own defaults (one row when the item exists). Otherwise (the page
        ''' passes type "SA"): one row per batch of the item that has stock in the outlet's stores.
        ''' batchNo and type narrow nothing here: this page asks only for these two lists.
        ''' </summary>
        Public Function GetBatchList(ByVal itemCode As String, ByVal outletCode As String, ByVal flag As String, ByVal batchNo As String, ByVal type As String) As DataTable
            If flag = "N" Then
                Return DbHelper.Query(
                    "SELECT i.IT_CODE, i.ITC_DESC," & ItemColumns & " FROM item i" & ItemTotals & " WHERE i.IT_CODE = @item",
                    DbHelper.Param("item", itemCode), DbHelper.Param("outlet", outletCode))
            End If
            Return DbHelper.Query(
                BatchSelect & " AND (b.PHN_QTY > 0 OR b.PHN_LOOSE > 0) ORDER BY lblSlNo",
                DbHelper.Param("item", itemCode), DbHelper.Param("outlet", outletCode))
        End Function

        ''' <summary>The item's batches in the outlet with no stock left, brought in within the last days days.</summary>
        Public Function GetNillStockBatchList(ByVal itemCode As String, ByVal outletCode As String, ByVal days As Integer) As DataTable
            Return DbHelper.Query(
                BatchSelect & " AND b.PHN_QTY = 0 AND b.PHN_LOOSE = 0 AND b.PHD_DOCDT >= current_date - @days ORDER BY lblSlNo",
                DbHelper.Param("item", itemCode), DbHelper.Param("outlet", outletCode), DbHelper.Param("days", days))
        End Function

#End Region

#Region "Save"

        ''' <summary>The next adjustment number of the year (slno): year * 100000 + n. It is not taken until saved.</summary>
        Public Function _GenStockAdSlno(ByVal year As Integer) As DataTable
            Return DbHelper.Query(
                "SELECT COALESCE(MAX(ST_SLNO), @year * 100000) + 1 AS slno FROM stock_adjustment" &
                " WHERE ST_SLNO > @year * 100000 AND ST_SLNO < (@year + 1) * 100000",
                DbHelper.Param("year", year))
        End Function

        ''' <summary>
        ''' Saves every line in one transaction: an existing batch (ItcNew O) gets the counted stock,
        ''' a new batch (ItcNew N) is made in the store (doc type A, doc no the adjustment number,
        ''' sl no 001); each line is kept with its old and new stock. False, with nothing kept, on
        ''' any error. calFrom is not needed: the page has put the outlet in IndentOutletCode.
        ''' </summary>
        Public Function SaveStockAdj(ByVal dto As StockAdjustmentDto, ByVal calFrom As String) As Boolean
            Dim userCode As String = SessionValue("UserCode")
            Dim outletCode As String = SessionValue("IndentOutletCode")
            Dim hospitalCode As String = SessionValue("HoCode")
            Try
                Return DbHelper.RunInTransaction(
                    Function(tran As NpgsqlTransaction) As Boolean
                        If dto.stockAdj.Count = 0 Then Return False
                        Dim lineNo As Integer = 0
                        For Each line As StockAdjItemList In dto.stockAdj
                            lineNo += 1
                            Dim oldQty As Decimal = 0
                            Dim oldLoose As Decimal = 0
                            Dim newQty, newLoose As Decimal
                            Dim docType, docNo, docSlno As String
                            If line.ItcNew = "N" Then
                                docType = "A"
                                docNo = CStr(line.Slno)
                                docSlno = "001"
                                newQty = line.PhyQty
                                newLoose = line.LooseQty
                                DbHelper.Execute(tran,
                                    "INSERT INTO batch_stock (PHC_ITCODE, PHC_STCODE, PHC_BATCH, PHC_DOCTYPE, PHC_DOCNO, PHC_SLNO," &
                                    " PHD_DOCDT, PHD_EXPDATE, PHN_QTY, PHN_LOOSE, PHN_PRATE, PHN_MRP, PHN_ORGMRP, PHC_SUCODE," &
                                    " PHC_TXCODE, PHN_STRIP, PHN_PACK, PHC_PURTYPE, PHC_MRPTYPE)" &
                                    " VALUES (@item, @store, @batch, @doctype, @docno, @slno, current_date, @expiry, @qty, @loose," &
                                    " @prate, @mrp, @orgmrp, @supplier, @tax, @strip, @pack, @purtype, @mrptype)",
                                    DbHelper.Param("item", line.ItemCode), DbHelper.Param("store", line.StoreCode),
                                    DbHelper.Param("batch", line.Batch), DbHelper.Param("doctype", docType),
                                    DbHelper.Param("docno", docNo), DbHelper.Param("slno", docSlno),
                                    DbHelper.DateParam("expiry", line.ExpiryDate), DbHelper.Param("qty", newQty),
                                    DbHelper.Param("loose", newLoose), DbHelper.Param("prate", line.PurRate),
                                    DbHelper.Param("mrp", line.ItemMrp), DbHelper.Param("orgmrp", line.OrgMRP),
                                    DbHelper.Param("supplier", line.SuppCode), DbHelper.Param("tax", line.TxCode),
                                    DbHelper.Param("strip", line.ItnStrip), DbHelper.Param("pack", line.ItnPack),
                                    DbHelper.Param("purtype", line.Purtype), DbHelper.Param("mrptype", line.MrpType))
                            Else
                                docType = line.Doctype
                                docNo = line.Docno
                                docSlno = line.ItcSlno
                                newQty = line.PhyStock
                                newLoose = line.RemLooseQty
                                Dim batch As DataTable = DbHelper.Query(tran,
                                    "SELECT PHN_QTY, PHN_LOOSE FROM batch_stock WHERE" & BatchKey & " FOR UPDATE",
                                    DbHelper.Param("item", line.ItemCode), DbHelper.Param("store", line.StoreCode),
                                    DbHelper.Param("batch", line.Batch), DbHelper.Param("doctype", docType),
                                    DbHelper.Param("docno", docNo), DbHelper.Param("slno", docSlno))
                                If batch.Rows.Count = 0 Then
                                    Throw New ApplicationException("Batch not found: item " & line.ItemCode & ", store " & line.StoreCode & ", batch " & line.Batch & ", doc " & docType & "/" & docNo & "/" & docSlno)
                                End If
                                oldQty = batch.Rows(0)("PHN_QTY")
                                oldLoose = batch.Rows(0)("PHN_LOOSE")
                                DbHelper.Execute(tran,
                                    "UPDATE batch_stock SET PHN_QTY = @qty, PHN_LOOSE = @loose WHERE" & BatchKey,
                                    DbHelper.Param("qty", newQty), DbHelper.Param("loose", newLoose),
                                    DbHelper.Param("item", line.ItemCode), DbHelper.Param("store", line.StoreCode),
                                    DbHelper.Param("batch", line.Batch), DbHelper.Param("doctype", docType),
                                    DbHelper.Param("docno", docNo), DbHelper.Param("slno", docSlno))
                            End If
                            DbHelper.Execute(tran,
                                "INSERT INTO stock_adjustment (ST_SLNO, STN_LINENO, STD_DATE, STC_USCODE, STC_OUCODE, STC_MHCODE," &
                                " STC_ITCODE, STC_STCODE, STC_BATCH, STC_DOCTYPE, STC_DOCNO, STC_ITCSLNO, STC_NEW, STC_TYPE," &
                                " STN_OLDQTY, STN_OLDLOOSE, STN_NEWQTY, STN_NEWLOOSE, STC_REMARKS, STC_CANCEL)" &
                                " VALUES (@number, @line, current_date, @user, @outlet, @hospital, @item, @store, @batch," &
                                " @doctype, @docno, @slno, @new, @type, @oldqty, @oldloose, @newqty, @newloose, @remarks, 'N')",
                                DbHelper.Param("number", line.Slno), DbHelper.Param("line", lineNo),
                                DbHelper.Param("user", userCode), DbHelper.Param("outlet", outletCode),
                                DbHelper.Param("hospital", hospitalCode), DbHelper.Param("item", line.ItemCode),
                                DbHelper.Param("store", line.StoreCode), DbHelper.Param("batch", line.Batch),
                                DbHelper.Param("doctype", docType), DbHelper.Param("docno", docNo),
                                DbHelper.Param("slno", docSlno), DbHelper.Param("new", If(line.ItcNew = "N", "N", "O")),
                                DbHelper.Param("type", line.ItcType), DbHelper.Param("oldqty", oldQty),
                                DbHelper.Param("oldloose", oldLoose), DbHelper.Param("newqty", newQty),
                                DbHelper.Param("newloose", newLoose), DbHelper.Param("remarks", line.StcDesc))
                        Next
                        Return True
                    End Function)
            Catch ex As Exception
                LogError("SaveStockAdj", ex)
                Return False
            End Try
        End Function

#End Region

#Region "Previous adjustments"

        ''' <summary>
        ''' The signed-in outlet's adjustment lines dated fromDate to toDate, whose item alias and
        ''' name contain what is given (any case; empty matches all), newest first. extra is not used.
        ''' </summary>
        Public Function GetStockAdjHistory(ByVal fromDate As Date, ByVal toDate As Date, ByVal itemAlias As String, ByVal itemName As String, ByVal extra As String) As DataTable
            Return DbHelper.Query(
                "SELECT a.ST_SLNO, to_char(a.STD_DATE, 'DD/MM/YYYY') AS std_date, c.MCC_DESC, i.ITC_ALIAS, i.ITC_DESC," &
                " i.ITC_TYPE, u.USC_NAME, a.STC_REMARKS AS REMARKS, a.STC_CANCEL" &
                " FROM stock_adjustment a" &
                " JOIN item i ON i.IT_CODE = a.STC_ITCODE" &
                " LEFT JOIN item_category c ON c.MC_CODE = i.ITC_MCCODE" &
                " LEFT JOIN app_user u ON u.US_CODE = a.STC_USCODE" &
                " WHERE a.STC_OUCODE = @outlet AND a.STD_DATE BETWEEN @from AND @to" &
                " AND strpos(lower(i.ITC_ALIAS), lower(@alias)) > 0 AND strpos(lower(i.ITC_DESC), lower(@name)) > 0" &
                " ORDER BY a.STD_DATE DESC, a.ST_SLNO DESC, a.STN_LINENO",
                DbHelper.Param("outlet", SessionValue("IndentOutletCode")),
                DbHelper.DateParam("from", fromDate), DbHelper.DateParam("to", toDate),
                DbHelper.Param("alias", "" & itemAlias), DbHelper.Param("name", "" & itemName))
        End Function

        ''' <summary>
        ''' The adjustment's lines under the names the page's grid binds, with its date (ADJDATE),
        ''' hospital (STC_MHCODE), user (USC_NAME) and outlet (OUC_DESC).
        ''' </summary>
        Public Function GetStockAdjHistoryDetail(ByVal adjNo As String) As DataTable
            Return DbHelper.Query(
                "SELECT a.STN_LINENO AS Slno, a.STN_LINENO AS ItemSlno, a.ST_SLNO AS DbSerialNo, a.STC_CANCEL AS ItemCancel," &
                " i.ITC_DESC AS Item, a.STC_ITCODE AS MedCode, i.ITC_ALIAS AS itemcode, a.STC_BATCH AS Batch," &
                " a.STN_OLDQTY AS QOH, a.STN_OLDLOOSE AS LooseQuantity, a.STN_NEWQTY AS ""Phy.Stock"", a.STN_NEWLOOSE AS ""Loose.Qty""," &
                " s.PSC_DESC AS Store, a.STC_REMARKS AS Remarks, a.STC_DOCTYPE AS doctype, a.STC_DOCNO AS docno," &
                " a.STC_ITCSLNO AS itcslno, a.STC_TYPE AS type, a.STC_STCODE AS storecode," &
                " to_char(b.PHD_EXPDATE, 'DD/MM/YYYY') AS expirydate, to_char(b.PHD_DOCDT, 'DD/MM/YYYY') AS docdt," &
                " b.PHN_PRATE AS purrate, b.PHN_MRP AS mrp, b.PHN_ORGMRP AS orgMrp, b.PHC_SUCODE AS supplier," &
                " a.STC_NEW AS ItcNew, b.PHN_STRIP AS itnstrip, b.PHN_PACK AS itnpack, b.PHC_PURTYPE AS purtype," &
                " b.PHC_MRPTYPE AS mrptype, b.PHC_TXCODE AS txcode, t.TXC_DESC AS tax," &
                " tot.qty AS ITN_QOH, tot.loose AS ITN_LQOH," &
                " a.STD_DATE AS ADJDATE, a.STC_MHCODE, u.USC_NAME, o.OUC_DESC" &
                " FROM stock_adjustment a" &
                " JOIN item i ON i.IT_CODE = a.STC_ITCODE" &
                " LEFT JOIN batch_stock b ON b.PHC_ITCODE = a.STC_ITCODE AND b.PHC_STCODE = a.STC_STCODE" &
                "   AND b.PHC_BATCH = a.STC_BATCH AND b.PHC_DOCTYPE = a.STC_DOCTYPE AND b.PHC_DOCNO = a.STC_DOCNO" &
                "   AND b.PHC_SLNO = a.STC_ITCSLNO" &
                " LEFT JOIN store s ON s.PS_CODE = a.STC_STCODE" &
                " LEFT JOIN tax t ON t.TX_CODE = b.PHC_TXCODE" &
                " LEFT JOIN app_user u ON u.US_CODE = a.STC_USCODE" &
                " LEFT JOIN outlet o ON o.OU_CODE = a.STC_OUCODE" &
                " CROSS JOIN LATERAL (SELECT COALESCE(SUM(x.PHN_QTY), 0) AS qty, COALESCE(SUM(x.PHN_LOOSE), 0) AS loose" &
                "   FROM batch_stock x JOIN store y ON y.PS_CODE = x.PHC_STCODE" &
                "   WHERE x.PHC_ITCODE = a.STC_ITCODE AND y.PSC_OUCODE = a.STC_OUCODE) tot" &
                " WHERE a.ST_SLNO = @number ORDER BY a.STN_LINENO",
                DbHelper.Param("number", AdjustmentNumber(adjNo)))
        End Function

        ''' <summary>
        ''' Cancels the adjustment in one transaction: every batch's stock goes back by (new - old)
        ''' and its lines are marked cancelled with the reason: True. "CANCEL" when it already is
        ''' cancelled, "NOSTOCK" when a batch no longer holds the stock to take back (nothing
        ''' changes then); False when there is no such adjustment or on an error.
        ''' </summary>
        Public Function CancelStockAdj(ByVal adjNo As String, ByVal reason As String) As Object
            Dim number As Integer = AdjustmentNumber(adjNo)
            Dim answer As Object = False
            Try
                If DbHelper.RunInTransaction(
                    Function(tran As NpgsqlTransaction) As Boolean
                        Dim lines As DataTable = DbHelper.Query(tran,
                            "SELECT STC_ITCODE, STC_STCODE, STC_BATCH, STC_DOCTYPE, STC_DOCNO, STC_ITCSLNO, STC_CANCEL," &
                            " STN_NEWQTY - STN_OLDQTY AS dqty, STN_NEWLOOSE - STN_OLDLOOSE AS dloose" &
                            " FROM stock_adjustment WHERE ST_SLNO = @number ORDER BY STN_LINENO FOR UPDATE",
                            DbHelper.Param("number", number))
                        If lines.Rows.Count = 0 Then Return False
                        If lines.Rows(0)("STC_CANCEL") = "Y" Then
                            answer = "CANCEL"
                            Return False
                        End If
                        For Each line As DataRow In lines.Rows
                            Dim changed As Integer = DbHelper.Execute(tran,
                                "UPDATE batch_stock SET PHN_QTY = PHN_QTY - @dqty, PHN_LOOSE = PHN_LOOSE - @dloose" &
                                " WHERE" & BatchKey & " AND PHN_QTY - @dqty >= 0 AND PHN_LOOSE - @dloose >= 0",
                                DbHelper.Param("dqty", line("dqty")), DbHelper.Param("dloose", line("dloose")),
                                DbHelper.Param("item", line("STC_ITCODE")), DbHelper.Param("store", line("STC_STCODE")),
                                DbHelper.Param("batch", line("STC_BATCH")), DbHelper.Param("doctype", line("STC_DOCTYPE")),
                                DbHelper.Param("docno", line("STC_DOCNO")), DbHelper.Param("slno", line("STC_ITCSLNO")))
                            If changed = 0 Then
                                answer = "NOSTOCK"
                                Return False
                            End If
                        Next
                        DbHelper.Execute(tran,
                            "UPDATE stock_adjustment SET STC_CANCEL = 'Y', STC_CANCELREASON = @reason WHERE ST_SLNO = @number",
                            DbHelper.Param("reason", reason), DbHelper.Param("number", number))
                        Return True
                    End Function) Then
                    answer = True
                End If
            Catch ex As Exception
                LogError("CancelStockAdj", ex)
                answer = False
            End Try
            Return answer
        End Function

        ''' <summary>Cancels the adjustment as CancelStockAdj does, with no reason: True only when it cancelled.</summary>
        Public Function CancelStkAdj(ByVal adjNo As String) As Boolean
            Dim answer As Object = CancelStockAdj(adjNo, "")
            Return TypeOf answer Is Boolean AndAlso CBool(answer)
        End Function

        ' The adjustment number as the page passes it (text); 0, which no adjustment has, when it is not a number.
        Private Shared Function AdjustmentNumber(ByVal adjNo As String) As Integer
            Dim number As Integer
            Integer.TryParse(("" & adjNo).Trim, number)
            Return number
        End Function

#End Region

    End Class

End Namespace
