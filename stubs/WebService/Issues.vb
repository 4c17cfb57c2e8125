' Web service stand-in, issues: invoice issues (SP_P02020-SP_P02050), warehouse issues to another warehouse
' (SP_P02060) and the stock search they use (SP_P07020). Each issue takes stock out.
Imports System.Data

Public Module Issues

    ''' <summary>S1: each invoice line with the stock rows of its part that can serve it, oldest first.</summary>
    Friend Function IssueList(ByVal r As Request) As ResultStruct
        Dim invoiceNo As String = r.Slot(3)
        CheckInvoice(r, invoiceNo)
        Return Rows(Query("SELECT l.MPART_NO, l.MGGBN, l.INV_QTY," &
            " (SELECT IFNULL(SUM(QTY), 0) FROM issue x WHERE x.COMP_CD = l.COMP_CD AND x.INVOICE_NO = l.INVOICE_NO AND x.MPART_NO = l.MPART_NO AND x.MGGBN = l.MGGBN) AS IN_QTY," &
            " IFNULL(s.LOCATION, '') AS LOCATION, IFNULL(s.QTY, '') AS LOC_QTY, IFNULL(s.OCCUR_DT, '') AS OCCUR_DT, IFNULL(s.DEF_YN, '') AS DEF_YN, IFNULL(s.CARTONBOX, '') AS BAR_INFO" &
            " FROM invoice_line l LEFT JOIN stock s ON s.COMP_CD = l.COMP_CD AND s.WHOUSE_CD = @p1 AND s.MPART_NO = l.MPART_NO AND s.MGGBN = l.MGGBN AND s.QTY > 0" &
            " WHERE l.COMP_CD = @p0 AND l.INVOICE_NO = @p2 ORDER BY l.MPART_NO, l.MGGBN, s.OCCUR_DT, s.LOCATION", r.Slot(1), r.Slot(2), invoiceNo))
    End Function

    ''' <summary>
    ''' I1: issues a carton (slot 6), a stock row (slot 5) or a part quantity from the location
    ''' against the invoice. With the flag Y, more than the invoice's balance brings a question.
    ''' </summary>
    Friend Function Issue(ByVal r As Request) As ResultStruct
        Dim invoiceNo As String = r.Slot(3), location As String = r.Slot(4), carton As String = r.Slot(6)
        CheckInvoice(r, invoiceNo)
        CheckLocation(r, location)
        Dim wanted As DataTable
        If carton <> "" Then
            wanted = Query("SELECT MPART_NO, MGGBN, QTY FROM stock WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND CARTONBOX = @p3", r.Slot(1), r.Slot(2), location, carton)
        Else
            wanted = Query("SELECT @p0 AS MPART_NO, @p1 AS MGGBN, @p2 AS QTY", r.Slot(8), r.Slot(7), Quantity(r.Slot(9)))
        End If
        For Each item As DataRow In wanted.Rows
            Dim line As DataRow = InvoiceLine(r, invoiceNo, item("MPART_NO").ToString(), item("MGGBN").ToString())
            Dim issued As Integer = CInt(Query("SELECT IFNULL(SUM(QTY), 0) FROM issue WHERE COMP_CD = @p0 AND INVOICE_NO = @p1 AND MPART_NO = @p2 AND MGGBN = @p3", r.Slot(1), invoiceNo, line("MPART_NO"), line("MGGBN")).Rows(0)(0))
            Dim balance As Integer = CInt(line("INV_QTY")) - issued
            If r.Slot(10) = "Y" AndAlso CInt(item("QTY")) > balance Then
                Return Ask("Exceeds the balance of invoice " & invoiceNo & " for " & line("MPART_NO").ToString() & " (" & balance & " left). Issue anyway?")
            End If
        Next
        For Each item As DataRow In TakeStock(r, location, r.Slot(5), carton, r.Slot(8), r.Slot(9)).Rows
            Dim line As DataRow = InvoiceLine(r, invoiceNo, item("MPART_NO").ToString(), item("MGGBN").ToString())
            Execute("INSERT INTO issue VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)", r.Slot(1), r.Slot(2), invoiceNo, line("MPART_NO"), line("MGGBN"), location, carton, item("QTY"), NewOccurDt())
        Next
        Return Done()
    End Function

    ''' <summary>I1: takes a carton, stock row or part quantity out of the location; it is then on its way to warehouse slot 9.</summary>
    Friend Function WarehouseIssue(ByVal r As Request) As ResultStruct
        Dim location As String = r.Slot(3), target As String = r.Slot(9)
        If target = r.Slot(2) OrElse Query("SELECT 1 FROM warehouse WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1", r.Slot(1), target).Rows.Count = 0 Then
            Throw New Refusal("E1017", "Choose another warehouse of this company to send to.")
        End If
        CheckLocation(r, location)
        Dim occurDt As String = NewOccurDt()
        For Each item As DataRow In TakeStock(r, location, r.Slot(4), r.Slot(5), r.Slot(7), r.Slot(8)).Rows
            Execute("INSERT INTO transfer VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", r.Slot(1), r.Slot(2), target, occurDt, item("CARTONBOX"), item("MPART_NO"), item("MGGBN"), item("QTY"))
        Next
        Return OccurDtReply(occurDt)
    End Function

    Friend Function WarehouseIssueCarton(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT CARTONBOX, MPART_NO, QTY, MGGBN FROM transfer WHERE COMP_CD = @p0 AND FROM_WH = @p1 AND OCCUR_DT = @p2 AND CARTONBOX = @p3 ORDER BY MPART_NO", r.Slot(1), r.Slot(2), r.Slot(4), r.Slot(5)))
    End Function

    ''' <summary>SP_P07020 S1: the part's stock in the warehouse.</summary>
    Friend Function PartStock(ByVal r As Request) As ResultStruct
        Return Rows(StockRows("COMP_CD = @p0 AND WHOUSE_CD = @p1 AND MPART_NO = @p2", r.Slot(1), r.Slot(2), r.Slot(3)))
    End Function
End Module
