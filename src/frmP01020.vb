' Runs the receiving screen for one invoice type. It loads invoices and locations into the combo
' boxes and shows the invoice as a tree, with one root per part and one child per stored receipt
' row. Receipts come from scanner input in ScanEvent or from the pnlSub panel, and a selected
' child can have its quantity changed or be deleted. Every server call goes through
' WebClient.StoredProcedure with one string of 40-character fields; mInvoiceType picks the
' procedure and @IN_TYPE (S1, I1, U1 or D1) picks the action. pnlSub serves both manual receipt
' and change: lblState.Text holds the mode, pnlSub.Tag holds the row being changed, and pnlMain
' stays disabled while the panel is open.
Imports GALSAVIA.PELVAVIO_WebService

Public Class frmP01020
    Inherits ScanBase

#Region " Windows Form 디자이너에서 생성한 코드 "

    ''' <summary>
    ''' Set only by the one-argument constructor and read by every server call to choose the
    ''' procedure. A value other than MI, SI, DI or EI leaves the procedure name empty.
    ''' </summary>
    Private mInvoiceType As String

    ''' <summary>
    ''' Builds the controls only: it neither sets mInvoiceType nor calls S_INIT_FORM, so the combo
    ''' boxes stay unbound.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Windows Form 디자이너에 필요합니다.
        InitializeComponent()

        'InitializeComponent()를 호출한 다음 초기화 코드를 추가하십시오.

    End Sub

    ''' <summary>
    ''' Chains to New() so the controls exist before S_INIT_FORM fills them; mInvoiceType must be
    ''' assigned first because S_INIT_FORM passes it to GF_GET_INVOICE.
    ''' </summary>
    Public Sub New(ByVal InvoiceType As String)
        Me.New()

        'InitializeComponent()를 호출한 다음 초기화 코드를 추가하십시오.
        mInvoiceType = InvoiceType
        S_INIT_FORM()
    End Sub

#End Region

    ''' <summary>
    ''' Stored in each TreeNode.Tag. NodeType is "ROOT" for a part node and "SUB" for a location
    ''' row, and root nodes leave Location, Qty and OccurDate unset. Because this is a Structure,
    ''' each CType from a Tag yields a copy, so an edit must be written back to the Tag to take
    ''' effect.
    ''' </summary>
    Private Structure treeViewData
        Dim NodeType As String
        Dim PartNo As String
        Dim InvQty As String
        Dim InTotQty As String
        Dim Location As String
        Dim Qty As String
        Dim OccurDate As String
        Dim MG_Gbn As String
        Dim Bar_Gbn As String
        Dim Cartonbox As String
    End Structure

#Region " Control Event "

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click


        ' The tree is rebuilt from the invoice number in the box, and S_ShowTreeView rejects a
        ' blank number. The empty second argument is the date used to preselect a row.
        S_ShowTreeView(cboInvoice.Text.Trim, "")


    End Sub

    ''' <summary>
    ''' Clears the invoice, location, tree and message. The sub panel and cboType are left as they
    ''' are.
    ''' </summary>
    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        cboInvoice.SelectedIndex = -1
        cboLocation.SelectedIndex = -1
        treeViewList.Nodes.Clear()
        lblMsg.Text = ""

    End Sub

    ''' <summary>
    ''' Opens pnlSub in change mode. Only a quantity edit is allowed, so the part box is locked and
    ''' the carton check box is hidden.
    ''' </summary>
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        Try
            Cursor.Current = Cursors.WaitCursor

            If treeViewList.SelectedNode Is Nothing Then
                Call clsMessageBox.ErrorMsg("Select the Item", "") : Exit Sub
            End If

            Dim TvData As New treeViewData
            TvData = CType(treeViewList.SelectedNode.Tag, treeViewData)

            ' Root nodes carry no location or quantity of their own, so only SUB rows can be
            ' changed.
            If TvData.NodeType <> "SUB" Then
                Call clsMessageBox.ErrorMsg("Select the item", "") : Exit Sub
            End If

            ' Carton rows (Bar_Gbn "C") and rows whose location is "----" are refused here.
            ' S_InvoiceDelete refuses "----" rows but still allows carton rows to be deleted.
            If TvData.Bar_Gbn = "C" Then
                Call clsMessageBox.ErrorMsg("This Part Number is included in the carton. Can not change.", "") : Exit Sub
            End If

            If TvData.Location = "----" Then
                Call clsMessageBox.ErrorMsg("Can not change.", "") : Exit Sub
            End If

            lblState.Text = "Change"
            chkCarton.Visible = False
            txtPartNo.Enabled = False
            txtPartNo.Text = TvData.PartNo
            txtQty.Text = TvData.Qty
            txtPartNo.Visible = True
            txtQty.Visible = True

            pnlSub.Tag = TvData
            ' A carton box left ticked by a manual receipt is cleared, which restores this row's
            ' layout from the Tag above. Set through CheckState, as under Mono setting Checked
            ' raises no CheckStateChanged.
            chkCarton.CheckState = CheckState.Unchecked
            pnlMain.Enabled = False


            ' Centres the panel on the form; VB converts the Double results to Integer. For
            ' example, a 240-wide form and a 200-wide panel give x = 120 - 100 = 20.
            pnlSub.Location = New Point((Me.Width / 2) - (pnlSub.Width / 2), (Me.Height / 2) - (pnlSub.Height / 2))
            pnlSub.Visible = True

            pnlSub.BringToFront()

            ' The whole quantity is selected so that typing replaces it instead of appending to
            ' it.
            txtQty.SelectionStart = 0
            txtQty.SelectionLength = (txtQty.Text.Length)
            txtQty.Focus()

        Catch ex As Exception
            Call clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Opens pnlSub for a manual receipt. A location must be chosen first, because F_Receipt sends
    ''' cboLocation.SelectedValue. If a tree node is selected, its part number (root or child) is
    ''' prefilled and focus goes to the quantity box; otherwise focus goes to the part box.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Try
            Cursor.Current = Cursors.WaitCursor

            If cboLocation.SelectedIndex = -1 Then Call clsMessageBox.ErrorMsg("Select the location", "") : Exit Sub

            lblState.Text = "Manual receipt"

            If Not treeViewList.SelectedNode Is Nothing Then
                txtPartNo.Text = CType(treeViewList.SelectedNode.Tag, treeViewData).PartNo
                txtQty.Focus()
            Else
                txtPartNo.Text = ""
                txtPartNo.Focus()
            End If

            ' Unlike change mode, the part number is editable here and the carton option is
            ' offered.
            txtPartNo.Enabled = True
            txtQty.Text = ""
            chkCarton.Visible = True
            ' No row to restore when the carton box is unticked again.
            pnlSub.Tag = Nothing

            pnlMain.Enabled = False

            pnlSub.Location = New Point((Me.Width / 2) - (pnlSub.Width / 2), (Me.Height / 2) - (pnlSub.Height / 2))
            pnlSub.Visible = True

            pnlSub.BringToFront()

        Catch ex As Exception
            Call clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Hides the panel without saving; the text boxes keep what was typed.
        pnlSub.Visible = False
        pnlMain.Enabled = True
    End Sub

    ''' <summary>
    ''' Validates input for the current mode, then dispatches on lblState.Text. In carton mode the
    ''' part box holds the carton number and the quantity is not checked. Otherwise a part number
    ''' and a numeric quantity are required.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim strCartonbox As String = ""

            ' In change mode chkCarton has been hidden and unticked, so change mode always takes
            ' the Else branch.
            If chkCarton.Checked = True Then
                If txtPartNo.Text.Trim.Length = 0 Then Call clsMessageBox.ErrorMsg("Please enter the carton box", "") : Exit Sub
                strCartonbox = txtPartNo.Text.Trim
            Else
                If txtPartNo.Text.Trim.Length = 0 Then Call clsMessageBox.ErrorMsg("Please enter the Part Number", "") : Exit Sub
                If txtQty.Text.Trim.Length = 0 Then Call clsMessageBox.ErrorMsg("Please enter the quantity.", "") : Exit Sub

                ' IsNumeric also accepts forms such as "-3" or "1.5", and these are sent
                ' unchanged.
                If IsNumeric(txtQty.Text.Trim) = False Then Call clsMessageBox.ErrorMsg("Only numbers can be input.", "") : Exit Sub
            End If

            If lblState.Text = "Manual receipt" Then
                ' cboType.Text is passed as the MG_Gbn argument. The panel closes only when
                ' F_Receipt returns True, so a failed receipt leaves the entries in place to be
                ' corrected.
                If F_Receipt(strCartonbox, cboType.Text, txtPartNo.Text.Trim, txtQty.Text.Trim) Then
                    Call clsMessageBox.InfoMsg("Completed.")

                    pnlSub.Visible = False
                    pnlMain.Enabled = True
                    treeViewList.Focus()
                End If
            Else
                ' F_ReceiptChange shows its own completion and error messages. Answering No or a
                ' failure leaves the panel open.
                If F_ReceiptChange() Then
                    pnlSub.Visible = False
                    pnlMain.Enabled = True
                    treeViewList.Focus()
                End If
            End If

        Catch ex As Exception
            lblMsg.Text = "System error!"
            Call clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub
    Public Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        S_InvoiceDelete()

    End Sub


    ''' <summary>
    ''' Assigning Text moves the caret, so the position is saved and restored to let the user keep
    ''' typing while input is forced to upper case. Any edit clears the tree, so the tree never
    ''' shows data for a number other than the one in the box.
    ''' </summary>
    Private Sub cboInvoice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInvoice.TextChanged
        Dim i As Integer = cboInvoice.SelectionStart
        cboInvoice.Text = cboInvoice.Text.ToUpper
        cboInvoice.Select(i, 0)
        treeViewList.Nodes.Clear()
        lblMsg.Text = ""
    End Sub

    ''' <summary>
    ''' Forces upper case in the part box while keeping the caret where the user was typing.
    ''' </summary>
    Private Sub txtPartNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartNo.TextChanged
        Dim i As Integer = txtPartNo.SelectionStart
        txtPartNo.Text = txtPartNo.Text.ToUpper
        txtPartNo.Select(i, 0)
    End Sub

    ''' <summary>
    ''' Switches pnlSub between a single wide carton-number box and the part-and-quantity layout;
    ''' GetDpiRatio scales the positions and widths. When the box is unticked, the fields are
    ''' refilled from pnlSub.Tag. In manual receipt that Tag is Nothing, which CType turns into a
    ''' default treeViewData, so the part and quantity boxes come out empty.
    ''' </summary>
    Private Sub chkCarton_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCarton.CheckStateChanged

        Dim TvData As New treeViewData

        If chkCarton.Checked = True Then
            lblPart.Visible = False
            lblQty.Visible = False
            txtQty.Visible = False
            txtPartNo.Location = New Point(GetDpiRatio(8), GetDpiRatio(34))
            txtPartNo.Width = GetDpiRatio(198)
            txtPartNo.Text = ""
            txtPartNo.Enabled = True
            txtPartNo.Focus()
        Else
            lblPart.Visible = True
            lblQty.Visible = True
            txtQty.Visible = True
            txtPartNo.Location = New Point(GetDpiRatio(61), GetDpiRatio(34))
            txtPartNo.Width = GetDpiRatio(145)

            TvData = CType(Me.pnlSub.Tag, treeViewData)
            txtPartNo.Text = TvData.PartNo
            ' Only a manual receipt takes a part number; a change keeps the row's.
            txtPartNo.Enabled = (lblState.Text = "Manual receipt")
            txtQty.Text = TvData.Qty
            txtQty.SelectionStart = 0
            txtQty.SelectionLength = (txtQty.Text.Length)
            txtQty.Focus()

        End If

        txtPartNo.Focus()

    End Sub

    ''' <summary>
    ''' Enter in the part box saves at once in carton mode, since no quantity is needed; otherwise
    ''' it moves to the quantity box with its text selected.
    ''' </summary>
    Private Sub txtPartNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPartNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If chkCarton.Checked = True Then
                btnSave_Click(Nothing, Nothing)
            Else
                txtQty.SelectAll()
                txtQty.Focus()
            End If
        End If
    End Sub

    Private Sub txtQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQty.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the quantity box saves through the same path as the Save button.
            btnSave_Click(Nothing, Nothing)
        End If
    End Sub


#End Region

#Region " Private Function "

    ''' <summary>
    ''' Fills cboType with two fixed codes and binds the invoice and location lists from the server.
    ''' Each list's selection is reset to none after binding. A failure while loading is swallowed,
    ''' so the form still opens, with empty lists.
    ''' </summary>
    Private Sub S_INIT_FORM()

        pnlSub.Visible = False

        cboType.Items.Clear()
        cboType.Items.Add("M")
        cboType.Items.Add("G")
        cboType.SelectedIndex = 0

        Try

            cboInvoice.DataSource = GF_GET_INVOICE(mInvoiceType)
            cboInvoice.DisplayMember = "INVOICE_NO"
            cboInvoice.ValueMember = "INVOICE_NO"
            cboInvoice.SelectedIndex = -1

            cboLocation.DataSource = GF_GET_LOCATION()
            cboLocation.DisplayMember = "LOCATION"
            cboLocation.ValueMember = "LOCATION"
            cboLocation.SelectedIndex = -1
        Catch Ex As Exception
        End Try

        treeViewList.Nodes.Clear()
        lblMsg.Text = ""
        cboInvoice.Focus()

    End Sub

    ''' <summary>
    ''' Sorts each scan by its shape. A leading "%" means an invoice; exactly 4 characters means a
    ''' location; 23 or 24 characters with "-" at index 16 of the trimmed text means a carton.
    ''' Anything else must end in 8 numeric characters, which are the quantity. For example,
    ''' "ABC12345600000012" (17 characters) gives part "ABC123456" and quantity Val("00000012") =
    ''' 12, sent as "12".
    ''' </summary>
    Public Overrides Sub ScanEvent(ByVal ScanData As String)

        ' Scans are acted on only when modVariable.ActiveForm equals "frmMain".
        If modVariable.ActiveForm <> "frmMain" Then Exit Sub

        If ScanData.Trim.Substring(0, 1) = "%" Then   ''문자열 첫째 문자가 %면 인보이스 번호이다.
            ' Setting the text fires cboInvoice_TextChanged, which clears the tree, so the tree
            ' must be built after this assignment.
            cboInvoice.Text = ScanData.Trim.Substring(1)
            S_ShowTreeView(ScanData.Trim.Substring(1), "")

        ElseIf ScanData.Length = 4 Then '문자열 길이가 4면 로케이션이다.
            S_SetLocation(ScanData)
        ElseIf (ScanData.Length = 23 Or ScanData.Length = 24) AndAlso ScanData.Trim.Substring(16, 1) = "-" Then
            ' A carton scan sends only the carton number; the type, part and quantity are sent
            ' empty.
            F_Receipt(ScanData.Trim, "", "", "")
        Else
            ' At least 9 characters are required, so the part number has at least one character
            ' before the 8-character quantity.
            If ScanData.Length < 9 OrElse Not IsNumeric(ScanData.Substring(ScanData.Length - 8).Trim) Then
                Call clsMessageBox.ErrorMsg("Barcode is wrong.", "") : Exit Sub
            End If

            Dim strPartNo As String = ScanData.Substring(0, ScanData.Length - 8).ToUpper
            Dim strQty As String = Val(ScanData.Substring(ScanData.Length - 8)).ToString.Trim

            F_Receipt("", cboType.Text, strPartNo, strQty)
        End If


    End Sub

    ''' <summary>
    ''' The scanned code is matched against the ValueMember ("LOCATION") of the bound list, and any
    ''' exception is ignored. F_Receipt later refuses to post while SelectedIndex is -1.
    ''' </summary>
    Private Sub S_SetLocation(ByVal Location As String)

        Try

            cboLocation.SelectedValue = Location

        Catch Ex As Exception
        End Try



    End Sub


    ''' <summary>
    ''' Asks the invoice's procedure (S1) for its rows and returns the first table. On a non-"E0000"
    ''' code or an exception, it shows the error and returns an empty table, so the caller draws an
    ''' empty tree.
    ''' </summary>
    Private Function F_InvoiceList(ByVal asInvoiceNo As String) As DataTable

        Dim lsPrcName As String = ""
        Dim InData, InValue As New ArrayList
        Dim ResultData As New clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim ls_comp As String = ""
            Dim ls_ware As String = ""
            Dim ls_loca As String = ""
            Dim ls_inv_no As String = ""
            Dim ls_data As String = ""

            ' Each field is upper-cased and right-padded to 40 characters. PadRight never
            ' shortens, so fields keep their positions only while each value is at most 40
            ' characters. Here the four fields make 160 characters, with the location left blank.
            ls_comp = G_COMPANY.ToUpper.PadRight(40, " ")
            ls_ware = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            ls_loca = String.Empty.ToUpper.PadRight(40, " ")
            ls_inv_no = asInvoiceNo.ToUpper.PadRight(40, " ")

            ls_data = ls_comp & ls_ware & ls_loca & ls_inv_no

            ' The same invoice-type-to-procedure mapping is repeated in all four server calls, so
            ' a new type must be added in each of them.
            Select Case mInvoiceType
                Case "MI"
                    lsPrcName = "[dbo].[SP_P01020]"
                Case "SI"
                    lsPrcName = "[dbo].[SP_P01030]"
                Case "DI"                                                   '21.경영평가 20081126 수정
                    lsPrcName = "[dbo].[SP_P01040]"
                Case "EI"
                    lsPrcName = "[dbo].[SP_P01050]"

            End Select

            ' Every call sends the same five parameters in this order, with only the @IN_TYPE code
            ' and @IN_DATA changing.
            InData.Add("@IN_TYPE") : InValue.Add("S1")
            InData.Add("@IN_LANGUAGE") : InValue.Add(G_LANGUAGE)
            InData.Add("@iN_IP") : InValue.Add(G_IP)
            InData.Add("@IN_USERID") : InValue.Add(G_USER_ID)
            InData.Add("@IN_DATA") : InValue.Add(ls_data)

            ResultData = WebClient.StoredProcedure(lsPrcName, InData, InValue)

            If ResultData.Code = "E0000" Then
                Return ResultData.dtSet.Tables(0)
            Else
                Call clsMessageBox.ErrorMsg(ResultData.Msg, ResultData.Code)
                Return New DataTable
            End If
        Catch Ex As Exception
            Call clsMessageBox.ErrorMsg(Ex)
            Return New DataTable
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Builds one root per run of rows sharing PartNo &amp; MG_Gbn. This relies on the rows of a
    ''' group being adjacent: only a change of key opens a new root, so a key that reappears later
    ''' gets a second root. A child whose OccurDate equals asInDate is selected afterwards.
    ''' </summary>
    Private Sub S_ShowTreeView(ByVal asInvoiceNo As String, ByVal asInDate As String)

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim lsNodeKey As String = "", lsNode As String = ""

            If asInvoiceNo.Trim.Length = 0 Then
                Call clsMessageBox.ErrorMsg("Enter the invoice No.", "") : Exit Sub
            End If

            Dim Data As New DataTable
            Dim nList As treeViewData
            Dim i, k, iSelectIndex, jSelectIndex As Integer

            Data = F_InvoiceList(asInvoiceNo.Trim)

            treeViewList.Nodes.Clear()

            Dim vName1 As String = ""
            Dim vTrees As TreeNode
            Dim vSubTree As TreeNode
            Dim vApdPartNo As treeViewData
            iSelectIndex = -1
            jSelectIndex = -1

            With Data
                For i = 0 To Data.Rows.Count - 1
                    nList = New treeViewData

                    nList.NodeType = "ROOT"
                    nList.PartNo = .Rows(i).Item("MPART_NO").ToString.Trim
                    nList.InvQty = .Rows(i).Item("INV_QTY").ToString.Trim
                    nList.InTotQty = .Rows(i).Item("IN_QTY").ToString.Trim
                    nList.MG_Gbn = .Rows(i).Item("MGGBN").ToString.Trim
                    nList.Bar_Gbn = .Rows(i).Item("BAR_GBN").ToString.Trim
                    nList.Cartonbox = .Rows(i).Item("CARTONBOX").ToString.Trim

                    ' A root's label shows received over invoiced quantity, each padded to 6
                    ' digits. For example, IN_QTY 30 and INV_QTY 100 for part X give
                    ' "[000030/000100] X". It turns blue when the two strings are equal.
                    If vName1 <> (nList.PartNo & nList.MG_Gbn) Then
                        vName1 = (nList.PartNo & nList.MG_Gbn)
                        lsNodeKey = "[" & nList.InTotQty.ToString.PadLeft(6, "0") & "/" & nList.InvQty.ToString.PadLeft(6, "0") & "] " & nList.PartNo

                        vTrees = New TreeNode(lsNodeKey)
                        vTrees.Tag = nList

                        If nList.InvQty = nList.InTotQty Then
                            vTrees.ForeColor = Color.Blue
                        End If

                        ' Rescans from the group's first row and adds a child for each row until
                        ' the key changes or LOCATION is blank. Later rows of the same group never
                        ' start a root, because vName1 still matches. A blank location therefore
                        ' ends the group's children, even if rows with locations follow it.
                        For k = i To Data.Rows.Count - 1
                            vApdPartNo = New treeViewData

                            If vName1 <> .Rows(k).Item("MPART_NO").ToString.Trim & .Rows(k).Item("MGGBN").ToString.Trim OrElse _
                                        .Rows(k).Item("LOCATION").ToString.Trim = "" Then
                                Exit For
                            End If

                            vApdPartNo.NodeType = "SUB"
                            vApdPartNo.OccurDate = .Rows(k).Item("OCCUR_DT").ToString
                            vApdPartNo.Location = .Rows(k).Item("LOCATION").ToString.Trim
                            vApdPartNo.PartNo = .Rows(k).Item("MPART_NO").ToString.Trim
                            vApdPartNo.Qty = .Rows(k).Item("Qty").ToString.Trim
                            vApdPartNo.MG_Gbn = .Rows(k).Item("MGGBN").ToString.Trim
                            vApdPartNo.Bar_Gbn = .Rows(k).Item("BAR_GBN").ToString.Trim
                            vApdPartNo.Cartonbox = .Rows(k).Item("CARTONBOX").ToString.Trim

                            ' Carton rows show the carton number in parentheses. The red for
                            ' "----" is applied after the brown for a carton row, so red wins when
                            ' both apply.
                            If vApdPartNo.Bar_Gbn = "C" Then
                                lsNode = "[" & vApdPartNo.Qty.ToString.PadLeft(6, "0") & "] " & vApdPartNo.Location & "  (" & vApdPartNo.Cartonbox & ")"
                            Else
                                lsNode = "[" & vApdPartNo.Qty.ToString.PadLeft(6, "0") & "] " & vApdPartNo.Location
                            End If


                            vSubTree = New TreeNode(lsNode)

                            If vApdPartNo.Bar_Gbn = "C" Then vSubTree.ForeColor = Color.Brown

                            If vApdPartNo.Location = "----" Then vSubTree.ForeColor = Color.Red

                            vSubTree.Tag = vApdPartNo
                            vTrees.Nodes.Add(vSubTree)

                            ' The root has not been added yet, so the current node count is the
                            ' index it will get. If several rows match, the last one is selected.
                            If asInDate = vApdPartNo.OccurDate Then
                                iSelectIndex = treeViewList.Nodes.Count
                                jSelectIndex = vTrees.Nodes.Count - 1
                            End If

                        Next

                        treeViewList.Nodes.Add(vTrees)
                    End If

                Next
            End With

            ' Selects the matched child, scrolls to it and opens its root so the newly posted row
            ' is visible.
            If iSelectIndex > -1 Then
                treeViewList.SelectedNode = treeViewList.Nodes(iSelectIndex).Nodes(jSelectIndex)
                treeViewList.Nodes(iSelectIndex).Nodes(jSelectIndex).EnsureVisible()
                treeViewList.Nodes(iSelectIndex).Expand()
            End If

        Catch ex As Exception
            Call clsMessageBox.ErrorMsg(ex)
        Finally
            treeViewList.Focus()
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Posts a receipt (I1). It requires an invoice number and a location, and returns False,
    ''' without calling the server, when either is missing. Nine 40-character fields (360
    ''' characters) are sent, with the fifth left blank. On "E0000" it reloads the tree, passing the
    ''' first cell of the first returned table as the date to preselect. It returns True only in
    ''' that case.
    ''' </summary>
    Private Function F_Receipt(ByVal asCartonbox As String, ByVal asMG_Gbn As String, ByVal asPartNo As String _
                                   , ByVal asQty As String) As Boolean

        Dim lsPrcName As String = ""
        Dim InData, InValue As New ArrayList
        Dim ResultData As New clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            If cboInvoice.Text.Trim.Length = 0 Then
                Call clsMessageBox.ErrorMsg("Enter the invoice No.", "")
                Exit Function
            End If

            If cboLocation.SelectedIndex = -1 Then Call clsMessageBox.ErrorMsg("Select the location", "") : Exit Function

            Dim ls_comp As String = ""
            Dim ls_ware As String = ""
            Dim ls_loca As String = ""
            Dim ls_inv_no As String = ""
            Dim ls_in_no As String = ""
            Dim ls_gb As String = ""
            Dim ls_mg_gb As String = ""
            Dim ls_part_no As String = ""
            Dim ls_qty As String = ""
            Dim ls_data As String = ""

            ls_comp = G_COMPANY.ToUpper.PadRight(40, " ")
            ls_ware = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            ' The location comes from the bound list value, not from a tree row.
            ls_loca = cboLocation.SelectedValue.ToString.ToUpper.PadRight(40, " ")
            ls_inv_no = cboInvoice.Text.ToUpper.PadRight(40, " ")
            ls_in_no = String.Empty.ToUpper.PadRight(40, " ")
            ls_gb = asCartonbox.ToUpper.PadRight(40, " ")
            ls_mg_gb = asMG_Gbn.ToUpper.PadRight(40, " ")
            ls_part_no = asPartNo.ToUpper.PadRight(40, " ")
            ls_qty = asQty.ToUpper.PadRight(40, " ")

            ls_data = ls_comp & ls_ware & ls_loca & ls_inv_no & ls_in_no & ls_gb & ls_mg_gb & ls_part_no & ls_qty

            Select Case mInvoiceType
                Case "MI"
                    lsPrcName = "[dbo].[SP_P01020]"
                Case "SI"
                    lsPrcName = "[dbo].[SP_P01030]"
                Case "DI"   '21.경영평가 20081126 수정
                    lsPrcName = "[dbo].[SP_P01040]"
                Case "EI"
                    lsPrcName = "[dbo].[SP_P01050]"

            End Select

            InData.Add("@IN_TYPE") : InValue.Add("I1")
            InData.Add("@IN_LANGUAGE") : InValue.Add(G_LANGUAGE)
            InData.Add("@iN_IP") : InValue.Add(G_IP)
            InData.Add("@IN_USERID") : InValue.Add(G_USER_ID)
            InData.Add("@IN_DATA") : InValue.Add(ls_data)

            ResultData = WebClient.StoredProcedure(lsPrcName, InData, InValue)

            If ResultData.Code = "E0000" Then
                lblMsg.ForeColor = Color.Blue
                ' The result line shows location, quantity and part for a part receipt, for
                ' example "S : [A001|000012] ABC". It shows location and carton for a carton
                ' receipt.
                If ls_gb.Trim = "" Then
                    lblMsg.Text = "S : [" & ls_loca.Trim & "|" & ls_qty.Trim.PadLeft(6, "0") & "] " & ls_part_no.Trim
                    S_ShowTreeView(cboInvoice.Text.Trim, ResultData.dtSet.Tables(0).Rows(0).Item(0).ToString)
                Else
                    lblMsg.Text = "S : [" & ls_loca.Trim & "] " & ls_gb.Trim
                    S_ShowTreeView(cboInvoice.Text.Trim, ResultData.dtSet.Tables(0).Rows(0).Item(0).ToString)
                End If

                Return True
            Else
                ' On failure the same line is shown in red with "F :", and the server's message
                ' and code are displayed.
                lblMsg.ForeColor = Color.Red
                If ls_gb.Trim = "" Then
                    lblMsg.Text = "F : [" & ls_loca.Trim & "|" & ls_qty.Trim.PadLeft(6, "0") & "] " & ls_part_no.Trim
                Else
                    lblMsg.Text = "F : [" & ls_loca.Trim & "] " & ls_gb.Trim
                End If

                clsMessageBox.ErrorMsg(ResultData.Msg, ResultData.Code)
                Return False
            End If
        Catch Ex As Exception
            lblMsg.ForeColor = Color.Red
            lblMsg.Text = "System error!"
            Call clsMessageBox.ErrorMsg(Ex)

            Return False
        Finally
            treeViewList.Focus()
            Cursor.Current = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Deletes the selected child row (D1) after asking for confirmation. On success it removes
    ''' only that node locally, without reloading, so the root's received and invoiced label keeps
    ''' its old figures.
    ''' </summary>
    Private Sub S_InvoiceDelete()

        Dim lsPrcName As String = ""
        Dim InData, InValue As New ArrayList
        Dim ResultData As New clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            ' An empty tree ends the delete quietly, before the selection is read.
            If treeViewList.Nodes.Count = 0 Then Exit Sub

            Dim TmpData As treeViewData = treeViewList.SelectedNode.Tag
            If TmpData.NodeType <> "SUB" Then
                Call clsMessageBox.ErrorMsg("Select the Part Number", "") : Exit Sub
            End If

            Dim TvData As New treeViewData
            TvData = CType(treeViewList.SelectedNode.Tag, treeViewData)

            If TvData.Location = "----" Then
                Call clsMessageBox.ErrorMsg("Can not delete.", "") : Exit Sub
            End If

            If TvData.Bar_Gbn = "C" Then
                ' Carton rows are confirmed by their carton number; other rows show part, quantity
                ' and location.
                If clsMessageBox.QuestionMsg("Carton box : " & TvData.Cartonbox & vbNewLine & "Would you like to delete?") <> DialogResult.Yes Then Exit Sub
            Else
                If clsMessageBox.QuestionMsg("PartNo. : " & TvData.PartNo & vbNewLine _
                                            & "Qty     : " & TvData.Qty & vbNewLine _
                                            & "Location: " & TvData.Location & vbNewLine _
                                            & "Would you like to delete?") <> DialogResult.Yes Then Exit Sub
            End If

            Dim ls_comp As String = ""
            Dim ls_ware As String = ""
            Dim ls_loca As String = ""
            Dim ls_inv_no As String = ""
            Dim ls_occ_dt As String = ""
            Dim ls_gb As String = ""
            Dim ls_mg_gb As String = ""
            Dim ls_part_no As String = ""
            Dim ls_qty As String = ""
            Dim ls_data As String = ""

            ls_comp = G_COMPANY.ToUpper.PadRight(40, " ")
            ls_ware = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            ls_loca = TvData.Location.ToUpper.PadRight(40, " ")
            ls_inv_no = cboInvoice.Text.Trim.ToUpper.PadRight(40, " ")
            ' OccurDate fills the fifth field, which F_Receipt leaves blank.
            ls_occ_dt = TvData.OccurDate.ToUpper.PadRight(40, " ")
            ls_gb = TvData.Cartonbox.ToUpper.PadRight(40, " ")
            ls_mg_gb = TvData.MG_Gbn.ToUpper.PadRight(40, " ")
            ls_part_no = TvData.PartNo.ToUpper.PadRight(40, " ")
            ls_qty = TvData.Qty.ToUpper.PadRight(40, " ")

            ls_data = ls_comp & ls_ware & ls_loca & ls_inv_no & ls_occ_dt & ls_gb & ls_mg_gb & ls_part_no & ls_qty
            Select Case mInvoiceType
                Case "MI"
                    lsPrcName = "[dbo].[SP_P01020]"
                Case "SI"
                    lsPrcName = "[dbo].[SP_P01030]"
                Case "DI"                                           '21.경영평가 20081126 수정
                    lsPrcName = "[dbo].[SP_P01040]"
                Case "EI"
                    lsPrcName = "[dbo].[SP_P01050]"

            End Select

            InData.Add("@IN_TYPE") : InValue.Add("D1")
            InData.Add("@IN_LANGUAGE") : InValue.Add(G_LANGUAGE)
            InData.Add("@iN_IP") : InValue.Add(G_IP)
            InData.Add("@IN_USERID") : InValue.Add(G_USER_ID)
            InData.Add("@IN_DATA") : InValue.Add(ls_data)

            ResultData = WebClient.StoredProcedure(lsPrcName, InData, InValue)

            If ResultData.Code = "E0000" Then
                ' The node is removed only after the server reports "E0000"; any other code keeps
                ' the tree unchanged.
                treeViewList.SelectedNode.Remove()
                lblMsg.Text = "S : Completed."
                Call clsMessageBox.InfoMsg("Completed.")
            Else
                lblMsg.Text = ""
                Call clsMessageBox.ErrorMsg(ResultData.Msg, ResultData.Code)
            End If

        Catch Ex As Exception
            lblMsg.Text = "System error!"
            Call clsMessageBox.ErrorMsg(Ex)

        Finally
            treeViewList.Focus()
            Cursor.Current = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Sends a quantity change (U1) for the row selected when the panel opened; pnlMain is disabled
    ''' meanwhile, so the selection cannot move. Declining the confirmation returns False with no
    ''' server call.
    ''' </summary>
    Private Function F_ReceiptChange() As Boolean

        Dim lsPrcName As String = ""
        Dim InData, InValue As New ArrayList
        Dim ResultData As New clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim TvData As treeViewData = CType(treeViewList.SelectedNode.Tag, treeViewData)

            If clsMessageBox.QuestionMsg("PartNo. : " & TvData.PartNo & vbNewLine _
                                        & "Qty     : " & TvData.Qty & vbNewLine _
                                        & "Location: " & TvData.Location & vbNewLine _
                                        & "================" & vbNewLine _
                                        & "Change Qty : " & txtQty.Text & vbNewLine _
                                        & "Would you like to change?") <> DialogResult.Yes Then

                Exit Function
            End If

            Dim ls_comp As String = ""
            Dim ls_ware As String = ""
            Dim ls_loca As String = ""
            Dim ls_inv_no As String = ""
            Dim ls_occ_dt As String = ""
            Dim ls_gb As String = ""
            Dim ls_mg_gb As String = ""
            Dim ls_part_no As String = ""
            Dim ls_qty As String = ""
            Dim ls_new_qty As String = ""
            Dim ls_data As String = ""

            ls_comp = G_COMPANY.ToUpper.PadRight(40, " ")
            ls_ware = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            ls_loca = TvData.Location.ToUpper.PadRight(40, " ")
            ls_inv_no = cboInvoice.Text.ToUpper.PadRight(40, " ")
            ls_occ_dt = TvData.OccurDate.ToUpper.PadRight(40, " ")
            ls_gb = TvData.Cartonbox.ToUpper.PadRight(40, " ")
            ls_mg_gb = TvData.MG_Gbn.ToUpper.PadRight(40, " ")
            ls_part_no = TvData.PartNo.ToUpper.PadRight(40, " ")
            ls_new_qty = txtQty.Text.ToUpper.PadRight(40, " ")
            ls_qty = TvData.Qty.ToUpper.PadRight(40, " ")

            ' Ten fields, 400 characters: the new quantity comes before the old one.
            ls_data = ls_comp & ls_ware & ls_loca & ls_inv_no & ls_occ_dt & ls_gb & ls_mg_gb & ls_part_no & ls_new_qty & ls_qty

            Select Case mInvoiceType
                Case "MI"
                    lsPrcName = "[dbo].[SP_P01020]"
                Case "SI"
                    lsPrcName = "[dbo].[SP_P01030]"
                Case "DI"                                       '21.경영평가 20081126 수정
                    lsPrcName = "[dbo].[SP_P01040]"
                Case "EI"
                    lsPrcName = "[dbo].[SP_P01050]"

            End Select

            InData.Add("@IN_TYPE") : InValue.Add("U1")
            InData.Add("@IN_LANGUAGE") : InValue.Add(G_LANGUAGE)
            InData.Add("@iN_IP") : InValue.Add(G_IP)
            InData.Add("@IN_USERID") : InValue.Add(G_USER_ID)
            InData.Add("@IN_DATA") : InValue.Add(ls_data)

            ResultData = WebClient.StoredProcedure(lsPrcName, InData, InValue)

            If ResultData.Code = "E0000" Then
                Dim lsTreeText As String = ""

                ' TvData is a copy of the Tag, so the edited copy must be stored back for later
                ' change or delete calls to see the new quantity. The new label is built without
                ' the carton suffix that S_ShowTreeView adds.
                TvData.Qty = txtQty.Text
                lsTreeText = "[" & TvData.Qty.ToString.PadLeft(6, "0") & "] " & TvData.Location
                treeViewList.SelectedNode.Text = lsTreeText
                treeViewList.SelectedNode.Tag = TvData

                lblMsg.Text = "S : Completed."
                Call clsMessageBox.InfoMsg("Completed.")

                Return True
            Else
                ' On failure the node keeps its old text and Tag, and the panel stays open.
                lblMsg.Text = ""
                Call clsMessageBox.ErrorMsg(ResultData.Msg, ResultData.Code)

                Return False
            End If

        Catch Ex As Exception
            lblMsg.Text = "System error!"
            Call clsMessageBox.ErrorMsg(Ex)
            Return False
        Finally
            treeViewList.Focus()
            Cursor.Current = Cursors.Default
        End Try

    End Function


#End Region

End Class
