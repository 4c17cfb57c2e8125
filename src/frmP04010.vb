''' <summary>
''' Shows the stock at one location as a two-level tree and lets the user change or delete the
''' selected entry. A location picked in the combo box, or scanned as a four-character code, leads
''' to S_StockSelect. That method packs fixed-width fields into one string and calls the stored
''' procedure in mode S1. It then adds a root node for each loose part and a carton root that groups
''' consecutive rows sharing a carton box. Selecting a node fills or locks the edit boxes. Change
''' (I1) and delete (D1) pack the selected node's Tag data, call the same procedure, and on success
''' reload the tree for the current combo value.
''' </summary>
Public Class frmP04010
    Inherits ScanBase
    ''' <summary>
    ''' Snapshot of one result row, stored in a node's Tag. NodeType is "ROOT" or "SUB", and
    ''' CartonQty is filled only for carton roots. Being a Structure, each Tag assignment boxes a
    ''' copy, so reusing one variable across loop iterations leaves earlier nodes' data intact.
    ''' </summary>
    Private Structure treeViewData
        Public NodeType As String
        Public Location As String
        Public CartonBox As String
        Public PartNo As String
        Public StockQty As String
        Public CartonQty As String
        Public OccurDt As String
        Public BarGbn As String
        Public Def_Yn As String
        Public MG_Gbn As String
    End Structure
    ''' <summary>
    ''' S_INIT_FORM must run after InitializeComponent because it fills controls that
    ''' InitializeComponent creates.
    ''' </summary>
    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        Call S_INIT_FORM()

    End Sub


    ' 검색
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Vaildation Check
        If cboLocation.SelectedIndex = -1 Then
            ' A search needs a location; otherwise SelectedValue would be Nothing when passed on.
            clsMessageBox.ErrorMsg("Select the location.", "")
            Exit Sub
        End If

        ' 데이타 검색
        Call S_StockSelect(cboLocation.SelectedValue)
    End Sub

    ' 초기화
    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        ' Clearing the tree explicitly also covers the case where the index is already -1 and no
        ' change event fires.
        cboLocation.SelectedIndex = -1

        Me.treeViewList.Nodes.Clear()
        Me.txtChangePartNo.Text = ""
        Me.txtChangeQty.Text = ""
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        Call Me.S_StockChange()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Call Me.S_StockDelete()
    End Sub

    Private Sub cboLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLocation.SelectedIndexChanged
        ' Any location change drops the old tree, so change and delete cannot act on stock listed
        ' for a different location.
        Me.treeViewList.Nodes.Clear()
    End Sub

    Private Sub txtChangePartNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChangePartNo.TextChanged
        ' Assigning Text resets the caret, so its position is saved and restored after
        ' upper-casing.
        Dim Selection As Integer = Me.txtChangePartNo.SelectionStart
        Me.txtChangePartNo.Text = Me.txtChangePartNo.Text.ToUpper
        Me.txtChangePartNo.Select(Selection, 0)
    End Sub

    Private Sub treeViewList_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeViewList.AfterSelect
        Dim u_treeData As New treeViewData

        Try
            u_treeData = DirectCast(e.Node.Tag, treeViewData)

            ' Child Node가 선택이 될 경우 Parent Node로 변경한다.
            If u_treeData.NodeType = "SUB" Then
                ' The handler is detached so that moving the selection to the parent does not
                ' re-enter this method; the rest of this call then works on the parent.
                RemoveHandler treeViewList.AfterSelect, AddressOf treeViewList_AfterSelect

                ' Set Node
                treeViewList.SelectedNode = e.Node.Parent

                ' Selected Event
                AddHandler treeViewList.AfterSelect, AddressOf treeViewList_AfterSelect
            End If

            ' TreeNode 색상 원위치
            For Each tn As TreeNode In treeViewList.Nodes
                ' The tree has only two levels, so resetting roots and their children clears every
                ' earlier highlight.
                tn.BackColor = Color.White
                For Each snode As TreeNode In tn.Nodes
                    snode.BackColor = Color.White
                Next
            Next

            ' Read from SelectedNode rather than e.Node because a child selection was redirected
            ' to its parent above.
            u_treeData = CType(treeViewList.SelectedNode.Tag, treeViewData)

            ' Set Tag Value
            If u_treeData.NodeType = "ROOT" AndAlso u_treeData.BarGbn = "C" Then
                ' 부모전체 선택 시 Text하단 Control 잠금
                txtChangePartNo.Text = ""
                ' A carton root has no single part or quantity to edit, so the editors are emptied
                ' and disabled.
                txtChangeQty.Text = ""

                txtChangePartNo.Enabled = False
                txtChangeQty.Enabled = False
            Else
                ' Only loose-part roots reach here, because child selections were moved to their
                ' carton root.
                txtChangePartNo.Text = u_treeData.PartNo
                txtChangeQty.Text = u_treeData.StockQty

                txtChangePartNo.Enabled = True
                txtChangeQty.Enabled = True
            End If

            treeViewList.SelectedNode.BackColor = Color.Yellow

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            treeViewList.Focus()
        Finally
            ' Restores the cursor after both success and failure.
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
    Private Sub S_INIT_FORM()
        Try
            treeViewList.Nodes.Clear()
            txtChangePartNo.Text = ""
            txtChangeQty.Text = ""

            '****************************************************
            ' Locate Conbo
            '****************************************************
            '데이타 검색
            Dim udt_Table As New DataTable
            ' The location table's LOCATION column serves as both the display text and the value
            ' later sent to the procedure.
            udt_Table = GF_GET_LOCATION()

            cboLocation.DataSource = udt_Table
            cboLocation.DisplayMember = "LOCATION"
            cboLocation.ValueMember = "LOCATION"

            ' Nothing is preselected, so the user must pick a location or scan one.
            cboLocation.SelectedIndex = -1

        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Sub ScanEvent(ByVal ScanData As String)
        Try
            ' Scans are ignored unless ActiveForm compares equal to "frmMain".
            If ActiveForm <> "frmMain" Then
                Exit Sub
            End If
            ' Only four-character scans are treated as location codes; any other length is
            ' ignored.
            If ScanData.Length = 4 Then
                S_SetLocation(ScanData)
                ' If no combo item ends up selected, btnSearch_Click rejects the search with its
                ' usual message.
                btnSearch_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
    Private Sub S_SetLocation(ByVal Location As String)
        Try
            ' Exceptions from the assignment are swallowed, so a bad scan never raises an error
            ' here.
            cboLocation.SelectedValue = Location
        Catch ex As Exception
        End Try
    End Sub
    '****************************************************
    ' 재고 검색
    '****************************************************
    Private Sub S_StockSelect(ByVal asLocation As String)
        Dim alProParam As New ArrayList
        Dim alParamValue As New ArrayList
        Dim udt_Result As New PELVAVIO_WebService.clsResultStruct
        Dim spName As String
        Try
            ' The tree and editors are cleared first, so every early exit below leaves an empty
            ' view.
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            treeViewList.Nodes.Clear()
            txtChangePartNo.Text = ""
            txtChangeQty.Text = ""

            Dim si_Company As String = ""
            Dim si_WareHouse As String = ""
            Dim si_Location As String = ""
            Dim si_Data As String = ""

            ' Each field is upper-cased and right-padded to 40 characters so the procedure can
            ' slice IN_DATA by position; for example, location "A101" becomes "A101" plus 36
            ' spaces, giving 120 characters in all. PadRight never truncates, so a field longer
            ' than 40 characters shifts every field after it.
            si_Company = G_COMPANY.ToUpper.PadRight(40, " ")
            si_WareHouse = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            si_Location = asLocation.ToUpper.PadRight(40, " ")

            si_Data = si_Company & si_WareHouse & si_Location

            ' StoredProcedure 정의
            spName = "[dbo].[SP_P04010]"

            ' 파라미터 설정
            alProParam.Add("@IN_TYPE")
            ' Names and values are parallel lists matched by position, so both must be kept in the
            ' same order.
            alProParam.Add("@IN_LANGUAGE")
            alProParam.Add("@iN_IP")
            alProParam.Add("@IN_USERID")
            alProParam.Add("@IN_DATA")

            ' 해당 파라미터에 들어갈 값 설정
            alParamValue.Add("S1")
            alParamValue.Add(G_LANGUAGE)
            alParamValue.Add(G_IP)
            alParamValue.Add(G_USER_ID)
            alParamValue.Add(si_Data)

            ' 결과 설정 및 프로시져 호출
            udt_Result = WebClient.StoredProcedure(spName, alProParam, alParamValue)

            ' 결과값을 DataTable변환
            Dim udt_RtnTable As New DataTable
            ' "E0000" is the success code; any other code shows the returned message and leaves
            ' the tree empty.
            If udt_Result.Code = "E0000" Then
                udt_RtnTable = udt_Result.dtSet.Tables(0)
            Else
                clsMessageBox.ErrorMsg(udt_Result.Msg, udt_Result.Code)
                Exit Sub
            End If

            If udt_RtnTable.Rows.Count = 0 Then
                Exit Sub
            End If

            ' A carton row consumes the following rows of the same carton, and the inner loop
            ' advances ai_Cnt past them. For example, rows 0 to 2 in carton X and row 3 in carton
            ' Y give one X root with three children; the mismatch at row 3 sets ai_Cnt to 2, and
            ' the outer Next moves on to 3. Grouping therefore depends on rows of one carton
            ' arriving consecutively.
            Dim v_BarGbn As String
            Dim v_NodeText As String
            Dim ai_Cnt As Integer = 0
            Dim e_Node As TreeNode
            Dim u_F_TreeData As New treeViewData
            Dim u_S_TreeData As New treeViewData
            Dim e_ChildNode As TreeNode

            Dim as_TmpCartonBox As String = ""
            For ai_Cnt = 0 To udt_RtnTable.Rows.Count - 1
                ' Parent Node Insert
                v_BarGbn = udt_RtnTable.Rows(ai_Cnt)("BAR_GBN").ToString
                With u_F_TreeData
                    .NodeType = "ROOT"
                    .Location = udt_RtnTable.Rows(ai_Cnt)("LOCATION").ToString.Trim
                    .CartonBox = udt_RtnTable.Rows(ai_Cnt)("CARTONBOX").ToString.Trim
                    .PartNo = udt_RtnTable.Rows(ai_Cnt)("MPART_NO").ToString.Trim
                    .StockQty = udt_RtnTable.Rows(ai_Cnt)("TOTQTY").ToString.Trim
                    .CartonQty = ""
                    .OccurDt = udt_RtnTable.Rows(ai_Cnt)("OCCUR_DT").ToString.Trim
                    .BarGbn = udt_RtnTable.Rows(ai_Cnt)("BAR_GBN").ToString.Trim
                    .Def_Yn = udt_RtnTable.Rows(ai_Cnt)("DEF_YN").ToString.Trim
                    .MG_Gbn = udt_RtnTable.Rows(ai_Cnt)("MGGBN").ToString.Trim
                End With

                ' Parent Node가 Carton일 경우
                If v_BarGbn = "C" Then
                    ' Parent Node Insert
                    e_Node = New TreeNode()
                    ' Carton roots are brown, so they stand apart from black loose parts.
                    e_Node.ForeColor = Color.Brown

                    ' Carton Data temp Set
                    as_TmpCartonBox = u_F_TreeData.CartonBox
                    ' Running total of child quantities, stored afterwards as the root's
                    ' CartonQty.
                    Dim av_CartonQty As Integer = 0
                    ' for문 시작 인덱스 설정 및 Child Node 생성
                    For loopCnt As Integer = ai_Cnt To udt_RtnTable.Rows.Count - 1
                        ' Child Node Data Set
                        With u_S_TreeData
                            ' The inner loop starts at the carton row itself, so that row also
                            ' becomes the first child.
                            .NodeType = "SUB"
                            .Location = udt_RtnTable.Rows(loopCnt)("LOCATION").ToString.Trim
                            .CartonBox = udt_RtnTable.Rows(loopCnt)("CARTONBOX").ToString.Trim
                            .CartonQty = ""
                            .PartNo = udt_RtnTable.Rows(loopCnt)("MPART_NO").ToString.Trim
                            .StockQty = udt_RtnTable.Rows(loopCnt)("TOTQTY").ToString.Trim
                            .OccurDt = udt_RtnTable.Rows(loopCnt)("OCCUR_DT").ToString.Trim
                            .BarGbn = udt_RtnTable.Rows(loopCnt)("BAR_GBN").ToString.Trim
                            .Def_Yn = udt_RtnTable.Rows(loopCnt)("DEF_YN").ToString.Trim
                            .MG_Gbn = udt_RtnTable.Rows(loopCnt)("MGGBN").ToString.Trim
                        End With

                        ' 이전 Carton Node와 carton이 같다면
                        If as_TmpCartonBox = u_S_TreeData.CartonBox Then
                            ' Child Node Text Set
                            v_NodeText = "[" & u_S_TreeData.StockQty.PadLeft(6, "0"c) & "] " & u_S_TreeData.PartNo
                            e_ChildNode = New TreeNode(v_NodeText)
                            e_ChildNode.Tag = u_S_TreeData

                            ' Defect Carton 처리
                            If u_S_TreeData.Def_Yn = "Y" Then
                                e_ChildNode.ForeColor = Color.Red
                            End If

                            ' Sum Qty
                            av_CartonQty += Val(u_S_TreeData.StockQty)

                            ' Current Node Add
                            e_Node.Nodes.Add(e_ChildNode)
                        Else
                            ' The row that starts the next group is set one back, so the outer
                            ' loop's Next lands on it.
                            ai_Cnt = loopCnt - 1
                            Exit For
                        End If

                        If loopCnt = udt_RtnTable.Rows.Count - 1 Then
                            ' When the last row is consumed, the outer counter is set to it so the
                            ' outer loop ends after this node.
                            ai_Cnt = loopCnt
                        End If
                    Next

                    ' Parent Node Text Set
                    v_NodeText = "[" & u_F_TreeData.OccurDt.Substring(6, 2) & "-" & _
                                       u_F_TreeData.OccurDt.Substring(4, 2) & "-" & _
                                       u_F_TreeData.OccurDt.Substring(2, 2) & "] " & _
                                       u_F_TreeData.CartonBox
                    e_Node.Text = v_NodeText
                    ' The quantity is set before the Tag assignment because the Tag holds a boxed
                    ' copy that later changes would not reach.
                    u_F_TreeData.CartonQty = av_CartonQty.ToString
                    e_Node.Tag = u_F_TreeData
                Else
                    ' Part Data Set
                    v_NodeText = "[" & u_F_TreeData.OccurDt.Substring(6, 2) & "-" & _
                                       u_F_TreeData.OccurDt.Substring(4, 2) & "-" & _
                                       u_F_TreeData.OccurDt.Substring(2, 2) & "|" & _
                                       u_F_TreeData.StockQty.PadLeft(6, "0"c) & "] " & _
                                       u_F_TreeData.PartNo

                    e_Node = New TreeNode(v_NodeText)
                    e_Node.ForeColor = Color.Black
                    e_Node.Tag = u_F_TreeData

                    ' Defect Part 처리
                    If u_F_TreeData.Def_Yn = "Y" Then
                        ' Defect rows are drawn in red, both as loose parts and as carton
                        ' children.
                        e_Node.ForeColor = Color.Red
                    End If
                End If
                treeViewList.Nodes.Add(e_Node)
            Next
            ' Nothing is selected after loading, so the editors stay empty until the user picks a
            ' node.
            treeViewList.SelectedNode = Nothing

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            treeViewList.Focus()
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
    '****************************************************
    ' 재고 수정(삭제후 재등록)
    '****************************************************
    Private Sub S_StockChange()
        Dim alProParam As New ArrayList
        Dim alParamValue As New ArrayList
        Dim udt_Result As New PELVAVIO_WebService.clsResultStruct
        Dim spName As String
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Dim u_treeData As New treeViewData
            ' With no selection this returns silently, unlike delete, which shows a message.
            If treeViewList.SelectedNode Is Nothing Then
                Exit Sub
            End If
            ' A selected carton root leaves the editors empty and disabled, so a change on a
            ' carton stops here.
            If txtChangePartNo.Text.Trim.Length = 0 Then
                clsMessageBox.ErrorMsg("Please enter the Part Number", "")
                Exit Sub
            End If
            If txtChangeQty.Text.Trim.Length = 0 Then
                clsMessageBox.ErrorMsg("Please enter the quantity.", "")
                Exit Sub
            End If
            ' IsNumeric also accepts forms such as "1.5" or "-3", which are passed on as typed.
            If IsNumeric(txtChangeQty.Text.Trim) = False Then
                clsMessageBox.ErrorMsg("Only numbers can be input.", "")
                Exit Sub
            End If

            If clsMessageBox.QuestionMsg("Would you like to change?") <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            ' Because of the redirect in AfterSelect, this is always a root node's data.
            u_treeData = CType(treeViewList.SelectedNode.Tag, treeViewData)

            ' 데이터 설정
            Dim i_Company As String = ""
            Dim i_Warehouse As String = ""
            Dim i_Location As String = ""
            Dim i_OccurDt As String = ""
            Dim i_MGGbn As String = ""
            Dim i_PartNo As String = ""
            Dim i_StockQty As String = ""
            Dim i_PartNoNew As String = ""
            Dim i_StockQtyNew As String = ""
            Dim i_Data As String = ""

            ' Nine 40-character fields make 360 characters: the seven identifying values of the
            ' current row, then the new part number and the new quantity.
            i_Company = G_COMPANY.ToUpper.PadRight(40, " ")
            i_Warehouse = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            i_Location = u_treeData.Location.ToUpper.PadRight(40, " ")
            i_OccurDt = u_treeData.OccurDt.ToUpper.PadRight(40, " ")
            i_MGGbn = u_treeData.MG_Gbn.ToUpper.PadRight(40, " ")
            i_PartNo = u_treeData.PartNo.ToUpper.PadRight(40, " ")
            i_StockQty = u_treeData.StockQty.ToUpper.PadRight(40, " ")

            i_PartNoNew = txtChangePartNo.Text.Trim.ToUpper.PadRight(40, " ")
            i_StockQtyNew = txtChangeQty.Text.Trim.ToUpper.PadRight(40, " ")

            i_Data = i_Company & i_Warehouse & i_Location & i_OccurDt & i_MGGbn & i_PartNo & i_StockQty & i_PartNoNew & i_StockQtyNew

            ' StoredProcedure 정의
            spName = "[dbo].[SP_P04010]"

            ' 파라미터 설정
            alProParam.Add("@IN_TYPE")
            alProParam.Add("@IN_LANGUAGE")
            alProParam.Add("@iN_IP")
            alProParam.Add("@IN_USERID")
            alProParam.Add("@IN_DATA")

            ' 해당 파라미터에 들어갈 값 설정
            alParamValue.Add("I1")
            alParamValue.Add(G_LANGUAGE)
            alParamValue.Add(G_IP)
            alParamValue.Add(G_USER_ID)
            alParamValue.Add(i_Data)
            ' 결과 설정 및 프로시져 호출
            udt_Result = WebClient.StoredProcedure(spName, alProParam, alParamValue)

            Dim udt_RtnTable As New DataTable
            If udt_Result.Code = "E0000" Then
                ' Reloading rebuilds every node, which also discards the current selection and the
                ' editor contents.
                clsMessageBox.InfoMsg("Completed.")

                ' Part No가 변경 될 수 있기 때문에 전체 재등록
                Call S_StockSelect(cboLocation.SelectedValue.ToString)
            Else
                clsMessageBox.ErrorMsg(udt_Result.Msg, udt_Result.Code)
                Exit Sub
            End If
        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            treeViewList.Focus()
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
    '****************************************************
    ' 재고 삭제
    '****************************************************
    Private Sub S_StockDelete()
        Dim alProParam As New ArrayList
        Dim alParamValue As New ArrayList
        Dim udt_Result As New PELVAVIO_WebService.clsResultStruct
        Dim spName As String
        Try

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Dim u_treeData As New treeViewData
            ' Delete acts on the selected root, which for a carton is the whole carton node rather
            ' than one child.
            If treeViewList.SelectedNode Is Nothing Then
                clsMessageBox.ErrorMsg("Select the Part Number", "")
                Exit Sub
            End If

            ' Nothing is sent unless the user answers Yes.
            If clsMessageBox.QuestionMsg("Would you like delete?") <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            u_treeData = CType(treeViewList.SelectedNode.Tag, treeViewData)

            ' 데이터 설정
            Dim i_Company As String = ""
            Dim i_Warehouse As String = ""
            Dim i_Location As String = ""
            Dim i_OccurDt As String = ""
            Dim i_MGGbn As String = ""
            Dim i_PartNo As String = ""
            Dim i_StockQty As String = ""
            Dim i_Data As String = ""

            ' Same 40-character layout as in S_StockChange, without the two new-value fields,
            ' giving 280 characters.
            i_Company = G_COMPANY.ToUpper.PadRight(40, " ")
            i_Warehouse = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            i_Location = u_treeData.Location.ToUpper.PadRight(40, " ")
            i_OccurDt = u_treeData.OccurDt.ToUpper.PadRight(40, " ")
            i_MGGbn = u_treeData.MG_Gbn.ToUpper.PadRight(40, " ")
            i_PartNo = u_treeData.PartNo.ToUpper.PadRight(40, " ")
            i_StockQty = u_treeData.StockQty.ToUpper.PadRight(40, " ")

            i_Data = i_Company & i_Warehouse & i_Location & i_OccurDt & i_MGGbn & i_PartNo & i_StockQty

            ' StoredProcedure 정의
            spName = "[dbo].[SP_P04010]"

            ' 파라미터 설정
            alProParam.Add("@IN_TYPE")
            alProParam.Add("@IN_LANGUAGE")
            alProParam.Add("@iN_IP")
            alProParam.Add("@IN_USERID")
            alProParam.Add("@IN_DATA")

            ' 해당 파라미터에 들어갈 값 설정
            alParamValue.Add("D1")
            alParamValue.Add(G_LANGUAGE)
            alParamValue.Add(G_IP)
            alParamValue.Add(G_USER_ID)
            alParamValue.Add(i_Data)
            ' 결과 설정 및 프로시져 호출
            udt_Result = WebClient.StoredProcedure(spName, alProParam, alParamValue)

            Dim udt_RtnTable As New DataTable
            If udt_Result.Code = "E0000" Then
                clsMessageBox.InfoMsg("Completed.")

                ' The tree is reloaded from the server so the deleted entry disappears, using the
                ' location still selected in the combo.
                Call S_StockSelect(cboLocation.SelectedValue.ToString)
            Else
                clsMessageBox.ErrorMsg(udt_Result.Msg, udt_Result.Code)
                Exit Sub
            End If
        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            treeViewList.Focus()
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

End Class
