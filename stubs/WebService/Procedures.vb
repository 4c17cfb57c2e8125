' The warehouse's stored procedures, as the stand-in runs them: each takes the client's @IN_TYPE,
' @IN_USERID and @IN_DATA (40-character slots) and answers Code E0000 with its rows, or another
' Code with a message when it refuses. A call that does not answer E0000 changes nothing.
Imports System.Collections.Generic
Imports System.Data

Public Class Request
    Public Proc As String = ""
    Public Type As String = ""
    Public UserId As String = ""
    Public Data As String = ""

    ''' <summary>Slot n (from 1) of @IN_DATA, trimmed and upper-cased; "" where the data ends.</summary>
    Public Function Slot(ByVal n As Integer) As String
        Dim start As Integer = 40 * (n - 1)
        If start >= Data.Length Then
            Return ""
        End If
        Return Data.Substring(start, Math.Min(40, Data.Length - start)).Trim().ToUpper()
    End Function
End Class

Public Class Refusal
    Inherits Exception
    Public ReadOnly Code As String

    Public Sub New(ByVal code As String, ByVal message As String)
        MyBase.New(message)
        Me.Code = code
    End Sub
End Class

Public Module Procedures
    Private ReadOnly Handlers As New Dictionary(Of String, Func(Of Request, ResultStruct))(StringComparer.OrdinalIgnoreCase) From {
        {"SP_RS_COMPANY S1", AddressOf Companies},
        {"SP_RS_WAREHOUSE S1", AddressOf Warehouses},
        {"SP_PLOGIN C1", AddressOf Login},
        {"SP_RS_LOCATION S1", AddressOf Locations},
        {"SP_RS_INVOICE S1", AddressOf Invoices},
        {"SP_P01010 I1", AddressOf CkdReceipt}, {"SP_P01010 S1", AddressOf CkdCarton}, {"SP_P01010 D1", AddressOf CkdDelete},
        {"SP_P01020 S1", AddressOf ReceiptList}, {"SP_P01020 I1", AddressOf Receive}, {"SP_P01020 U1", AddressOf ReceiptChange}, {"SP_P01020 D1", AddressOf ReceiptDelete},
        {"SP_P01030 S1", AddressOf ReceiptList}, {"SP_P01030 I1", AddressOf Receive}, {"SP_P01030 U1", AddressOf ReceiptChange}, {"SP_P01030 D1", AddressOf ReceiptDelete},
        {"SP_P01040 S1", AddressOf ReceiptList}, {"SP_P01040 I1", AddressOf Receive}, {"SP_P01040 U1", AddressOf ReceiptChange}, {"SP_P01040 D1", AddressOf ReceiptDelete},
        {"SP_P01050 S1", AddressOf ReceiptList}, {"SP_P01050 I1", AddressOf Receive}, {"SP_P01050 U1", AddressOf ReceiptChange}, {"SP_P01050 D1", AddressOf ReceiptDelete},
        {"SP_P01060 I1", AddressOf WarehouseReceive}, {"SP_P01060 S1", AddressOf WarehouseReceiptCarton}, {"SP_P01060 D1", AddressOf WarehouseReceiptDelete},
        {"SP_P06010 S2", AddressOf Parts},
        {"SP_P02020 S1", AddressOf IssueList}, {"SP_P02020 I1", AddressOf Issue},
        {"SP_P02030 S1", AddressOf IssueList}, {"SP_P02030 I1", AddressOf Issue},
        {"SP_P02040 S1", AddressOf IssueList}, {"SP_P02040 I1", AddressOf Issue},
        {"SP_P02050 S1", AddressOf IssueList}, {"SP_P02050 I1", AddressOf Issue},
        {"SP_P02060 I1", AddressOf WarehouseIssue}, {"SP_P02060 S1", AddressOf WarehouseIssueCarton},
        {"SP_P07020 S1", AddressOf PartStock},
        {"SP_P03010 S1", AddressOf LocationStock}, {"SP_P03010 I1", AddressOf Move},
        {"SP_P04010 S1", AddressOf LocationStock}, {"SP_P04010 I1", AddressOf PartChange}, {"SP_P04010 D1", AddressOf PartDelete},
        {"SP_P05010 S1", AddressOf LocationStock}, {"SP_P05010 I1", AddressOf Hold}, {"SP_P05010 D1", AddressOf Hold},
        {"SP_P06010 S1", AddressOf CountList}, {"SP_P06010 I1", AddressOf Count}, {"SP_P06010 D1", AddressOf CountDelete}, {"SP_P06010 D2", AddressOf CountReset},
        {"SP_P07010 S1", AddressOf CartonParts}, {"SP_P07010 I1", AddressOf Disassemble},
        {"SP_P07030 S1", AddressOf EmptyLocations}
    }

    Public Function RunQuery(ByVal sql As String) As ResultStruct
        Try
            Return Rows(Query(sql))
        Catch ex As Exception
            Return New ResultStruct With {.Code = "E9003", .Msg = ex.Message}
        End Try
    End Function

    Public Function Run(ByVal procName As String, ByVal parameters As DataTable) As ResultStruct
        Dim name As String = procName.Substring(procName.LastIndexOf("."c) + 1).Trim("["c, "]"c)
        Dim request As New Request With {.Proc = name.ToUpper()}
        For Each row As DataRow In parameters.Rows
            Select Case row("Param").ToString().ToUpper()
                Case "@IN_TYPE" : request.Type = row("Value").ToString()
                Case "@IN_USERID" : request.UserId = row("Value").ToString().ToUpper()
                Case "@IN_DATA" : request.Data = row("Value").ToString()
            End Select
        Next
        Dim handler As Func(Of Request, ResultStruct) = Nothing
        If Not Handlers.TryGetValue(name & " " & request.Type, handler) Then
            Return New ResultStruct With {.Code = "E9001", .Msg = "The service has no procedure " & name & " " & request.Type & "."}
        End If
        Database.Begin()
        Try
            Dim result As ResultStruct = handler(request)
            Database.Finish(result.Code = "E0000")
            Return result
        Catch ex As Exception
            Database.Finish(False)
            If TypeOf ex Is Refusal Then
                Return New ResultStruct With {.Code = CType(ex, Refusal).Code, .Msg = ex.Message}
            End If
            Return New ResultStruct With {.Code = "E9999", .Msg = ex.Message}
        End Try
    End Function

    Friend Function Rows(ByVal table As DataTable) As ResultStruct
        Dim data As New DataSet("NewDataSet")
        data.Tables.Add(table)
        Return New ResultStruct With {.Code = "E0000", .Msg = "", .dtSet = data}
    End Function

    Friend Function Done() As ResultStruct
        Return Rows(New DataTable("Table"))
    End Function

    ''' <summary>A question the client asks the user; Yes sends the same data again with the flag N.</summary>
    Friend Function Ask(ByVal question As String) As ResultStruct
        Return New ResultStruct With {.Code = "RETURN", .Msg = question}
    End Function

#Region "Rules the screens share"

    Private Sequence As Integer

    ''' <summary>A new stock or receipt handle: yyyyMMddHHmmssfff and a sequence number.</summary>
    Friend Function NewOccurDt() As String
        Sequence = (Sequence + 1) Mod 1000
        Return Date.Now.ToString("yyyyMMddHHmmssfff") & Sequence.ToString("000")
    End Function

    ''' <summary>The reply of a write: one row whose first column OCCURDT is the new handle.</summary>
    Friend Function OccurDtReply(ByVal occurDt As String) As ResultStruct
        Return Rows(Query("SELECT @p0 AS OCCURDT", occurDt))
    End Function

    Friend Sub CheckLocation(ByVal r As Request, ByVal location As String)
        If Query("SELECT 1 FROM location WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2", r.Slot(1), r.Slot(2), location).Rows.Count = 0 Then
            Throw New Refusal("E1002", "Location " & location & " is not in warehouse " & r.Slot(2) & ".")
        End If
    End Sub

    Friend Function Quantity(ByVal text As String) As Integer
        Dim qty As Integer
        If Not Integer.TryParse(text, qty) OrElse qty <= 0 Then
            Throw New Refusal("E1003", "Quantity " & text & " must be a whole number above zero.")
        End If
        Return qty
    End Function

    ''' <summary>What a carton barcode holds: MPART_NO, MGGBN, QTY.</summary>
    Friend Function CartonContent(ByVal carton As String) As DataTable
        Dim content As DataTable = Query("SELECT MPART_NO, MGGBN, QTY FROM carton_master WHERE CARTONBOX = @p0 ORDER BY MPART_NO", carton)
        If content.Rows.Count = 0 Then
            Throw New Refusal("E1004", "Carton " & carton & " is not known.")
        End If
        Return content
    End Function

    Friend Function InvoiceTypeOf(ByVal r As Request) As String
        Return New Dictionary(Of String, String) From {
            {"SP_P01020", "MI"}, {"SP_P01030", "SI"}, {"SP_P01040", "DI"}, {"SP_P01050", "EI"},
            {"SP_P02020", "MO"}, {"SP_P02030", "SO"}, {"SP_P02040", "DO"}, {"SP_P02050", "EO"}}(r.Proc)
    End Function

    Friend Sub CheckInvoice(ByVal r As Request, ByVal invoiceNo As String)
        If Query("SELECT 1 FROM invoice WHERE COMP_CD = @p0 AND INVOICE_NO = @p1 AND INV_TYPE = @p2", r.Slot(1), invoiceNo, InvoiceTypeOf(r)).Rows.Count = 0 Then
            Throw New Refusal("E1005", "Invoice " & invoiceNo & " is not a " & InvoiceTypeOf(r) & " invoice.")
        End If
    End Sub

    ''' <summary>The invoice line of a part: the one of the same MGGBN, else any of the part.</summary>
    Friend Function InvoiceLine(ByVal r As Request, ByVal invoiceNo As String, ByVal part As String, ByVal mggbn As String) As DataRow
        Dim line As DataTable = Query("SELECT MPART_NO, MGGBN, INV_QTY FROM invoice_line WHERE COMP_CD = @p0 AND INVOICE_NO = @p1 AND MPART_NO = @p2 ORDER BY MGGBN = @p3 DESC", r.Slot(1), invoiceNo, part, mggbn)
        If line.Rows.Count = 0 Then
            Throw New Refusal("E1006", "Part " & part & " is not on invoice " & invoiceNo & ".")
        End If
        Return line.Rows(0)
    End Function

    ''' <summary>Stock rows with the columns every stock list reads; a carton's rows come together.</summary>
    Friend Function StockRows(ByVal where As String, ByVal ParamArray values As Object()) As DataTable
        Return Query("SELECT LOCATION, CARTONBOX, MPART_NO, QTY AS TOTQTY, OCCUR_DT, BAR_GBN, DEF_YN, MGGBN FROM stock WHERE " & where &
                     " ORDER BY LOCATION, CARTONBOX, OCCUR_DT, MPART_NO", values)
    End Function

    ''' <summary>
    ''' Takes stock out of a location: a whole carton, else the OCCUR_DT row, else loose rows of the
    ''' part, oldest first. Held stock is never taken. Returns what was taken (CARTONBOX, MPART_NO,
    ''' MGGBN, QTY).
    ''' </summary>
    Friend Function TakeStock(ByVal r As Request, ByVal location As String, ByVal occurDt As String, ByVal carton As String, ByVal part As String, ByVal qtyText As String) As DataTable
        Dim taken As New DataTable("Table")
        For Each column As String In {"CARTONBOX", "MPART_NO", "MGGBN", "QTY"}
            taken.Columns.Add(column, GetType(String))
        Next
        Dim comp As String = r.Slot(1), wh As String = r.Slot(2)
        If carton <> "" Then
            Dim content As DataTable = Query("SELECT MPART_NO, MGGBN, QTY, DEF_YN FROM stock WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND CARTONBOX = @p3", comp, wh, location, carton)
            If content.Rows.Count = 0 Then
                Throw New Refusal("E1007", "Carton " & carton & " is not at location " & location & ".")
            End If
            For Each row As DataRow In content.Rows
                If row("DEF_YN").ToString() = "Y" Then
                    Throw New Refusal("E1008", "Carton " & carton & " is on defect hold.")
                End If
                taken.Rows.Add(carton, row("MPART_NO"), row("MGGBN"), row("QTY"))
            Next
            Execute("DELETE FROM stock WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND CARTONBOX = @p3", comp, wh, location, carton)
            Return taken
        End If
        Dim wanted As Integer = Quantity(qtyText)
        Dim candidates As DataTable
        If occurDt <> "" Then
            candidates = Query("SELECT rowid, MPART_NO, MGGBN, QTY, DEF_YN, BAR_GBN FROM stock WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND OCCUR_DT = @p3 AND (MPART_NO = @p4 OR @p4 = '')", comp, wh, location, occurDt, part)
            For Each row As DataRow In candidates.Rows
                If row("BAR_GBN").ToString() = "C" Then
                    Throw New Refusal("E1009", "This stock is inside a carton; take the whole carton.")
                ElseIf row("DEF_YN").ToString() = "Y" Then
                    Throw New Refusal("E1008", "This stock is on defect hold.")
                End If
            Next
        Else
            candidates = Query("SELECT rowid, MPART_NO, MGGBN, QTY FROM stock WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND MPART_NO = @p3 AND BAR_GBN <> 'C' AND DEF_YN = 'N' ORDER BY OCCUR_DT", comp, wh, location, part)
        End If
        For Each share As KeyValuePair(Of DataRow, Integer) In Shares(candidates, wanted, part, location)
            Execute("UPDATE stock SET QTY = QTY - @p1 WHERE rowid = @p0", share.Key("rowid"), share.Value)
            taken.Rows.Add("", share.Key("MPART_NO"), share.Key("MGGBN"), share.Value)
        Next
        Execute("DELETE FROM stock WHERE QTY <= 0")
        Return taken
    End Function

    ''' <summary>
    ''' How much of each row (in their order) makes up the wanted quantity of a part; refused when
    ''' the rows hold less.
    ''' </summary>
    Friend Function Shares(ByVal rows As DataTable, ByVal wanted As Integer, ByVal part As String, ByVal location As String) As List(Of KeyValuePair(Of DataRow, Integer))
        Dim have As Integer = 0
        For Each row As DataRow In rows.Rows
            have += CInt(row("QTY"))
        Next
        If have < wanted Then
            Throw New Refusal("E1010", "Not enough stock of " & part & " at " & location & ": " & have & " free, " & wanted & " wanted.")
        End If
        Dim result As New List(Of KeyValuePair(Of DataRow, Integer))
        For Each row As DataRow In rows.Rows
            If wanted > 0 Then
                result.Add(New KeyValuePair(Of DataRow, Integer)(row, Math.Min(wanted, CInt(row("QTY")))))
                wanted -= result(result.Count - 1).Value
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Removes the stock rows a receipt made (its OCCUR_DT at its location), refusing when they were
    ''' since moved, split, issued or held.
    ''' </summary>
    Friend Sub RemoveReceivedStock(ByVal r As Request, ByVal location As String, ByVal occurDt As String, ByVal count As Integer, ByVal total As Integer)
        Dim still As DataTable = Query("SELECT COUNT(*), IFNULL(SUM(QTY), 0) FROM stock WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND OCCUR_DT = @p3 AND DEF_YN = 'N'", r.Slot(1), r.Slot(2), location, occurDt)
        If CInt(still.Rows(0)(0)) <> count OrElse CInt(still.Rows(0)(1)) <> total Then
            Throw New Refusal("E1011", "The received stock was moved, issued or held since; it can't be undone.")
        End If
        Execute("DELETE FROM stock WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND OCCUR_DT = @p3", r.Slot(1), r.Slot(2), location, occurDt)
    End Sub

    Friend Sub AddStock(ByVal r As Request, ByVal location As String, ByVal carton As String, ByVal part As String, ByVal mggbn As String, ByVal qty As Object, ByVal occurDt As String)
        Execute("INSERT INTO stock (COMP_CD, WHOUSE_CD, LOCATION, CARTONBOX, MPART_NO, MGGBN, BAR_GBN, QTY, OCCUR_DT) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                r.Slot(1), r.Slot(2), location, carton, part, mggbn, If(carton = "", "P", "C"), qty, occurDt)
    End Sub

    Friend Sub CheckCartonNotInStock(ByVal r As Request, ByVal carton As String)
        If Query("SELECT 1 FROM stock WHERE COMP_CD = @p0 AND CARTONBOX = @p1", r.Slot(1), carton).Rows.Count > 0 Then
            Throw New Refusal("E1012", "Carton " & carton & " is already in stock.")
        End If
    End Sub

#End Region

#Region "Login and lookup lists"

    Private Function Companies(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT COMP_CD, COMP_NM FROM company ORDER BY COMP_CD"))
    End Function

    Private Function Warehouses(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT WHOUSE_CD, WHOUSE_NM FROM warehouse WHERE COMP_CD = @p0 ORDER BY WHOUSE_CD", r.Slot(1)))
    End Function

    Private Function Login(ByVal r As Request) As ResultStruct
        Dim user As DataTable = Query("SELECT PASSWORD FROM users WHERE COMP_CD = @p0 AND UPPER(USER_ID) = @p1", r.Slot(1), r.Slot(2))
        If user.Rows.Count = 0 OrElse user.Rows(0)(0).ToString().ToUpper() <> r.Slot(3) Then
            Throw New Refusal("E1001", "Invalid user ID or password")
        End If
        Return Done()
    End Function

    Private Function Locations(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT LOCATION FROM location WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 ORDER BY LOCATION", r.Slot(1), r.Slot(2)))
    End Function

    Private Function Invoices(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT INVOICE_NO FROM invoice WHERE COMP_CD = @p0 AND INV_TYPE = @p1 ORDER BY INVOICE_NO", r.Slot(1), r.Slot(2)))
    End Function

    Private Function Parts(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT MPART_NO FROM part WHERE COMP_CD = @p0 ORDER BY MPART_NO", r.Slot(1)))
    End Function

#End Region
End Module
