''' <summary>
''' Shows the stock parked at a warehouse location as a tree and marks items there as defective
''' (hold) or clears that mark (release). All server work goes through one stored procedure,
''' SP_P05010. Each call passes a type code ("S1" to list stock, "I1" to hold, "D1" to release) and
''' a single fixed-width data string of 40-character fields. The location combo is the shared state:
''' search, scan and both defect actions read it, and changing it clears the tree. Each tree node's
''' Tag carries a treeViewData copy of its row, and the Hold and Cancel buttons read that copy. A
''' successful hold or release re-runs the search so the tree shows the new defect flags.
''' </summary>
Public Class frmP05010
    Inherits GALSAVIA.ScanBase

    ''' <summary>
    ''' Row data stored in every node's Tag. NodeType is "ROOT" for top-level nodes and "SUB" for
    ''' the items under a carton node. Every field is kept as text, exactly as read from the result
    ''' table after Trim.
    ''' </summary>
    Private Structure treeViewData        '** Tree구조체
        Dim NodeType As String              '** 구분
        Dim Location As String              'location CODE
        Dim CartonBox As String             'Carton Box번호
        Dim PartNo As String                'Part NO
        Dim StockQty As String              '재고수량
        Dim CartonQty As String             'Carton 수량
        Dim OccurDt As String               '입고일자
        Dim BarGbn As String                'Bar코드구분 C:Carton, 그외:Product
        Dim Def_Yn As String                '불량 Y:불량
        Dim MG_Gbn As String                'M:Master, G:Stock
    End Structure

    ''' <summary>
    ''' InitializeComponent must run before S_INIT_FORM, because S_INIT_FORM fills combos that the
    ''' designer code creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        '이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        S_INIT_FORM()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Index -1 means no location is chosen; S_INIT_FORM and btnInit both leave the combo in
        ' that state.
        If cboLocation.SelectedIndex = -1 Then
            Call clsMessageBox.ErrorMsg("Select the location.", "")
            Exit Sub
        Else
            ' SelectedValue is the LOCATION column, since S_INIT_FORM binds ValueMember to it.
            Call S_StockSelect(CStr(cboLocation.SelectedValue))
        End If
    End Sub

    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        Try
            ' Resetting the index also raises cboLocation_SelectedIndexChanged, which clears the
            ' tree as well; any exception here is ignored.
            cboLocation.SelectedIndex = -1
            treeViewList.Nodes.Clear()

        Catch oExcept As Exception
        End Try
    End Sub

    Private Sub btnHold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHold.Click
        Dim oDataS As treeViewData

        Try
            If treeViewList.SelectedNode Is Nothing Then
                Call clsMessageBox.ErrorMsg("Select the Part Number or Carton Box.", "")
                Exit Sub
            End If

            ' The selected node is normally a root, because treeViewList_AfterSelect moves a
            ' selection from a SUB node to its parent. For a carton root, PartNo, StockQty and
            ' OccurDt are those of the first row of that carton, not the summed CartonQty.
            oDataS = CType(treeViewList.SelectedNode.Tag, treeViewData)
            ' The hold type sent is whatever cboType currently shows ("M" or "G"), not the MG_Gbn
            ' stored on the node.
            Call S_DefectHold(oDataS.Location, oDataS.OccurDt, oDataS.CartonBox, oDataS.PartNo, oDataS.StockQty, Me.cboType.Text)

        Catch oExcept As Exception
        End Try
    End Sub

    '------------------------------------------------------------------------------
    ' Procedure : btnCancel_Click
    ' Purpose   : 불량해제 클릭
    '------------------------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim oDataS As treeViewData

        If treeViewList.SelectedNode Is Nothing Then
            Call clsMessageBox.ErrorMsg("Select the Part Number or Carton Box.", "")
            Exit Sub
        End If

        oDataS = CType(treeViewList.SelectedNode.Tag, treeViewData)
        ' A release sends the node's own MG_Gbn as read from the server, unlike a hold, which uses
        ' cboType.
        Call S_DefectDelete(oDataS.Location, oDataS.OccurDt, oDataS.CartonBox, oDataS.PartNo, oDataS.StockQty, oDataS.MG_Gbn)
    End Sub

    Private Sub cboLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLocation.SelectedIndexChanged
        ' A tree built for one location is never left on screen under another. This also runs when
        ' a 4-character scan selects a location, just before that scan triggers a search.
        treeViewList.Nodes.Clear()

    End Sub

#Region "내부 Function 영역"
    '------------------------------------------------------------------------------
    'Function  : S_INIT_FORM
    'Purpose   : Filed 변수 및 화면 초기화
    '------------------------------------------------------------------------------    
    Private Sub S_INIT_FORM()
        Try

            treeViewList.Nodes.Clear()
            ' cboType offers only "M" and "G", and index 0 makes "M" the default hold type.
            cboType.Items.Clear()
            cboType.Items.Add("M")
            cboType.Items.Add("G")
            cboType.SelectedIndex = 0
            Dim dt As DataTable = New DataTable

            ' The returned table must contain a LOCATION column, because both DisplayMember and
            ' ValueMember refer to it.
            dt = GF_GET_LOCATION()

            cboLocation.DataSource = dt
            cboLocation.DisplayMember = "LOCATION"

            cboLocation.ValueMember = "LOCATION"

            ' No location is preselected, so the user must pick one or scan one before searching
            ' or scanning items.
            cboLocation.SelectedIndex = -1

        Catch oExcept As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------
    ' Procedure : ScanEvent
    ' Purpose   : Barcode Scan시 발생하는 Event
    '------------------------------------------------------------------------------
    Public Overrides Sub ScanEvent(ByVal ScanData As String)
        Dim strCarton As String      'Carton Box
        Dim strPartNo As String      'Part No
        Dim strQty As String         'Stock Qty
        Try
            '#### Scan한 Control이 Form 일 경우 => MainForm ####
            If modVariable.ActiveForm <> "frmMain" Then
                Exit Sub
            End If
            ' A 4-character scan is taken as a location code. It selects that location and runs
            ' the search, which repeats the "Select the location" check if no entry ends up
            ' selected.
            If ScanData.Length = 4 Then
                S_SetLocation(ScanData)
                btnSearch_Click(Nothing, Nothing)
                Exit Sub
            End If
            If cboLocation.SelectedIndex = -1 Then
                Call clsMessageBox.ErrorMsg("Select the location.", "")
                Exit Sub
            End If

            ' A 23- or 24-character code with '-' at index 16 is treated as a carton barcode and
            ' sent whole, with part and quantity left empty.
            If ScanData.Length = 23 Or ScanData.Length = 24 Then
                If ScanData.Substring(16, 1) = "-" Then
                    strCarton = ScanData
                    strPartNo = ""
                    strQty = ""
                Else
                    If ScanData.Length < 9 Then
                        Call clsMessageBox.ErrorMsg("Barcode is wrong.", "")
                        Exit Sub
                    Else
                        ' Any other barcode is split into part number and quantity, the quantity
                        ' being its last 8 characters. For example, "ABC12300000012" gives part
                        ' "ABC123" and quantity Val("00000012") = 12, sent as "12".
                        If IsNumeric(ScanData.Substring(ScanData.Length - 8).Trim) = True Then
                            strCarton = ""
                            strPartNo = ScanData.Substring(0, ScanData.Length - 8).ToUpper
                            strQty = Val(ScanData.Substring(ScanData.Length - 8)).ToString.Trim
                        Else
                            Call clsMessageBox.ErrorMsg("Barcode is wrong.", "")
                            Exit Sub
                        End If
                    End If
                End If
            Else
                If ScanData.Length < 9 Then
                    Call clsMessageBox.ErrorMsg("Barcode is wrong.", "")
                    Exit Sub
                Else
                    If IsNumeric(ScanData.Substring(ScanData.Length - 8).Trim) = True Then
                        strCarton = ""
                        strPartNo = ScanData.Substring(0, ScanData.Length - 8).ToUpper
                        strQty = Val(ScanData.Substring(ScanData.Length - 8)).ToString.Trim
                    Else
                        Call clsMessageBox.ErrorMsg("Barcode is wrong.", "")
                        Exit Sub
                    End If
                End If
            End If
            ' A scan carries no receipt date, so the occur-date field goes to the server as 40
            ' spaces. The location comes from the combo, and the hold type from cboType.
            Call S_DefectHold(cboLocation.SelectedValue.ToString, "", strCarton, strPartNo, strQty, Me.cboType.Text)
        Catch oExcept As Exception
            Call clsMessageBox.ErrorMsg(oExcept)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Errors while setting the value are ignored, so a failed location scan leaves the combo as it
    ''' is.
    ''' </summary>
    Private Sub S_SetLocation(ByVal Location As String)
        Try
            cboLocation.SelectedValue = Location
        Catch oExcept As Exception
        End Try
    End Sub

    '------------------------------------------------------------------------------
    ' Procedure : S_StockSelect
    ' Purpose   : Location에 주차된 제품 List Select
    '------------------------------------------------------------------------------
    Private Sub S_StockSelect(ByVal asLocation As String)
        '리턴값을 받기위한 객체 생성
        Dim vParam As New ArrayList
        Dim vValue As New ArrayList
        Dim vsPgmId As String    'Stored Procedure명
        '프로시저 결과셋
        Dim lrtnDsSearch As New PELVAVIO_WebService.clsResultStruct

        Dim v_sCompany As String
        Dim v_sWareHouse As String
        Dim v_sLocation As String
        Dim v_sSearch As String
        Dim strCartonBox As String

        Try
            Cursor.Current = Cursors.WaitCursor
            treeViewList.Nodes.Clear()

            v_sCompany = ""
            v_sWareHouse = ""
            v_sLocation = ""
            v_sSearch = ""

            ' Each field is upper-cased and right-padded to 40 characters. The three fields form a
            ' 120-character @IN_DATA string whose positions line up only while each value is at
            ' most 40 characters long, because PadRight never truncates.
            v_sCompany = CType(G_COMPANY, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sWareHouse = CType(G_WAREHOUSE, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sLocation = CType(asLocation, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sSearch = v_sCompany & v_sWareHouse & v_sLocation
            'Variable 셋팅
            vsPgmId = "[dbo].[SP_P05010]"
            ' Parameter names and values are two parallel lists matched by position, so both Add
            ' sequences must keep the same order.
            vParam.Add("@IN_TYPE")          'Type
            vParam.Add("@IN_LANGUAGE")    '언어
            vParam.Add("@iN_IP")       'IP ADDRESS
            vParam.Add("@IN_USERID") '사용자ID
            vParam.Add("@IN_DATA")     '입력조건

            ' "S1" selects the stock list of the location; S_DefectHold and S_DefectDelete use the
            ' same procedure with "I1" and "D1".
            vValue.Add("S1")  '' 조회
            vValue.Add(G_LANGUAGE)  '' 언어설정
            vValue.Add(G_IP)  ''IP
            vValue.Add(G_USER_ID)  ''사용자ID
            vValue.Add(v_sSearch)  '' 조회조건
            'Webservice 호출
            lrtnDsSearch = WebClient.StoredProcedure(vsPgmId, vParam, vValue)
            'Data Set Clear
            Dim dtsSearch As New DataTable

            ' "E0000" is the only code treated as success. On any other code the message is shown
            ' and the tree stays empty, since it was cleared above.
            If lrtnDsSearch.Code = "E0000" Then
                dtsSearch = lrtnDsSearch.dtSet.Tables(0)
            Else
                Call clsMessageBox.ErrorMsg(lrtnDsSearch.Msg, lrtnDsSearch.Code)
                Exit Sub
            End If

            ' An empty result leaves the tree empty without any message.
            If dtsSearch.Rows.Count = 0 Then
                Exit Sub
            End If

            Dim i, j, k As Integer
            Dim oTopTreeData, oSubTreeData As treeViewData
            Dim oTopNode, oSubNode As TreeNode
            Dim strBarGbn As String
            Dim sObject As String


            strCartonBox = ""
            ' Rows of one carton must come back next to each other, because grouping only compares
            ' each row with the one before it. For a carton row ("C"), the inner loop starts at
            ' the same row and adds each following row with the same CARTONBOX as a child. At the
            ' first different carton it sets i = j - 1, so the outer Next resumes at that row. For
            ' example, rows (box A qty 5, box A qty 3, part X) give root A with two children and
            ' CartonQty 8, followed by a product root for X.
            For i = 0 To dtsSearch.Rows.Count - 1
                strBarGbn = dtsSearch.Rows(i)("BAR_GBN").ToString

                ' This one structure variable is reused for every row; all ten fields are
                ' reassigned on each pass, so no value carries over.
                oTopTreeData.NodeType = "ROOT"
                oTopTreeData.Location = dtsSearch.Rows(i)("LOCATION").ToString.Trim
                oTopTreeData.CartonBox = dtsSearch.Rows(i)("CARTONBOX").ToString.Trim
                oTopTreeData.PartNo = dtsSearch.Rows(i)("MPART_NO").ToString.Trim
                oTopTreeData.StockQty = dtsSearch.Rows(i)("TOTQTY").ToString.Trim
                oTopTreeData.CartonQty = ""
                oTopTreeData.OccurDt = dtsSearch.Rows(i)("OCCUR_DT").ToString.Trim
                oTopTreeData.BarGbn = dtsSearch.Rows(i)("BAR_GBN").ToString.Trim
                oTopTreeData.Def_Yn = dtsSearch.Rows(i)("DEF_YN").ToString.Trim
                oTopTreeData.MG_Gbn = dtsSearch.Rows(i)("MGGBN").ToString.Trim

                If strBarGbn = "C" Then
                    oTopNode = New TreeNode
                    ' Defective cartons are drawn red and others brown. Product roots below are
                    ' black, or red when defective.
                    If oTopTreeData.Def_Yn = "Y" Then
                        oTopNode.ForeColor = Color.Red
                    Else
                        oTopNode.ForeColor = Color.Brown
                    End If
                    strCartonBox = oTopTreeData.CartonBox
                    k = 0
                    ' Child rows are grouped only by CARTONBOX; their BAR_GBN is not checked.
                    For j = i To dtsSearch.Rows.Count - 1
                        oSubTreeData = New treeViewData
                        oSubTreeData.NodeType = "SUB"
                        oSubTreeData.Location = dtsSearch.Rows(j)("LOCATION").ToString.Trim
                        oSubTreeData.CartonBox = dtsSearch.Rows(j)("CARTONBOX").ToString.Trim
                        oSubTreeData.CartonQty = ""
                        oSubTreeData.PartNo = dtsSearch.Rows(j)("MPART_NO").ToString.Trim
                        oSubTreeData.StockQty = dtsSearch.Rows(j)("TOTQTY").ToString.Trim
                        oSubTreeData.OccurDt = dtsSearch.Rows(j)("OCCUR_DT").ToString.Trim
                        oSubTreeData.BarGbn = dtsSearch.Rows(j)("BAR_GBN").ToString.Trim
                        oSubTreeData.Def_Yn = dtsSearch.Rows(j)("DEF_YN").ToString.Trim
                        oSubTreeData.MG_Gbn = dtsSearch.Rows(j)("MGGBN").ToString.Trim

                        If strCartonBox = oSubTreeData.CartonBox Then
                            ' Child text is the quantity zero-padded to six digits followed by the
                            ' part, e.g. "[000005] ABC123".
                            sObject = "[" & oSubTreeData.StockQty.PadLeft(6, "0"c) & "] " & CStr(oSubTreeData.PartNo)
                            oSubNode = New TreeNode(sObject)
                            oSubNode.Tag = oSubTreeData
                            If oSubTreeData.Def_Yn = "Y" Then
                                oSubNode.ForeColor = Color.Red
                            End If
                            ' Val reads each quantity as a number, so a non-numeric quantity adds
                            ' 0 to the carton total.
                            k = CInt(k + Val(oSubTreeData.StockQty))
                            oTopNode.Nodes.Add(oSubNode)
                        Else
                            i = j - 1
                            Exit For
                        End If

                        ' Reaching the last row sets i to it, so the outer loop ends instead of
                        ' revisiting rows already grouped.
                        If j = dtsSearch.Rows.Count - 1 Then
                            i = j
                        End If
                    Next
                    ' OccurDt must have at least 8 characters. Characters 7-8, 5-6 and 3-4 are
                    ' shown in that order, so "12345678" becomes "[78-56-34]". A shorter value
                    ' throws, which ends the loop in the Catch with only part of the tree built.
                    sObject = "[" & oTopTreeData.OccurDt.Substring(6, 2) & "-" & oTopTreeData.OccurDt.Substring(4, 2) & "-" & oTopTreeData.OccurDt.Substring(2, 2) & "] " & CStr(oTopTreeData.CartonBox)
                    oTopNode.Text = sObject
                    ' The carton total is only stored in the Tag; the node text does not show it.
                    oTopTreeData.CartonQty = k.ToString
                    oTopNode.Tag = oTopTreeData
                Else
                    ' Product roots show the reordered date and the zero-padded quantity in one
                    ' bracket, e.g. "[78-56-34|000012] ABC123".
                    sObject = "[" & oTopTreeData.OccurDt.Substring(6, 2) & "-" & oTopTreeData.OccurDt.Substring(4, 2) & "-" & oTopTreeData.OccurDt.Substring(2, 2) & "|" & CStr(oTopTreeData.StockQty.PadLeft(6, "0"c)) & "] " & CStr(oTopTreeData.PartNo)
                    oTopNode = New TreeNode(sObject)
                    oTopNode.ForeColor = Color.Black
                    oTopNode.Tag = oTopTreeData
                    If oTopTreeData.Def_Yn = "Y" Then
                        oTopNode.ForeColor = Color.Red
                    End If
                End If
                treeViewList.Nodes.Add(oTopNode)
            Next

            ' The rebuilt tree starts with nothing selected, so Hold and Cancel require a fresh
            ' selection.
            treeViewList.SelectedNode = Nothing
        Catch oExcept As Exception
            Call clsMessageBox.ErrorMsg(oExcept)
            treeViewList.Focus()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub


    '------------------------------------------------------------------------------
    ' Procedure : S_DefectHold
    ' Purpose   : 불량처리
    '------------------------------------------------------------------------------
    Private Sub S_DefectHold(ByVal asLocation As String, ByVal asOccur_dt As String, ByVal asCartonbox As String, ByVal asPartNo As String, ByVal asQty As String, ByVal asMG_Gbn As String)
        '리턴값을 받기위한 객체 생성
        Dim vParam As New ArrayList
        Dim vValue As New ArrayList
        Dim vsPgmId As String    'Stored Procedure명
        '프로시저 결과셋
        Dim lrtnDsSearch As New PELVAVIO_WebService.clsResultStruct

        Dim v_sCompany As String
        Dim v_sWareHouse As String
        Dim v_sLocation As String
        Dim v_sOccur_dt As String
        Dim v_sCARTONBOX As String
        Dim v_sPartNo As String
        Dim v_sQty As String
        Dim v_sSearch As String
        Dim v_smgGbn As String
        Try
            Cursor.Current = Cursors.WaitCursor

            v_sCompany = ""
            v_sWareHouse = ""
            v_sLocation = ""
            v_sOccur_dt = ""
            v_sCARTONBOX = ""
            v_sPartNo = ""
            v_sQty = ""
            v_sSearch = ""
            v_smgGbn = ""

            ' Eight fields of 40 characters make a 320-character string in this order: company,
            ' warehouse, location, occur date, carton, part, quantity, hold type. S_DefectDelete
            ' builds the same layout.
            v_sCompany = CType(G_COMPANY, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sWareHouse = CType(G_WAREHOUSE, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sLocation = CType(asLocation, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sOccur_dt = CType(asOccur_dt, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sCARTONBOX = CType(asCartonbox, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sPartNo = CType(asPartNo, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sQty = CType(asQty, String).ToUpper.PadRight(40, CType(" ", Char))
            v_smgGbn = CType(asMG_Gbn, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sSearch = v_sCompany & v_sWareHouse & v_sLocation & v_sOccur_dt & v_sCARTONBOX & v_sPartNo & v_sQty & v_smgGbn

            'Variable 셋팅
            vsPgmId = "[dbo].[SP_P05010]"
            vParam.Add("@IN_TYPE")          'Type
            vParam.Add("@IN_LANGUAGE")    '언어
            vParam.Add("@iN_IP")       'IP ADDRESS
            vParam.Add("@IN_USERID") '사용자ID
            vParam.Add("@IN_DATA")     '입력조건

            ' "I1" asks the procedure to mark the given stock as defective.
            vValue.Add("I1")  '' 입력
            vValue.Add(G_LANGUAGE)  '' 언어설정
            vValue.Add(G_IP)  ''IP
            vValue.Add(G_USER_ID)  ''사용자ID
            vValue.Add(v_sSearch)  '' 조회조건
            'Webservice 호출
            lrtnDsSearch = WebClient.StoredProcedure(vsPgmId, vParam, vValue)
            'Data Set Clear
            Dim dtsSearch As New DataTable

            ' On success the tree is rebuilt for the location still selected in the combo, which
            ' also clears the node selection.
            If lrtnDsSearch.Code = "E0000" Then
                Call clsMessageBox.InfoMsg("Completed.")
                Call S_StockSelect(cboLocation.SelectedValue.ToString)
            Else
                Call clsMessageBox.ErrorMsg(lrtnDsSearch.Msg, lrtnDsSearch.Code)
                Exit Sub
            End If


        Catch oExcept As Exception
            Call clsMessageBox.ErrorMsg(oExcept)
            treeViewList.Focus()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '------------------------------------------------------------------------------
    ' Procedure : S_DefectDelete
    ' Purpose   : 불량해제
    '------------------------------------------------------------------------------
    Private Sub S_DefectDelete(ByVal asLocation As String, ByVal asOccur_dt As String, ByVal asCartonbox As String, ByVal asPartNo As String, ByVal asQty As String, ByVal asMG_Gbn As String)
        '리턴값을 받기위한 객체 생성
        Dim vParam As New ArrayList
        Dim vValue As New ArrayList
        Dim vsPgmId As String    'Stored Procedure명
        '프로시저 결과셋
        Dim lrtnDsSearch As New PELVAVIO_WebService.clsResultStruct

        Dim v_sCompany As String
        Dim v_sWareHouse As String
        Dim v_sLocation As String
        Dim v_sOccur_dt As String
        Dim v_sCARTONBOX As String
        Dim v_sPartNo As String
        Dim v_sQty As String
        Dim v_sSearch As String
        Dim v_smgGbn As String

        Try
            Cursor.Current = Cursors.WaitCursor

            v_sCompany = ""
            v_sWareHouse = ""
            v_sLocation = ""
            v_sOccur_dt = ""
            v_sCARTONBOX = ""
            v_sPartNo = ""
            v_sQty = ""
            v_sSearch = ""
            v_smgGbn = ""

            v_sCompany = CType(G_COMPANY, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sWareHouse = CType(G_WAREHOUSE, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sLocation = CType(asLocation, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sOccur_dt = CType(asOccur_dt, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sCARTONBOX = CType(asCartonbox, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sPartNo = CType(asPartNo, String).ToUpper.PadRight(40, CType(" ", Char))
            v_sQty = CType(asQty, String).ToUpper.PadRight(40, CType(" ", Char))
            ' The last field is the MG_Gbn passed by btnCancel_Click, taken from the node.
            v_smgGbn = CType(asMG_Gbn, String).ToUpper.PadRight(40, CType(" ", Char))

            v_sSearch = v_sCompany & v_sWareHouse & v_sLocation & v_sOccur_dt & v_sCARTONBOX & v_sPartNo & v_sQty & v_smgGbn
            'Variable 셋팅
            vsPgmId = "[dbo].[SP_P05010]"
            vParam.Add("@IN_TYPE")          'Type
            vParam.Add("@IN_LANGUAGE")    '언어
            vParam.Add("@iN_IP")       'IP ADDRESS
            vParam.Add("@IN_USERID") '사용자ID
            vParam.Add("@IN_DATA")     '입력조건

            ' "D1" asks the procedure to clear the defect mark; apart from this code, the request
            ' is built exactly as in S_DefectHold.
            vValue.Add("D1")  '' 해제
            vValue.Add(G_LANGUAGE)  '' 언어설정
            vValue.Add(G_IP)  ''IP
            vValue.Add(G_USER_ID)  ''사용자ID
            vValue.Add(v_sSearch)  '' 조회조건 
            'Webservice 호출
            lrtnDsSearch = WebClient.StoredProcedure(vsPgmId, vParam, vValue)
            'Data Set Clear
            Dim dtsSearch As New DataTable

            ' The success path matches S_DefectHold: a "Completed." message, then a re-query of
            ' the selected location.
            If lrtnDsSearch.Code = "E0000" Then
                Call clsMessageBox.InfoMsg("Completed.")
                Call S_StockSelect(cboLocation.SelectedValue.ToString)
            Else
                Call clsMessageBox.ErrorMsg(lrtnDsSearch.Msg, lrtnDsSearch.Code)
                Exit Sub
            End If


        Catch oExcept As Exception
            Call clsMessageBox.ErrorMsg(oExcept)
            treeViewList.Focus()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub treeViewList_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeViewList.AfterSelect
        Dim oNode As TreeNode
        Dim oData As treeViewData
        Dim oDataS As treeViewData

        Try
            ' Every node gets a treeViewData Tag when S_StockSelect builds the tree, so this cast
            ' expects such a Tag.
            oDataS = DirectCast(e.Node.Tag, treeViewData)
            If oDataS.NodeType = "SUB" Then
                ' The handler is detached while the selection moves to the parent, so that second
                ' selection does not re-enter this method. As a result, only root nodes stay
                ' selected.
                RemoveHandler treeViewList.AfterSelect, AddressOf treeViewList_AfterSelect
                treeViewList.SelectedNode = e.Node.Parent
                AddHandler treeViewList.AfterSelect, AddressOf treeViewList_AfterSelect
            End If
            ' Only top-level nodes are reset to white. That is enough, because the yellow
            ' highlight is only ever applied to a root.
            For Each oNode In treeViewList.Nodes
                oNode.BackColor = Color.White
            Next
            treeViewList.SelectedNode.BackColor = Color.Yellow
            oData = CType(treeViewList.SelectedNode.Tag, treeViewData)

        Catch oExcept As Exception
            Call clsMessageBox.ErrorMsg(oExcept)
            treeViewList.Focus()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

End Class
