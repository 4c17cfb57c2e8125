''' <summary>
''' Submits entries against a chosen warehouse location to one stored procedure, each entry being
''' either a carton box barcode or a part number with a quantity, using the type codes I1 to store,
''' S1 to list a carton's items and D1 to delete. Entries come from the scanner hook or from a popup
''' panel, and both paths end in F_Receipt, which on success adds a node to the tree through
''' S_TreeViewAdd. The tree holds one root per stored entry, with a carton's items as its children.
''' Deleting sends a root node's data back to the server. A location must be selected first, and
''' changing it clears the tree.
''' </summary>
Public Class frmP01060

    ''' <summary>
    ''' Snapshot of one tree row, stored in each node's Tag. It is a Structure, so each Tag
    ''' assignment boxes its own copy, and S_TreeViewAdd can refill one variable for every node it
    ''' adds.
    ''' </summary>
    Private Structure treeViewData
        Public NodeType As String      '# ROOT : CartonBox, SUB : PartNo
        Public CartonBox As String
        Public MG_Gbn As String      '# M : Sample Material, G : Genuine Parts
        Public PartNo As String
        Public Qty As String
        Public Location As String
        Public OccurDate As String
    End Structure

    Private mInvoiceType As String

    Sub New()
        ' InitializeComponent must run first so that the controls used by the two setup calls
        ' exist.
        Me.InitializeComponent()
        mInvoiceType = "WI"

        ' Function Call
        S_INIT_FORM()
        S_SetPartNo()
    End Sub

    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        ' Clears only what is shown. Nothing is sent to the server, so entries that were already
        ' stored stay there.
        cboLocation.SelectedIndex = -1
        treeViewList.Nodes.Clear()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Every save path needs a location, because F_Receipt sends the selected location value in
        ' its parameter string.
        If cboLocation.SelectedIndex = -1 Then
            clsMessageBox.ErrorMsg("Select the location.", "")
            Exit Sub
        End If
        ' Opens the entry popup as a modal-style panel. The main panel is disabled until
        ' btnClose_Click re-enables it. The popup is centred on the form, e.g. a 240-wide form and
        ' a 200-wide panel give x = 20.
        pnlMain.Enabled = False
        txtCarton.Visible = False
        cboPartNo.SelectedIndex = -1
        cboPartNo.Text = ""
        txtQty.Text = ""
        pnlSub.Location = New Point(CInt((Me.Width / 2) - (pnlSub.Width / 2)), CInt((Me.Height / 2) - (pnlSub.Height / 2)))
        pnlSub.Visible = True
        pnlSub.BringToFront()
        ' Unticking the box raises CheckStateChanged only when it was ticked, and that handler
        ' then restores the part and quantity row. When the box is already unticked, the resets
        ' above it have done the same work.
        chkCarton.Checked = False
        cboPartNo.Focus()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        S_InvoiceDelete()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' The ticked box selects carton mode, which sends only the barcode. Otherwise the part
            ' number, the M/G type from cboType and the quantity are sent. Each Exit Sub still
            ' runs Finally, so the cursor is always reset.
            If chkCarton.Checked Then
                If txtCarton.Text.Trim.Length = 0 Then
                    clsMessageBox.ErrorMsg("Enter barcode of cartonbox.", "")
                    Exit Sub
                End If
                If clsMessageBox.QuestionMsg("Would you like to save?") <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
                ' On failure F_Receipt has already shown the error. The popup stays open so the
                ' entry can be corrected.
                If F_Receipt(txtCarton.Text.Trim, "", "", "") = True Then
                    clsMessageBox.InfoMsg("Completed.")
                Else
                    Exit Sub
                End If
            Else
                If cboPartNo.Text.Trim.Length = 0 Then
                    clsMessageBox.ErrorMsg("Please enter the Part Number", "")
                    Exit Sub
                ElseIf txtQty.Text.Trim.Length = 0 Then
                    clsMessageBox.ErrorMsg("Please enter the quantity.", "")
                    Exit Sub
                ElseIf Not IsNumeric(txtQty.Text.Trim) Then
                    clsMessageBox.ErrorMsg("Only numbers can be input.", "")
                    Exit Sub
                End If
                If clsMessageBox.QuestionMsg("Would you like to save?") <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
                If F_Receipt("", cboType.Text, cboPartNo.Text.Trim, txtQty.Text) = True Then
                    clsMessageBox.InfoMsg("Completed.")
                Else
                    Exit Sub
                End If
            End If
            ' The popup is closed only after a successful save.
            btnClose_Click(Nothing, Nothing)

        Catch ex As Exception
            treeViewList.Focus()
            clsMessageBox.ErrorMsg(ex)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        pnlSub.Visible = False
        pnlMain.Enabled = True
        treeViewList.Focus()
    End Sub

    Private Sub treeViewList_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeViewList.AfterSelect
        ' Selecting a child item moves the selection to its top-level carton node, so
        ' S_InvoiceDelete's ROOT check passes for clicks. The second AfterSelect this raises is on
        ' a root, whose Parent is Nothing, so it stops there.
        If Not e.Node.Parent Is Nothing Then
            treeViewList.SelectedNode = treeViewList.Nodes(e.Node.Parent.Index)
        End If
    End Sub

    Private Sub cboLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLocation.SelectedIndexChanged
        Try
            ' The tree only shows entries made under the current location, so a new selection
            ' starts it empty.
            treeViewList.Nodes.Clear()
            lblMsg.Text = ""
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkCarton_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCarton.CheckStateChanged
        If chkCarton.Checked Then
            lblPart.Visible = False
            cboPartNo.Visible = False
            lblQty.Visible = False
            txtQty.Visible = False

            ' GetDpiRatio scales designer coordinates to the device. The carton box takes the
            ' place and width of the hidden part-number row.
            txtCarton.Location = New Point(GetDpiRatio(7), GetDpiRatio(33))
            txtCarton.Width = GetDpiRatio(206)
            txtCarton.Visible = True
            txtCarton.Text = ""
            txtCarton.Focus()
        Else
            lblPart.Visible = True
            cboPartNo.Visible = True
            lblQty.Visible = True
            txtQty.Visible = True
            txtCarton.Visible = False
            cboPartNo.SelectedIndex = -1
            txtQty.Text = ""
            cboPartNo.Focus()
        End If
    End Sub

    Private Sub txtQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQty.KeyDown
        ' Enter in the quantity box saves straight away, in the same way as pressing the save
        ' button.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            btnSave_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtCarton_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarton.TextChanged
        ' Assigning Text moves the caret, so its position is saved first and restored after the
        ' text is upper-cased.
        Dim lnCurPos As Integer = txtCarton.SelectionStart
        txtCarton.Text = txtCarton.Text.ToUpper
        txtCarton.Select(lnCurPos, 0)
    End Sub

    Private Sub txtCarton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCarton.KeyDown
        ' Enter after typing or scanning a carton barcode saves it straight away.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            btnSave_Click(Nothing, Nothing)
        End If
    End Sub

    '#################################################################################################################################
    '#   Function Name       : S_INIT_FORM
    '#   Function Desc.      : Form의 초기값을 설정한다.
    '#################################################################################################################################
    Private Sub S_INIT_FORM()

        pnlSub.Visible = False

        ' Items are added in the order "M", then "G", so index 0 preselects "M".
        cboType.Items.Clear()
        cboType.Items.Add("M")
        cboType.Items.Add("G")
        cboType.SelectedIndex = 0

        Try
            ' The handler is detached while the list is bound, because binding and resetting the
            ' index would otherwise run cboLocation_SelectedIndexChanged. The list uses the
            ' LOCATION column for both the shown text and the value that F_Receipt reads.
            RemoveHandler cboLocation.SelectedIndexChanged, AddressOf cboLocation_SelectedIndexChanged
            cboLocation.DataSource = GF_GET_LOCATION()
            cboLocation.DisplayMember = "LOCATION"
            cboLocation.ValueMember = "LOCATION"
            cboLocation.SelectedIndex = -1
            AddHandler cboLocation.SelectedIndexChanged, AddressOf cboLocation_SelectedIndexChanged
        Catch ex As Exception

        End Try

        treeViewList.Nodes.Clear()
        lblMsg.Text = ""
    End Sub

    Public Overrides Sub ScanEvent(ByVal ScanData As String)
        ' This scan hook overrides the base form's and does nothing unless modVariable.ActiveForm
        ' is "frmMain".
        If modVariable.ActiveForm <> "frmMain" Then Exit Sub

        If pnlSub.Visible = False Then
            ' With the popup closed, the barcode's length decides what it means. Four characters
            ' select a location. A 23- or 24-character code with "-" at index 16 of the trimmed
            ' text is treated as a carton box. Anything else with a numeric last eight characters
            ' is split into a part number and a quantity.
            If ScanData.Length = 4 Then             '# If Barcode is ocation by 4 Length, execute the location area
                S_SetLocation(ScanData)
            Else
                If cboLocation.SelectedIndex = -1 Then
                    clsMessageBox.ErrorMsg("Select the location.", "")
                    Exit Sub
                ElseIf (ScanData.Length = 23 Or ScanData.Length = 24) AndAlso ScanData.Trim.Substring(16, 1) = "-" Then
                    F_Receipt(ScanData.Trim, "", "", "")
                ElseIf ScanData.Length >= 9 AndAlso IsNumeric(ScanData.Substring(ScanData.Length - 8).Trim) Then
                    Dim sPartNo As String   ' Variable
                    Dim sQty As String      ' Variable

                    sPartNo = ScanData.Substring(0, ScanData.Length - 8).ToUpper
                    sQty = Val(ScanData.Substring(ScanData.Length - 8)).ToString.Trim
                    F_Receipt("", cboType.Text, sPartNo, sQty)
                Else
                    clsMessageBox.ErrorMsg("Barcode is wrong.", "")
                    Exit Sub
                End If
            End If
        Else
            ' While the popup is open, a scan fills the carton box when it is ticked. Otherwise
            ' the first scan fills the part number, and each later numeric scan adds to the
            ' quantity, e.g. "5" then scan "10" gives "15"; an empty box counts as 0.
            If chkCarton.Checked Then
                txtCarton.Text = ScanData.Trim
            ElseIf cboPartNo.Text.Trim = "" Then
                cboPartNo.Text = ScanData.Trim
                txtQty.Focus()
            ElseIf IsNumeric(ScanData) Then
                txtQty.Text = CStr(Val(txtQty.Text) + Val(ScanData))
            Else
                clsMessageBox.ErrorMsg("It's not a quantity barcode.", "")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the location whose value equals the scanned text. Any error from the assignment is
    ''' ignored, leaving the selection as it was.
    ''' </summary>
    Private Sub S_SetLocation(ByVal Location As String)
        Try
            cboLocation.SelectedValue = Location
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the part-number list from procedure SP_P06010 with type S2, passing the company code
    ''' padded to 40 characters. On a non-E0000 code it shows the server message and leaves the list
    ''' unbound.
    ''' </summary>
    Private Sub S_SetPartNo()

        Dim sAry_Para As New ArrayList
        Dim sAry_Value As New ArrayList
        Dim cboPart As ComboBox
        Dim sProcedure As String
        Dim RtnDs As New PELVAVIO_WebService.clsResultStruct

        cboPart = New ComboBox
        Try
            Cursor.Current = Cursors.WaitCursor

            sProcedure = "[dbo].[SP_P06010]"

            sAry_Para.Add("@IN_TYPE")
            sAry_Para.Add("@IN_LANGUAGE")
            sAry_Para.Add("@iN_IP")
            sAry_Para.Add("@IN_USERID")              '유저ID
            sAry_Para.Add("@IN_DATA")                  '입력 파라매타 명

            sAry_Value.Add("S2")
            sAry_Value.Add(G_LANGUAGE)
            sAry_Value.Add(G_IP)
            sAry_Value.Add(G_USER_ID)                  '유저ID
            sAry_Value.Add(G_COMPANY.ToUpper.PadRight(40, " "c))

            'Call procedure function.
            RtnDs = WebClient.StoredProcedure(sProcedure, sAry_Para, sAry_Value)
            If RtnDs.Code <> "E0000" Then
                clsMessageBox.ErrorMsg(RtnDs.Msg, RtnDs.Code)
                Exit Sub
            End If

            ' The first result table supplies MPART_NO as both the text and the value. Index -1
            ' leaves no part preselected, so the first scan in the popup fills the part number.
            cboPartNo.DataSource = RtnDs.dtSet.Tables(0)
            cboPartNo.DisplayMember = "MPART_NO"
            cboPartNo.ValueMember = "MPART_NO"
            cboPartNo.SelectedIndex = -1
        Catch ex As Exception
            'error
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '#################################################################################################################################
    '#   Function Name       : F_CartonSelect
    '#   Function Desc.      : Cartonbox에 Tag 된 Item 찾기 
    '#   Param. Name         : Carton Box Barcode
    '#   Return. Desc        : Part No Query Result
    '#################################################################################################################################
    Private Function F_CartonSelect(ByVal asCartonBox As String) As DataTable
        ' Lists the items recorded for one carton with type S1 and returns the first result table.
        ' On a server error code or an exception it shows the message and returns an empty
        ' DataTable, so callers can test Rows.Count instead of checking for Nothing.
        Dim sAry_Para As New ArrayList
        Dim sAry_Value As New ArrayList
        Dim sProcedure As String
        Dim RtnDs As PELVAVIO_WebService.clsResultStruct

        RtnDs = New PELVAVIO_WebService.clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor
            Dim sCompany As String
            Dim sWarehouse As String
            Dim sLocation As String
            Dim sCartonBox As String
            Dim sParam As String

            sCompany = ""
            sWarehouse = ""
            sLocation = ""
            sCartonBox = ""
            sParam = ""

            sCompany = G_COMPANY.ToUpper.PadRight(40, " "c)
            sWarehouse = G_WAREHOUSE.ToUpper.PadRight(40, " "c)
            ' The location field is sent as 40 blanks, so only company, warehouse and carton box
            ' identify the lookup.
            sLocation = String.Empty.ToUpper.PadRight(40, " "c)
            sCartonBox = asCartonBox.ToUpper.PadRight(40, " "c)
            ' Four 40-character fields are joined in a fixed order, giving 160 characters when no
            ' value is longer than 40.
            sParam = sCompany & sWarehouse & sLocation & sCartonBox

            '======================================================================================================================
            '1. To find in the log table
            '======================================================================================================================
            'Procedure
            sProcedure = "[dbo].[SP_P01060]"

            'Parameter
            sAry_Para.Add("@IN_TYPE")
            sAry_Para.Add("@IN_LANGUAGE")
            sAry_Para.Add("@iN_IP")
            sAry_Para.Add("@IN_USERID")              '유저ID
            sAry_Para.Add("@IN_DATA")                  '입력 파라매타 명

            'Value
            sAry_Value.Add("S1")
            sAry_Value.Add(G_LANGUAGE)
            sAry_Value.Add(G_IP)
            sAry_Value.Add(G_USER_ID)                  '유저ID
            sAry_Value.Add(sParam)

            'Call procedure function.
            RtnDs = WebClient.StoredProcedure(sProcedure, sAry_Para, sAry_Value)

            If RtnDs.Code = "E0000" Then
                '2. Finded Data
                Return RtnDs.dtSet.Tables(0)
            Else
                'error
                clsMessageBox.ErrorMsg(RtnDs.Msg, RtnDs.Code)
                Return New DataTable
            End If

        Catch ex As Exception
            'error
            clsMessageBox.ErrorMsg(ex)
            Return New DataTable
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Function

    '#################################################################################################################################
    '#   Function Name       : S_TreeViewAdd
    '#   Function Desc.      : Temp. 저장 테이블에 저장 후 화면에 Display 하기
    '#################################################################################################################################
    Private Sub S_TreeViewAdd(ByVal asCartonBox As String, _
                              ByVal asMG_Gbn As String, _
                              ByVal asPartNo As String, _
                              ByVal asQty As String, _
                              ByVal asLocation As String, _
                              ByVal asOccurDt As String)
        Dim sData As String
        Dim tuTreeItem As TreeNode
        Dim mudtData As treeViewData
        Dim dt As DataTable
        Dim row As Integer
        Dim iTotalQty As Integer = 0

        Try
            Cursor.Current = Cursors.WaitCursor

            If asCartonBox.Length = 0 Then
                'Root 설정
                mudtData.NodeType = "ROOT"
                mudtData.CartonBox = ""
                mudtData.MG_Gbn = asMG_Gbn
                mudtData.PartNo = asPartNo
                mudtData.Qty = asQty
                mudtData.Location = asLocation
                mudtData.OccurDate = asOccurDt

                Me.treeViewList.CollapseAll()                               ' Collapse Treeview
                ' Example: location "A001", quantity "12" and part "P-9" give the text
                ' "[A001|000012] P-9". Zero-padding keeps the quantity column aligned.
                sData = "[" & asLocation & "|" & asQty.PadLeft(6, "0"c) & "] " & asPartNo     'Data 설정
                tuTreeItem = New TreeNode(sData)
                tuTreeItem.Tag = mudtData
                Me.treeViewList.Nodes.Add(tuTreeItem)
            Else
                dt = New DataTable
                dt = F_CartonSelect(asCartonBox)

                ' When the carton lookup returns no rows, no node is added and no error is shown
                ' here.
                If dt.Rows.Count > 0 Then
                    'Sub Node 설정
                    Dim tuSubTreeItem As New TreeNode

                    For row = 0 To dt.Rows.Count - 1
                        With mudtData
                            .NodeType = "SUB"
                            .CartonBox = dt.Rows(row).Item("CARTONBOX").ToString.Trim
                            .MG_Gbn = dt.Rows(row).Item("MGGBN").ToString.Trim
                            .PartNo = dt.Rows(row).Item("MPART_NO").ToString.Trim
                            .Qty = dt.Rows(row).Item("TOTQTY").ToString.Trim
                            .Location = dt.Rows(row).Item("LOCATION").ToString.Trim
                            .OccurDate = dt.Rows(row).Item("OCCUR_DT").ToString.Trim

                            ' Val reads the leading number of TOTQTY, so an empty or non-numeric
                            ' value adds 0. For example, rows of 5 and 7 leave 12 for the root.
                            iTotalQty = CInt(iTotalQty + Val(.Qty))
                            sData = "[" & .Qty.PadLeft(6, "0"c) & "] " & .PartNo
                        End With

                        Dim subnode As New TreeNode(sData)
                        subnode.Tag = mudtData
                        tuSubTreeItem.Nodes.Add(subnode)
                    Next

                    'Root Node 설정
                    With mudtData
                        .NodeType = "ROOT"
                        ' The carton, location and date of the root come from the first row only.
                        ' CartonBox stays non-empty, which S_InvoiceDelete uses to tell carton
                        ' roots from part roots.
                        .CartonBox = dt.Rows(0).Item("CARTONBOX").ToString.Trim
                        .MG_Gbn = ""
                        .PartNo = ""
                        ' The root's Qty is the sum of the rows' TOTQTY, and the delete prompt
                        ' shows this value.
                        .Qty = iTotalQty.ToString
                        .Location = dt.Rows(0).Item("LOCATION").ToString.Trim
                        .OccurDate = dt.Rows(0).Item("OCCUR_DT").ToString.Trim

                        sData = "[" & .Location & "] " & .CartonBox
                    End With
                    tuSubTreeItem.Text = sData
                    tuSubTreeItem.Tag = mudtData
                    ' The brown colour marks carton roots apart from the default-coloured part
                    ' roots.
                    tuSubTreeItem.ForeColor = Color.Brown
                    Me.treeViewList.Nodes.Add(tuSubTreeItem)
                End If
            End If

            ' Collapses every node so that only the selected one is expanded below.
            Me.treeViewList.CollapseAll()
            ' This selects the node just added, which is the last one. An empty tree selects
            ' nothing.
            If Me.treeViewList.Nodes.Count = 0 Then Exit Sub
            Me.treeViewList.SelectedNode = Me.treeViewList.Nodes.Item(Me.treeViewList.Nodes.Count - 1)
            Me.treeViewList.SelectedNode.EnsureVisible()
            Me.treeViewList.SelectedNode.Expand()
        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            Me.treeViewList.Focus()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '#################################################################################################################################
    '#   Function Name       : F_Receipt
    '#   Function Desc.      : Semi Auto 방식으로 Parameter 를 전달 받아 Data 처리를 한다.
    '#   Return. Desc        : 1. 성공 : True
    '#                       : 2. 실패 : False
    '#################################################################################################################################
    Private Function F_Receipt(ByVal asCartonBox As String, _
                               ByVal asMG_Gbn As String, _
                               ByVal asPartNo As String, _
                               ByVal asQty As String) As Boolean

        Dim sProcedure As String = ""
        Dim sAry_Para As New ArrayList
        Dim sAry_Value As New ArrayList
        Dim RtnDs As New PELVAVIO_WebService.clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim sCompany As String
            Dim sWarehouse As String
            Dim sLocation As String
            Dim sCartonBox As String
            Dim sMG_Gbn As String
            Dim sPartNo As String
            Dim sQty As String
            Dim sParam As String

            'Location Check
            If cboLocation.SelectedIndex = -1 Then
                clsMessageBox.ErrorMsg("Select the location", "")
                Return False
            End If

            sCompany = ""
            sWarehouse = ""
            sLocation = ""
            sCartonBox = ""
            sMG_Gbn = ""
            sPartNo = ""
            sQty = ""
            sParam = ""

            sCompany = G_COMPANY.ToUpper.PadRight(40, " "c)
            sWarehouse = G_WAREHOUSE.ToUpper.PadRight(40, " "c)
            sLocation = cboLocation.SelectedValue.ToString.ToUpper.PadRight(40, " "c)
            sCartonBox = asCartonBox.ToUpper.PadRight(40, " "c)
            sMG_Gbn = asMG_Gbn.ToUpper.PadRight(40, " "c)
            sPartNo = asPartNo.ToUpper.PadRight(40, " "c)
            sQty = asQty.ToUpper.PadRight(40, " "c)
            ' Seven 40-character fields are joined in a fixed order, giving 280 characters when no
            ' value is longer than 40. The carton field is blank for part entries, and the type,
            ' part and quantity fields are blank for carton entries.
            sParam = sCompany & sWarehouse & sLocation & sCartonBox & sMG_Gbn & sPartNo & sQty

            '======================================================================================================================
            '1. To store on Temp. table
            '======================================================================================================================

            'Procedure
            sProcedure = "[dbo].[SP_P01060]"

            'Parameter
            sAry_Para.Add("@IN_TYPE")
            sAry_Para.Add("@IN_LANGUAGE")
            sAry_Para.Add("@iN_IP")
            sAry_Para.Add("@IN_USERID")              '유저ID
            sAry_Para.Add("@IN_DATA")                  '입력 파라매타 명

            'Value
            sAry_Value.Add("I1")
            sAry_Value.Add(G_LANGUAGE)
            sAry_Value.Add(G_IP)
            sAry_Value.Add(G_USER_ID)                  '유저ID
            sAry_Value.Add(sParam)

            'Call procedure function.
            RtnDs = WebClient.StoredProcedure(sProcedure, sAry_Para, sAry_Value)

            If RtnDs.Code = "E0000" Then
                '2. Stored Display

                'Label Set
                lblMsg.ForeColor = Color.Blue
                If asCartonBox.Length = 0 Then
                    'Parts
                    lblMsg.Text = "S : [" & sLocation.Trim & "|" & sQty.Trim & "] " & sPartNo.Trim
                    ' A part entry's tree node takes its date from the OCCURDT column of the first
                    ' row the server returned.
                    S_TreeViewAdd("", sMG_Gbn.Trim, sPartNo.Trim, sQty.Trim, sLocation.Trim, RtnDs.dtSet.Tables(0).Rows(0).Item("OCCURDT").ToString)
                Else
                    'Cartonbox
                    lblMsg.Text = "S : [" & sLocation.Trim & "] " & sCartonBox.Trim
                    ' A carton entry is built from the server's S1 lookup rather than from local
                    ' values, so the tree shows the items the server holds for that carton.
                    S_TreeViewAdd(asCartonBox, "", "", "", "", "")
                End If
                Return True
            Else
                'Label Set
                lblMsg.ForeColor = Color.Red
                If asCartonBox.Length = 0 Then
                    lblMsg.Text = "F : [" & sLocation.Trim & "|" & sQty.Trim & "] " & sPartNo.Trim
                Else
                    lblMsg.Text = "F : [" & sLocation.Trim & "] " & sCartonBox.Trim
                End If

                clsMessageBox.ErrorMsg(RtnDs.Msg, RtnDs.Code)
                Return False
            End If

        Catch ex As Exception
            'error
            lblMsg.ForeColor = Color.Red
            lblMsg.Text = "System error!"
            clsMessageBox.ErrorMsg(ex)
            Return False
        Finally
            ' Focus returns to the tree on every outcome, so scanning can go on without clicking.
            treeViewList.Focus()
            Cursor.Current = Cursors.Default
        End Try
    End Function

    '#################################################################################################################################
    '#   Function Name       : S_InvoiceDelete
    '#   Function Desc.      : Invoice No 삭제
    '#################################################################################################################################
    Private Sub S_InvoiceDelete()
        Dim sAry_Para As New ArrayList
        Dim sAry_Value As New ArrayList
        Dim sProcedure As String
        Dim RtnDs As New PELVAVIO_WebService.clsResultStruct

        Dim sCompany As String
        Dim sWarehouse As String
        Dim CartonBox As String
        Dim PartNo As String
        Dim Qty As String
        Dim OccurDt As String
        Dim UserID As String
        Dim Location As String
        Dim sParam As String
        Dim tuData As treeViewData
        Dim sAns As String

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Stops at once on an empty tree. The selected node's Tag is read next.
            If treeViewList.Nodes.Count = 0 Then Exit Sub
            '# Root(Carton Box) 만 삭제
            tuData = DirectCast(treeViewList.SelectedNode.Tag, treeViewData)
            ' Only ROOT nodes can be deleted. Child item nodes are normally redirected to their
            ' root by treeViewList_AfterSelect.
            If tuData.NodeType <> "ROOT" Then
                clsMessageBox.ErrorMsg("Select Part Number or carton box.", "")
                Exit Sub
            End If
            '# 해당 Node의 Tage 데이터 구함
            tuData = CType(treeViewList.SelectedNode.Tag, treeViewData)
            ' An empty CartonBox marks a part root. For a carton root, Qty is the summed total set
            ' in S_TreeViewAdd.
            If tuData.CartonBox.Length = 0 Then
                'Parts
                sAns = "PartNo. : " & tuData.PartNo & vbNewLine & _
                       "Qty     : " & tuData.Qty & vbNewLine & _
                       "Location: " & tuData.Location & vbNewLine & _
                       "Would you like delete?"
            Else
                'Cartonbox
                sAns = "Carton  : " & tuData.CartonBox & vbNewLine & _
                       "Qty     : " & tuData.Qty & vbNewLine & _
                       "Location: " & tuData.Location & vbNewLine & _
                       "Would you like delete?"
            End If

            If clsMessageBox.QuestionMsg(sAns) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            sCompany = ""
            sWarehouse = ""
            Location = ""
            CartonBox = ""
            UserID = ""
            PartNo = ""
            Qty = ""
            OccurDt = ""
            sParam = ""

            sCompany = G_COMPANY.ToUpper.PadRight(40, " "c)
            sWarehouse = G_WAREHOUSE.ToUpper.PadRight(40, " "c)
            Location = tuData.Location.ToUpper.PadRight(40, " "c)
            CartonBox = tuData.CartonBox.ToUpper.PadRight(40, " "c)
            ' This field carries the node's MG_Gbn value, not a user ID.
            UserID = tuData.MG_Gbn.ToUpper.PadRight(40, " "c)
            PartNo = tuData.PartNo.ToUpper.PadRight(40, " "c)
            Qty = tuData.Qty.ToUpper.PadRight(40, " "c)
            OccurDt = tuData.OccurDate.ToUpper.PadRight(40, " "c)

            ' Eight 40-character fields give 320 characters when no value is longer than 40. Part
            ' roots send a blank carton field, and carton roots send blank type and part fields.
            sParam = sCompany & sWarehouse & Location & CartonBox & UserID & PartNo & Qty & OccurDt

            'Procedure
            sProcedure = "[dbo].[SP_P01060]"

            'Parameter
            sAry_Para.Add("@IN_TYPE")
            sAry_Para.Add("@IN_LANGUAGE")
            sAry_Para.Add("@iN_IP")
            sAry_Para.Add("@IN_USERID")              '유저ID
            sAry_Para.Add("@IN_DATA")                  '입력 파라매타 명

            'Value
            sAry_Value.Add("D1")
            sAry_Value.Add(G_LANGUAGE)
            sAry_Value.Add(G_IP)
            sAry_Value.Add(G_USER_ID)                  '유저ID
            sAry_Value.Add(sParam)

            'Call procedure function.
            RtnDs = WebClient.StoredProcedure(sProcedure, sAry_Para, sAry_Value)

            If RtnDs.Code = "E0000" Then
                'Delete Scan Data
                treeViewList.SelectedNode.Remove()
                lblMsg.Text = "S : Completed."
                clsMessageBox.InfoMsg("Completed.")
            Else
                lblMsg.Text = ""
                clsMessageBox.ErrorMsg(RtnDs.Msg, RtnDs.Code)
            End If

        Catch ex As Exception
            lblMsg.Text = "System error!"
            clsMessageBox.ErrorMsg(ex)
        Finally
            treeViewList.Focus()
            Cursor.Current = Cursors.Default
        End Try
    End Sub


End Class
