' Web service stand-in, receipts: CKD cartons (SP_P01010), invoice receipts (SP_P01020-SP_P01050) and warehouse
' receipts of what another warehouse sent (SP_P01060). Each receipt adds stock at its location.
Imports System.Data

Public Module Receipts

#Region "SP_P01010 CKD receipt"

    ''' <summary>I1: a carton from the carton master becomes stock at the location.</summary>
    Friend Function CkdReceipt(ByVal r As Request) As ResultStruct
        Dim location As String = r.Slot(3), carton As String = r.Slot(4)
        CheckLocation(r, location)
        Dim content As DataTable = CartonContent(carton)
        CheckCartonNotInStock(r, carton)
        Dim occurDt As String = NewOccurDt()
        For Each item As DataRow In content.Rows
            AddStock(r, location, carton, item("MPART_NO").ToString(), item("MGGBN").ToString(), item("QTY"), occurDt)
        Next
        Return Done()
    End Function

    Friend Function CkdCarton(ByVal r As Request) As ResultStruct
        Return Rows(StockRows("COMP_CD = @p0 AND WHOUSE_CD = @p1 AND CARTONBOX = @p2", r.Slot(1), r.Slot(2), r.Slot(4)))
    End Function

    ''' <summary>D1: takes a received carton out of stock again, as long as it is untouched.</summary>
    Friend Function CkdDelete(ByVal r As Request) As ResultStruct
        Dim carton As String = r.Slot(4), occurDt As String = r.Slot(5)
        Dim stock As DataTable = Query("SELECT LOCATION FROM stock WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND CARTONBOX = @p2 AND OCCUR_DT = @p3", r.Slot(1), r.Slot(2), carton, occurDt)
        Dim master As DataTable = Query("SELECT COUNT(*), IFNULL(SUM(QTY), 0) FROM carton_master WHERE CARTONBOX = @p0", carton)
        If stock.Rows.Count = 0 Then
            Throw New Refusal("E1011", "Carton " & carton & " was moved or issued since; it can't be undone.")
        End If
        RemoveReceivedStock(r, stock.Rows(0)(0).ToString(), occurDt, CInt(master.Rows(0)(0)), CInt(master.Rows(0)(1)))
        Return Done()
    End Function

#End Region

#Region "SP_P01020-SP_P01050 invoice receipts"

    ''' <summary>S1: each invoice line with its receipts; a line with none is one row with no location.</summary>
    Friend Function ReceiptList(ByVal r As Request) As ResultStruct
        Dim invoiceNo As String = r.Slot(4)
        CheckInvoice(r, invoiceNo)
        Return Rows(Query("SELECT l.MPART_NO, l.MGGBN, l.INV_QTY," &
            " (SELECT IFNULL(SUM(QTY), 0) FROM receipt x WHERE x.COMP_CD = l.COMP_CD AND x.INVOICE_NO = l.INVOICE_NO AND x.MPART_NO = l.MPART_NO AND x.MGGBN = l.MGGBN) AS IN_QTY," &
            " IFNULL(c.LOCATION, '') AS LOCATION, IFNULL(c.QTY, '') AS Qty, IFNULL(c.OCCUR_DT, '') AS OCCUR_DT, IFNULL(c.BAR_GBN, '') AS BAR_GBN, IFNULL(c.CARTONBOX, '') AS CARTONBOX" &
            " FROM invoice_line l LEFT JOIN receipt c ON c.COMP_CD = l.COMP_CD AND c.INVOICE_NO = l.INVOICE_NO AND c.MPART_NO = l.MPART_NO AND c.MGGBN = l.MGGBN" &
            " WHERE l.COMP_CD = @p0 AND l.INVOICE_NO = @p1 ORDER BY l.MPART_NO, l.MGGBN, c.OCCUR_DT", r.Slot(1), invoiceNo))
    End Function

    ''' <summary>I1: receives a carton (slot 6) or a part and quantity against the invoice, at the location.</summary>
    Friend Function Receive(ByVal r As Request) As ResultStruct
        Dim location As String = r.Slot(3), invoiceNo As String = r.Slot(4), carton As String = r.Slot(6)
        CheckInvoice(r, invoiceNo)
        CheckLocation(r, location)
        Dim occurDt As String = NewOccurDt()
        Dim items As DataTable
        If carton <> "" Then
            items = CartonContent(carton)
            CheckCartonNotInStock(r, carton)
            If Query("SELECT 1 FROM receipt WHERE COMP_CD = @p0 AND CARTONBOX = @p1", r.Slot(1), carton).Rows.Count > 0 Then
                Throw New Refusal("E1013", "Carton " & carton & " was already received.")
            End If
        Else
            items = Query("SELECT @p0 AS MPART_NO, @p1 AS MGGBN, @p2 AS QTY", r.Slot(8), r.Slot(7), Quantity(r.Slot(9)))
        End If
        For Each item As DataRow In items.Rows
            Dim line As DataRow = InvoiceLine(r, invoiceNo, item("MPART_NO").ToString(), item("MGGBN").ToString())
            Execute("INSERT INTO receipt VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", r.Slot(1), r.Slot(2), invoiceNo,
                    line("MPART_NO"), line("MGGBN"), location, carton, If(carton = "", "P", "C"), item("QTY"), occurDt)
            AddStock(r, location, carton, line("MPART_NO").ToString(), line("MGGBN").ToString(), item("QTY"), occurDt)
        Next
        Return OccurDtReply(occurDt)
    End Function

    ''' <summary>U1: a loose receipt gets a new quantity (slot 9), and so does its stock.</summary>
    Friend Function ReceiptChange(ByVal r As Request) As ResultStruct
        Dim location As String = r.Slot(3), invoiceNo As String = r.Slot(4), occurDt As String = r.Slot(5)
        CheckInvoice(r, invoiceNo)
        Dim receipt As DataTable = Query("SELECT MPART_NO, MGGBN, QTY, BAR_GBN FROM receipt WHERE COMP_CD = @p0 AND INVOICE_NO = @p1 AND OCCUR_DT = @p2 AND MPART_NO = @p3", r.Slot(1), invoiceNo, occurDt, r.Slot(8))
        If receipt.Rows.Count <> 1 OrElse receipt.Rows(0)("BAR_GBN").ToString() = "C" Then
            Throw New Refusal("E1014", "No loose receipt of " & r.Slot(8) & " like this on invoice " & invoiceNo & ".")
        End If
        Dim qty As Integer = Quantity(r.Slot(9))
        RemoveReceivedStock(r, location, occurDt, 1, CInt(receipt.Rows(0)("QTY")))
        AddStock(r, location, "", r.Slot(8), receipt.Rows(0)("MGGBN").ToString(), qty, occurDt)
        Execute("UPDATE receipt SET QTY = @p3 WHERE COMP_CD = @p0 AND INVOICE_NO = @p1 AND OCCUR_DT = @p2", r.Slot(1), invoiceNo, occurDt, qty)
        Return Done()
    End Function

    ''' <summary>D1: undoes a receipt (a carton's whole receipt), stock included.</summary>
    Friend Function ReceiptDelete(ByVal r As Request) As ResultStruct
        Dim location As String = r.Slot(3), invoiceNo As String = r.Slot(4), occurDt As String = r.Slot(5)
        CheckInvoice(r, invoiceNo)
        Dim receipt As DataTable = Query("SELECT COUNT(*), IFNULL(SUM(QTY), 0) FROM receipt WHERE COMP_CD = @p0 AND INVOICE_NO = @p1 AND OCCUR_DT = @p2", r.Slot(1), invoiceNo, occurDt)
        If CInt(receipt.Rows(0)(0)) = 0 Then
            Throw New Refusal("E1014", "This receipt is not on invoice " & invoiceNo & ".")
        End If
        RemoveReceivedStock(r, location, occurDt, CInt(receipt.Rows(0)(0)), CInt(receipt.Rows(0)(1)))
        Execute("DELETE FROM receipt WHERE COMP_CD = @p0 AND INVOICE_NO = @p1 AND OCCUR_DT = @p2", r.Slot(1), invoiceNo, occurDt)
        Return Done()
    End Function

#End Region

#Region "SP_P01060 warehouse receipt"

    ''' <summary>I1: receives at the location a carton or a quantity that another warehouse issued to this one.</summary>
    Friend Function WarehouseReceive(ByVal r As Request) As ResultStruct
        Dim comp As String = r.Slot(1), wh As String = r.Slot(2), location As String = r.Slot(3), carton As String = r.Slot(4)
        CheckLocation(r, location)
        Dim occurDt As String = NewOccurDt()
        Dim items As DataTable
        If carton <> "" Then
            items = Query("SELECT MPART_NO, MGGBN, QTY FROM transfer t WHERE COMP_CD = @p0 AND TO_WH = @p1 AND CARTONBOX = @p2" &
                " AND NOT EXISTS (SELECT 1 FROM wh_receipt w WHERE w.COMP_CD = t.COMP_CD AND w.WHOUSE_CD = t.TO_WH AND w.CARTONBOX = t.CARTONBOX AND w.OCCUR_DT > t.OCCUR_DT)", comp, wh, carton)
            If items.Rows.Count = 0 Then
                Throw New Refusal("E1015", "Carton " & carton & " is not on its way to warehouse " & wh & ".")
            End If
            CheckCartonNotInStock(r, carton)
        Else
            Dim part As String = r.Slot(6), qty As Integer = Quantity(r.Slot(7))
            Dim pending As Integer = CInt(Query("SELECT IFNULL((SELECT SUM(QTY) FROM transfer WHERE COMP_CD = @p0 AND TO_WH = @p1 AND CARTONBOX = '' AND MPART_NO = @p2), 0)" &
                " - IFNULL((SELECT SUM(QTY) FROM wh_receipt WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND CARTONBOX = '' AND MPART_NO = @p2), 0)", comp, wh, part).Rows(0)(0))
            If qty > pending Then
                Throw New Refusal("E1016", "Only " & pending & " of " & part & " are on their way to warehouse " & wh & ".")
            End If
            items = Query("SELECT @p0 AS MPART_NO, IFNULL((SELECT MGGBN FROM transfer WHERE COMP_CD = @p2 AND TO_WH = @p3 AND MPART_NO = @p0), 'M') AS MGGBN, @p1 AS QTY", part, qty, comp, wh)
        End If
        For Each item As DataRow In items.Rows
            Execute("INSERT INTO wh_receipt VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", comp, wh, location, occurDt, carton, item("MPART_NO"), item("MGGBN"), item("QTY"))
            AddStock(r, location, carton, item("MPART_NO").ToString(), item("MGGBN").ToString(), item("QTY"), occurDt)
        Next
        Return OccurDtReply(occurDt)
    End Function

    Friend Function WarehouseReceiptCarton(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT CARTONBOX, MGGBN, MPART_NO, QTY AS TOTQTY, LOCATION, OCCUR_DT FROM wh_receipt WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND CARTONBOX = @p2" &
            " AND OCCUR_DT = (SELECT MAX(OCCUR_DT) FROM wh_receipt WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND CARTONBOX = @p2) ORDER BY MPART_NO", r.Slot(1), r.Slot(2), r.Slot(4)))
    End Function

    ''' <summary>D1: undoes a warehouse receipt; what it received is on its way again.</summary>
    Friend Function WarehouseReceiptDelete(ByVal r As Request) As ResultStruct
        Dim occurDt As String = r.Slot(8)
        Dim receipt As DataTable = Query("SELECT COUNT(*), IFNULL(SUM(QTY), 0), MAX(LOCATION) FROM wh_receipt WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND OCCUR_DT = @p2", r.Slot(1), r.Slot(2), occurDt)
        If CInt(receipt.Rows(0)(0)) = 0 Then
            Throw New Refusal("E1014", "This warehouse receipt is not known.")
        End If
        RemoveReceivedStock(r, receipt.Rows(0)(2).ToString(), occurDt, CInt(receipt.Rows(0)(0)), CInt(receipt.Rows(0)(1)))
        Execute("DELETE FROM wh_receipt WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND OCCUR_DT = @p2", r.Slot(1), r.Slot(2), occurDt)
        Return Done()
    End Function

#End Region
End Module
