''' <summary>
''' Looks up the stock of one part number through a stored procedure called over a web service,
''' lists each returned row as a tree node, and lets the user pick a row and confirm a quantity to
''' issue. S_StockSelect fills the tree and stores each row's fields in a treeViewData value on the
''' node's Tag. Selecting a node highlights it and copies its stock into the quantity box.
''' btnSave_Click checks the typed quantity against that stored row, and on confirmation copies the
''' row into the public m fields and closes the form. The caller reads mResult after closing: "OK"
''' from Save, "NG" from the menu item, and unchanged if the form closes any other way.
''' </summary>
Public Class frmSearch

#Region " Windows 양식 디자이너에서 생성한 코드입니다. "

    Public Sub New()
        MyBase.New()

        'Windows 양식 디자이너 생성자를 호출합니다.
        InitializeComponent()

        '생성자 코드 위치
        S_INIT_FORM()
    End Sub
#End Region

#Region "변수선언"
    '<결과값 부모폼 전달>
    Public mResult    As String   '함수 리턴값 처리
    ''' <summary>
    ''' These fields are filled together, from the selected node's data, only when an issue is
    ''' confirmed in btnSave_Click; otherwise they keep their earlier values.
    ''' </summary>
    Public mLocation  As String   'Location
    Public mPartNo    As String   'PartNo
    Public mQty       As String   '수량
    Public mMG_Gbn    As String   '원칙관리 : 'xxxx' , RFID : '' , ETC
    Public mOccurDt   As String
#End Region

    ''' <summary>
    ''' Being a structure, each assignment to a node's Tag boxes its own copy, so reusing one loData
    ''' variable across the fill loop does not make nodes share data.
    ''' </summary>
    Private Structure treeViewData
        Dim NodeType As String    'TreeNode Type
        Dim Location As String    'Location
        Dim CartonBox As String   'CartonBox
        Dim PartNo As String      'PartNo
        Dim StockQty As String    'StockQty
        Dim OccurDt As String     'OccurDt
        Dim BarGbn As String      '바코드 생성 : 'N', 'U', 'P' , 박스생성 : 'C', RFID : 'R'
        Dim Def_Yn As String      'Default 여부 : 'Y' , ''
        Dim MG_Gbn As String      '원칙관리 : 'xxxx' , RFID : '' , ETC
    End Structure


#Region "EVENT 프로시져"

    Private Sub frmSearch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Records this form's name in a shared module variable each time it becomes active.
        modVariable.ActiveForm = Me.Name
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' An empty or blank part number never reaches the query, and the trimmed text is what gets
        ' sent.
        If txtPartNo.Text.Trim.Length = 0 Then
            ErrorMsg("Please enter the Part Number", "")
            Exit Sub
        End If

        '조회
        S_StockSelect(txtPartNo.Text.Trim)
    End Sub

    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        Try
            txtPartNo.Text = ""
            txtQty.Text = ""

            ' Clearing the nodes also drops the selection, so Save returns early until a new
            ' search is made and a row picked.
            treeViewList.Nodes.Clear()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Only mResult is set here; the other result fields are left as they were.
        mResult = "NG"
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim loData As New treeViewData


        Try
            ' With no row picked, Save returns without any message.
            If treeViewList.SelectedNode Is Nothing Then Exit Sub

            If txtQty.Text.Trim.Length = 0 Then
                ErrorMsg("Please enter the quantity.", "")
                Exit Sub
            End If

            '( 수량 숫자만 입력가능 )
            If Not IsNumeric(txtQty.Text.Trim) Then
                ErrorMsg("Only numbers can be input.", "")
                Exit Sub
            End If

            ' Unboxes a copy of the row data stored by S_StockSelect.
            loData = treeViewList.SelectedNode.Tag

            ' Carton-box rows (BarGbn "C", shown in brown) can't be issued from this form.
            If loData.BarGbn = "C" Then
                ErrorMsg("Part Number is included in the carton box.", "")
                Exit Sub
            End If

            ' Values are compared as numbers, and an amount equal to stock is allowed. With stock
            ' "600", 600 passes and 700 is refused. CDbl reads "1,000" whole, where Val stops at
            ' the comma.
            If Val(loData.StockQty) < CDbl(txtQty.Text.Trim) Then
                ErrorMsg("Can not exceed the quantity in stock.", "")
                Exit Sub
            End If

            ' Any answer other than Yes leaves the form open with nothing stored.
            If QuestionMsg("Would you like to issue?") = Windows.Forms.DialogResult.Yes Then
                mResult = "OK"
                mLocation = loData.Location
                mPartNo = loData.PartNo
                ' The quantity is handed back as the trimmed text, not as a number.
                mQty = txtQty.Text.Trim
                mMG_Gbn = loData.MG_Gbn
                mOccurDt = loData.OccurDt

                Me.Close()
            End If

        Catch ex As Exception
            ErrorMsg(ex)
        End Try
    End Sub

    Private Sub txtPartNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartNo.TextChanged
        Dim intCur As Integer

        ' Assigning Text moves the caret, so its position is saved first and restored after
        ' upper-casing.
        intCur = txtPartNo.SelectionStart
        txtPartNo.Text = txtPartNo.Text.ToUpper
        txtPartNo.Select(intCur, 0)

    End Sub

    Private Sub treeViewList_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeViewList.AfterSelect
        Dim loData As New treeViewData
        Dim loNode As TreeNode

        Try
            '이전 선택 BackColor원복
            For Each loNode In treeViewList.Nodes
                loNode.BackColor = Color.White
            Next


            treeViewList.SelectedNode.BackColor = Color.Yellow

            loData = treeViewList.SelectedNode.Tag

            ' Prefills the full stock, which passes the stock check in Save because an equal
            ' amount is allowed.
            txtQty.Text = loData.StockQty
        Catch ex As Exception
            ErrorMsg(ex)
        End Try
    End Sub

    Private Sub S_INIT_FORM()
        Try
            ' Initialize
            txtPartNo.Text = ""
            txtQty.Text = ""

            treeViewList.Nodes.Clear()

            txtPartNo.Focus()

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Functions"
    Private Sub S_StockSelect(ByVal asPartNo As String)
        Dim ls_sql_name As New ArrayList
        Dim ls_sql_param As New ArrayList
        Dim ls_proc_name As String
        Dim rs_e As New PELVAVIO_WebService.clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim dt As DataTable
            Dim i As Integer
            Dim lsCompanyCode As String
            Dim lsWareHouseCode As String
            Dim lsPartNo As String
            Dim lsInputParam As String
            Dim lsKeyName As String

            Dim loNode As TreeNode
            Dim loData As treeViewData

            treeViewList.Nodes.Clear()

            '변수 초기화
            lsCompanyCode = ""
            lsWareHouseCode = ""
            lsPartNo = ""
            lsInputParam = ""

            ' Each key is upper-cased and padded to 40 characters, e.g. "ab" becomes "AB" plus 38
            ' spaces, giving a 120-character block; PadRight does not shorten a longer value, so
            ' one would shift the fields after it.
            lsCompanyCode = G_COMPANY.ToUpper.PadRight(40, " ")
            lsWareHouseCode = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            lsPartNo = asPartNo.ToUpper.PadRight(40, " ")

            lsInputParam = lsCompanyCode + lsWareHouseCode + lsPartNo

            '//1.Procedure Name Setting//********************************************
            ls_proc_name = "[dbo].[SP_P07020]"

            '//2.Parameter Count Setting//*******************************************
            ls_sql_name.Add("@IN_TYPE")
            ls_sql_name.Add("@IN_LANGUAGE")
            ls_sql_name.Add("@iN_IP")
            ls_sql_name.Add("@IN_USERID")
            ls_sql_name.Add("@IN_DATA")

            '//3.Parameter Value Setting//*******************************************
            ls_sql_param.Add("S1")
            ' Values pair with the names above by position, so "S1" goes to @IN_TYPE and the data
            ' block to @IN_DATA; both lists must keep the same order.
            ls_sql_param.Add(G_LANGUAGE)
            ls_sql_param.Add(G_IP)
            ls_sql_param.Add(G_USER_ID)
            ls_sql_param.Add(lsInputParam)

            '//4.Procedure Execution//***********************************************
            rs_e = WebClient.StoredProcedure(ls_proc_name, ls_sql_name, ls_sql_param)

            dt = New DataTable()

            ' "E0000" is treated as success; any other code shows the returned message and leaves
            ' the tree empty, since it was cleared above.
            If rs_e.Code = "E0000" Then
                dt = rs_e.dtSet.Tables(0)
            Else
                ErrorMsg(rs_e.Msg, rs_e.Code)
                Exit Sub
            End If

            ' No rows means an empty tree and no message.
            If dt.Rows.Count = 0 Then
                Exit Sub
            End If

            For i = 0 To dt.Rows.Count - 1
                loData.NodeType = "ROOT"
                loData.Location = dt.Rows(i).Item("LOCATION").ToString.Trim
                loData.CartonBox = dt.Rows(i).Item("CARTONBOX").ToString.Trim
                loData.PartNo = dt.Rows(i).Item("MPART_NO").ToString.Trim
                loData.StockQty = dt.Rows(i).Item("TOTQTY").ToString.Trim
                loData.OccurDt = dt.Rows(i).Item("OCCUR_DT").ToString.Trim
                loData.BarGbn = dt.Rows(i).Item("BAR_GBN").ToString.Trim
                loData.Def_Yn = dt.Rows(i).Item("DEF_YN").ToString.Trim
                loData.MG_Gbn = dt.Rows(i).Item("MGGBN").ToString.Trim

                ' Label shows location, part and stock, e.g. "[A01] P1  (5)".
                lsKeyName = "[" & loData.Location & "] " & loData.PartNo & "  (" & loData.StockQty & ")"
                loNode = New TreeNode(lsKeyName)
                loNode.Tag = loData

                ' The defect flag takes precedence over the carton colour.
                If loData.Def_Yn = "Y" Then
                    loNode.ForeColor = Color.Red
                ElseIf loData.BarGbn = "C" Then
                    loNode.ForeColor = Color.Brown
                Else
                    loNode.ForeColor = Color.Black
                End If

                treeViewList.Nodes.Add(loNode)
            Next

            ' Clears the automatic selection so no row is highlighted and Save needs an explicit
            ' pick.
            treeViewList.SelectedNode = Nothing
        Catch ex As Exception
            ErrorMsg(ex)
            treeViewList.Focus()
        Finally
            ' Runs on every exit, including the early Exit Sub returns, so the wait cursor is
            ' always restored.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

End Class
