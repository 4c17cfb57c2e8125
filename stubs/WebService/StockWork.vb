' Web service stand-in, work on stock where it lies: location moves (SP_P03010), part changes (SP_P04010), defect holds
' (SP_P05010), inventory counts (SP_P06010), carton disassembly (SP_P07010) and empty locations
' (SP_P07030).
Imports System.Collections.Generic
Imports System.Data

Public Module StockWork

    ''' <summary>S1 of SP_P03010, SP_P04010 and SP_P05010: the stock at a location.</summary>
    Friend Function LocationStock(ByVal r As Request) As ResultStruct
        Return Rows(StockRows("COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2", r.Slot(1), r.Slot(2), r.Slot(3)))
    End Function

    ''' <summary>A loose stock row at a location by its OCCUR_DT and part; refused when gone.</summary>
    Private Function StockRow(ByVal r As Request, ByVal location As String, ByVal occurDt As String, ByVal part As String) As DataRow
        Dim row As DataTable = Query("SELECT rowid, QTY, DEF_YN, CARTONBOX FROM stock WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND OCCUR_DT = @p3 AND MPART_NO = @p4", r.Slot(1), r.Slot(2), location, occurDt, part)
        If row.Rows.Count = 0 Then
            Throw New Refusal("E1021", "This stock of " & part & " is no longer at " & location & ".")
        End If
        Return row.Rows(0)
    End Function

    ''' <summary>SP_P03010 I1: moves a carton, or a quantity of a loose row (split when partial), to slot 9.</summary>
    Friend Function Move(ByVal r As Request) As ResultStruct
        Dim location As String = r.Slot(3), occurDt As String = r.Slot(4), carton As String = r.Slot(5), target As String = r.Slot(9)
        If target = location Then
            Throw New Refusal("E1018", "Choose a location other than " & location & ".")
        End If
        CheckLocation(r, target)
        If carton <> "" Then
            If Execute("UPDATE stock SET LOCATION = @p4 WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND CARTONBOX = @p3", r.Slot(1), r.Slot(2), location, carton, target) = 0 Then
                Throw New Refusal("E1007", "Carton " & carton & " is not at location " & location & ".")
            End If
            Return Done()
        End If
        Dim row As DataRow = StockRow(r, location, occurDt, r.Slot(6))
        Dim qty As Integer = Quantity(r.Slot(8))
        If qty > CInt(row("QTY")) Then
            Throw New Refusal("E1019", "Only " & row("QTY").ToString() & " of " & r.Slot(6) & " are in this row.")
        End If
        If qty = CInt(row("QTY")) Then
            Execute("UPDATE stock SET LOCATION = @p1 WHERE rowid = @p0", row("rowid"), target)
        Else
            Execute("UPDATE stock SET QTY = QTY - @p1 WHERE rowid = @p0", row("rowid"), qty)
            Execute("INSERT INTO stock SELECT COMP_CD, WHOUSE_CD, @p1, CARTONBOX, MPART_NO, MGGBN, BAR_GBN, @p2, @p3, DEF_YN FROM stock WHERE rowid = @p0",
                    row("rowid"), target, qty, occurDt.Substring(0, 8) & NewOccurDt().Substring(8))
        End If
        Return Done()
    End Function

    ''' <summary>SP_P04010 I1: rewrites a row's part number (slot 8) and quantity (slot 9).</summary>
    Friend Function PartChange(ByVal r As Request) As ResultStruct
        Dim row As DataRow = StockRow(r, r.Slot(3), r.Slot(4), r.Slot(6))
        If Query("SELECT 1 FROM part WHERE COMP_CD = @p0 AND MPART_NO = @p1", r.Slot(1), r.Slot(8)).Rows.Count = 0 Then
            Throw New Refusal("E1020", "Part " & r.Slot(8) & " is not known.")
        End If
        Execute("UPDATE stock SET MPART_NO = @p1, QTY = @p2 WHERE rowid = @p0", row("rowid"), r.Slot(8), Quantity(r.Slot(9)))
        Return Done()
    End Function

    ''' <summary>SP_P04010 D1: removes a row from stock.</summary>
    Friend Function PartDelete(ByVal r As Request) As ResultStruct
        Execute("DELETE FROM stock WHERE rowid = @p0", StockRow(r, r.Slot(3), r.Slot(4), r.Slot(6))("rowid"))
        Return Done()
    End Function

    ''' <summary>
    ''' SP_P05010 I1 (hold, Y) and D1 (release, N): a whole carton (slot 5), the OCCUR_DT row
    ''' (slot 4), or for a scanned label that quantity of free loose stock, oldest first.
    ''' </summary>
    Friend Function Hold(ByVal r As Request) As ResultStruct
        Dim holding As String = If(r.Type = "I1", "Y", "N")
        Dim other As String = If(holding = "Y", "N", "Y")
        Dim location As String = r.Slot(3), occurDt As String = r.Slot(4), carton As String = r.Slot(5), part As String = r.Slot(6)
        Dim already As String = If(holding = "Y", " is already on defect hold.", " is not on defect hold.")
        If carton <> "" Then
            If Query("SELECT 1 FROM stock WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND CARTONBOX = @p3", r.Slot(1), r.Slot(2), location, carton).Rows.Count = 0 Then
                Throw New Refusal("E1007", "Carton " & carton & " is not at location " & location & ".")
            End If
            If Execute("UPDATE stock SET DEF_YN = @p4 WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND CARTONBOX = @p3 AND DEF_YN = @p5", r.Slot(1), r.Slot(2), location, carton, holding, other) = 0 Then
                Throw New Refusal("E1022", "Carton " & carton & already)
            End If
            Return Done()
        End If
        If occurDt <> "" Then
            Dim row As DataRow = StockRow(r, location, occurDt, part)
            If row("DEF_YN").ToString() = holding Then
                Throw New Refusal("E1022", "This stock of " & part & already)
            End If
            Execute("UPDATE stock SET DEF_YN = @p1 WHERE rowid = @p0", row("rowid"), holding)
            Return Done()
        End If
        Dim wanted As Integer = Quantity(r.Slot(7))
        Dim free As DataTable = Query("SELECT rowid, QTY, OCCUR_DT FROM stock WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND MPART_NO = @p3 AND CARTONBOX = '' AND DEF_YN = @p4 ORDER BY OCCUR_DT", r.Slot(1), r.Slot(2), location, part, other)
        For Each share As KeyValuePair(Of DataRow, Integer) In Shares(free, wanted, part, location)
            If share.Value < CInt(share.Key("QTY")) Then
                Execute("UPDATE stock SET QTY = QTY - @p1 WHERE rowid = @p0", share.Key("rowid"), share.Value)
                Execute("INSERT INTO stock SELECT COMP_CD, WHOUSE_CD, LOCATION, CARTONBOX, MPART_NO, MGGBN, BAR_GBN, @p1, @p2, @p3 FROM stock WHERE rowid = @p0",
                        share.Key("rowid"), share.Value, share.Key("OCCUR_DT").ToString().Substring(0, 8) & NewOccurDt().Substring(8), holding)
            Else
                Execute("UPDATE stock SET DEF_YN = @p1 WHERE rowid = @p0", share.Key("rowid"), holding)
            End If
        Next
        Return Done()
    End Function

#Region "SP_P06010 inventory count"

    ''' <summary>S1: the book stock at the location, each row replaced by its count where counted, then the extra counted items.</summary>
    Friend Function CountList(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT @p3 AS ACTDATE, s.LOCATION, s.CARTONBOX, s.MGGBN, s.MPART_NO, IFNULL(c.QTY, s.QTY) AS TOTQTY, s.OCCUR_DT, s.DEF_YN," &
            " CASE WHEN c.QTY IS NULL THEN 'N' ELSE 'Y' END AS SILSA_YN FROM stock s LEFT JOIN count c ON c.COMP_CD = s.COMP_CD AND c.WHOUSE_CD = s.WHOUSE_CD" &
            " AND c.LOCATION = s.LOCATION AND c.ACTDATE = @p3 AND c.OCCUR_DT = s.OCCUR_DT AND c.MPART_NO = s.MPART_NO WHERE s.COMP_CD = @p0 AND s.WHOUSE_CD = @p1 AND s.LOCATION = @p2" &
            " UNION ALL SELECT c.ACTDATE, c.LOCATION, c.CARTONBOX, c.MGGBN, c.MPART_NO, c.QTY, c.OCCUR_DT, c.DEF_YN, 'Y' FROM count c WHERE c.COMP_CD = @p0 AND c.WHOUSE_CD = @p1" &
            " AND c.LOCATION = @p2 AND c.ACTDATE = @p3 AND NOT EXISTS (SELECT 1 FROM stock s WHERE s.COMP_CD = c.COMP_CD AND s.WHOUSE_CD = c.WHOUSE_CD AND s.LOCATION = c.LOCATION" &
            " AND s.OCCUR_DT = c.OCCUR_DT AND s.MPART_NO = c.MPART_NO) ORDER BY 3, 7, 5", r.Slot(1), r.Slot(2), r.Slot(3), r.Slot(4)))
    End Function

    ''' <summary>
    ''' I1: records a count, stock unchanged. It matches a book row by OCCUR_DT, else the carton,
    ''' else the oldest uncounted loose row of the part; with no match the flag Y or ADD brings a
    ''' question, and N records an extra item.
    ''' </summary>
    Friend Function Count(ByVal r As Request) As ResultStruct
        Dim location As String = r.Slot(3), actDate As String = r.Slot(4), occurDt As String = r.Slot(5), carton As String = r.Slot(6), part As String = r.Slot(8)
        CheckLocation(r, location)
        Dim uncounted As String = " AND NOT EXISTS (SELECT 1 FROM count c WHERE c.COMP_CD = s.COMP_CD AND c.WHOUSE_CD = s.WHOUSE_CD AND c.LOCATION = s.LOCATION" &
            " AND c.ACTDATE = @p3 AND c.OCCUR_DT = s.OCCUR_DT AND c.MPART_NO = s.MPART_NO)"
        Dim counted As String = Nothing
        Dim where As String = " AND CARTONBOX = @p4"
        Dim key As String = carton
        If carton = "" Then
            counted = Quantity(r.Slot(9)).ToString()
            where = If(occurDt <> "", " AND OCCUR_DT = @p4 AND MPART_NO = @p5", " AND MPART_NO = @p5 AND CARTONBOX = ''")
            key = occurDt
        End If
        Dim stock As String = "SELECT * FROM stock s WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2" & where
        Dim book As DataTable = Query(stock & uncounted & " ORDER BY OCCUR_DT" & If(key = "", " LIMIT 1", ""), r.Slot(1), r.Slot(2), location, actDate, key, part)
        If book.Rows.Count = 0 AndAlso key <> "" AndAlso Query(stock, r.Slot(1), r.Slot(2), location, actDate, key, part).Rows.Count > 0 Then
            Throw New Refusal("E1024", "This item is already counted at " & location & ".")
        End If
        If book.Rows.Count = 0 Then
            If r.Slot(11) <> "N" Then
                Return Ask(If(carton <> "", "Carton " & carton, "Part " & part) & " is not in stock at " & location & ". Register anyway?")
            End If
            book = If(carton <> "", CartonContent(carton), Query("SELECT @p0 AS MPART_NO, @p1 AS MGGBN, @p2 AS QTY", part, r.Slot(7), counted))
            Dim extra As String = NewOccurDt()
            For Each item As DataRow In book.Rows
                Execute("INSERT INTO count VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, 'N')", r.Slot(1), r.Slot(2), location, actDate, extra, carton, item("MPART_NO"), item("MGGBN"), item("QTY"))
            Next
            Return Done()
        End If
        For Each row As DataRow In book.Rows
            Execute("INSERT INTO count VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", r.Slot(1), r.Slot(2), location, actDate,
                    row("OCCUR_DT"), row("CARTONBOX"), row("MPART_NO"), row("MGGBN"), If(counted, row("QTY")), row("DEF_YN"))
        Next
        Return Done()
    End Function

    ''' <summary>D1: removes a count (a carton's counts together).</summary>
    Friend Function CountDelete(ByVal r As Request) As ResultStruct
        Dim removed As Integer
        If r.Slot(6) <> "" Then
            removed = Execute("DELETE FROM count WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND ACTDATE = @p3 AND CARTONBOX = @p4", r.Slot(1), r.Slot(2), r.Slot(3), r.Slot(4), r.Slot(6))
        Else
            removed = Execute("DELETE FROM count WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND ACTDATE = @p3 AND OCCUR_DT = @p4 AND MPART_NO = @p5", r.Slot(1), r.Slot(2), r.Slot(3), r.Slot(4), r.Slot(5), r.Slot(8))
        End If
        If removed = 0 Then
            Throw New Refusal("E1023", "This item was not counted.")
        End If
        Return Done()
    End Function

    ''' <summary>D2: removes every count of the location and date.</summary>
    Friend Function CountReset(ByVal r As Request) As ResultStruct
        Execute("DELETE FROM count WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND LOCATION = @p2 AND ACTDATE = @p3", r.Slot(1), r.Slot(2), r.Slot(3), r.Slot(4))
        Return Done()
    End Function

#End Region

    ''' <summary>SP_P07010 S1: a carton's parts in the warehouse.</summary>
    Friend Function CartonParts(ByVal r As Request) As ResultStruct
        Return Rows(StockRows("COMP_CD = @p0 AND WHOUSE_CD = @p1 AND CARTONBOX = @p2", r.Slot(1), r.Slot(2), r.Slot(3)))
    End Function

    ''' <summary>SP_P07010 I1: the carton's parts become loose stock where they lie.</summary>
    Friend Function Disassemble(ByVal r As Request) As ResultStruct
        If Execute("UPDATE stock SET CARTONBOX = '', BAR_GBN = 'P' WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 AND CARTONBOX = @p2", r.Slot(1), r.Slot(2), r.Slot(3)) = 0 Then
            Throw New Refusal("E1007", "Carton " & r.Slot(3) & " is not in warehouse " & r.Slot(2) & ".")
        End If
        Return Done()
    End Function

    ''' <summary>SP_P07030 S1: the locations holding as many boxes (cartons and loose rows) as slot 3 says.</summary>
    Friend Function EmptyLocations(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT LOCATION, BOXQTY FROM (SELECT l.LOCATION, (SELECT COUNT(DISTINCT CASE WHEN s.CARTONBOX = '' THEN 'P' || s.rowid ELSE s.CARTONBOX END)" &
            " FROM stock s WHERE s.COMP_CD = l.COMP_CD AND s.WHOUSE_CD = l.WHOUSE_CD AND s.LOCATION = l.LOCATION) AS BOXQTY FROM location l" &
            " WHERE l.COMP_CD = @p0 AND l.WHOUSE_CD = @p1) WHERE BOXQTY = @p2 ORDER BY LOCATION", r.Slot(1), r.Slot(2), CInt(Val(r.Slot(3)))))
    End Function
End Module
