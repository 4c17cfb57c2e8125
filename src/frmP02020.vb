''' <summary>
''' Issues stock against an invoice from a scanner-driven form, with the invoice type given to the
''' constructor choosing which stored procedure, SP_P02020 to SP_P02050, serves both reading and
''' issuing. S_ShowTreeView fetches the invoice's lines through F_InvoiceList and shows each part
''' and MGGBN pair as a root node, with its stock locations as child nodes; every node carries a
''' treeViewData in its Tag. Issues reach F_InvIssue from ScanEvent, which parses a scanned carton
''' or part-and-quantity barcode against the chosen location. They also come from the pnlSub popup,
''' which btnManual_Click opens and btnSave_Click confirms. A successful issue rebuilds the tree and
''' reselects the issued part, so the shown quantities are reread from the server after each issue.
''' </summary>
Public Class frmP02020
    Inherits ScanBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

#End Region


    ''' <summary>
    ''' Per-node record stored in each TreeNode.Tag and in pnlSub.Tag; being a structure, each
    ''' assignment to a Tag boxes its own copy, so later changes to the loop variable in
    ''' S_ShowTreeView never alter a node already built. Root nodes fill only PartNo, the two
    ''' quantities and ST_MgGbn, and leave the stock fields empty.
    ''' </summary>
    Private Structure treeViewData
        Dim NodeType As String      'Node type (Root, Sub)
        Dim PartNo As String        'Sending part number
        Dim INV_Qty As String       'Invoice quantity
        Dim IN_Qty As String        'Issued quantity
        Dim ST_Loc As String        'Stock location
        Dim ST_Qty As String        'Stock quantity
        Dim ST_Date As String       'Stock date
        Dim ST_DefYN As String      'Stock default location YN
        Dim ST_CartonBox As String  'Stock Carton box
        Dim ST_MgGbn As String      'MG_Gbn
    End Structure

    ''' <summary>
    ''' Invoice type from the constructor; "MO", "SO", "DO" or "EO" choose the stored procedure in
    ''' F_InvoiceList and F_InvIssue, and it is also passed to GF_GET_INVOICE when the invoice list
    ''' is loaded.
    ''' </summary>
    Private mInvoiceType As String

    ''' <summary>
    ''' MyClass.New runs InitializeComponent first, so the controls exist before S_INIT_FORM fills
    ''' them; the parameterless constructor on its own never loads the lists.
    ''' </summary>
    Public Sub New(ByVal InvoiceType As String)
        MyClass.New()
        mInvoiceType = InvoiceType
        S_INIT_FORM()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If cboInvoice.Text.Trim().Length = 0 Then
            clsMessageBox.ErrorMsg("Enter the invoice No.", "")
            Exit Sub
        End If
        ' Empty part and MG_Gbn arguments mean the rebuilt tree normally has no root preselected.
        S_ShowTreeView(cboInvoice.Text.Trim(), "", "")
    End Sub

    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        Try
            cboInvoice.SelectedIndex = -1
            cboLocation.SelectedIndex = -1
            ' Clearing the selections, tree and message returns the form to the state S_INIT_FORM
            ' leaves it in, without reloading the lists from the server.
            treeViewList.Nodes.Clear()
            lblMsg.Text = ""

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManual.Click

        Dim treeViewDatas As treeViewData

        Try

            If cboInvoice.Text.Trim().Length = 0 Then
                clsMessageBox.ErrorMsg("Enter the invoice No.", "")
                Exit Sub
            End If
            If treeViewList.SelectedNode Is Nothing Then
                clsMessageBox.ErrorMsg("Select the Part Number", "")
                Exit Sub
            End If
            ' The cast unboxes the treeViewData stored in the node's Tag; root nodes are rejected
            ' next because they carry no location or stock quantity to issue from.
            treeViewDatas = CType(treeViewList.SelectedNode.Tag, treeViewData)
            If treeViewDatas.NodeType = "ROOT" Then
                clsMessageBox.ErrorMsg("Select the Part Number", "")
                Exit Sub
            End If
            ' Stock held in a carton box is issued through the carton path instead, where only the
            ' barcode is sent and part and quantity are left empty.
            If treeViewDatas.ST_CartonBox.Trim.Length > 0 Then
                clsMessageBox.ErrorMsg("Part Number is included in the carton box.", "")
                Exit Sub
            End If

            ' The popup starts in per-part mode showing the chosen location's stock; location,
            ' type and part are locked so only the quantity can be changed, and it defaults to the
            ' full stock quantity.
            txtLocation.Text = treeViewDatas.ST_Loc
            cboSubType.Text = treeViewDatas.ST_MgGbn
            txtPartNo.Text = treeViewDatas.PartNo
            txtQty.Text = treeViewDatas.ST_Qty

            chkCarton.Checked = False
            txtLocation.Enabled = False
            cboSubType.Enabled = False
            txtPartNo.Enabled = False

            ' btnSave_Click and chkCarton_CheckStateChanged read the selected location back from
            ' this Tag, so it must be set before the popup is used.
            pnlSub.Tag = treeViewDatas
            ' Centres the popup on the form: with a form 240 wide and a panel 200 wide, X = 240/2
            ' - 200/2 = 20; CInt rounds the half-pixel cases.
            pnlSub.Location = New System.Drawing.Point(CInt(Width / 2 - pnlSub.Width / 2), CInt(Height / 2 - pnlSub.Height / 2))
            pnlSub.Visible = True
            pnlSub.BringToFront()

            ' Selecting the whole default quantity lets the user overtype it directly.
            txtQty.SelectionStart = 0
            txtQty.SelectionLength = txtQty.Text.Length
            txtQty.Focus()

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim treeViewDatas As treeViewData

        Try
            ' Carton mode sends only the barcode and the location kept in txtLocation from the
            ' selected node, leaving occur date, MG_Gbn, part and quantity empty.
            If chkCarton.Checked Then
                If txtPartNo.Text.Trim().Length = 0 Then
                    clsMessageBox.ErrorMsg("Enter barcode of cartonbox.", "")
                    Exit Sub
                End If
                If F_InvIssue(cboInvoice.Text.Trim(), txtLocation.Text, "", txtPartNo.Text.Trim(), "", "", "") Then
                    pnlMain.Enabled = True
                    pnlSub.Visible = False

                    clsMessageBox.InfoMsg("Completed.")
                End If

            Else
                ' Per-part mode issues from the location that btnManual_Click recorded in
                ' pnlSub.Tag.
                treeViewDatas = CType(pnlSub.Tag, treeViewData)

                If txtQty.Text.Trim().Length = 0 Then
                    clsMessageBox.ErrorMsg("Please enter the quantity.", "")
                    Exit Sub
                End If

                If Not IsNumeric(txtQty.Text.Trim()) Then
                    clsMessageBox.ErrorMsg("Only numbers can be input.", "")
                    Exit Sub
                End If

                ' Val compares numerically, so with stock "10" an entry of "12" is rejected while
                ' "10" passes; IsNumeric above has already kept non-numeric text away from this
                ' check.
                If Val(treeViewDatas.ST_Qty) < Val(txtQty.Text.Trim()) Then
                    clsMessageBox.ErrorMsg("Can not exceed the quantity in stock.", "")
                    Exit Sub
                End If

                If F_InvIssue(cboInvoice.Text.Trim(), treeViewDatas.ST_Loc, treeViewDatas.ST_Date, "", treeViewDatas.ST_MgGbn, treeViewDatas.PartNo, txtQty.Text.Trim) Then

                    ' Only a successful issue closes the popup; on failure it stays open with the
                    ' entered values so the user can correct them and retry.
                    pnlMain.Enabled = True
                    pnlSub.Visible = False

                    clsMessageBox.InfoMsg("Completed.")
                End If
            End If

        Catch ex As Exception
            treeViewList.Focus()
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Closing discards the popup without issuing; pnlSub.Tag keeps the last node until
    ''' btnManual_Click replaces it.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        pnlMain.Enabled = True
        pnlSub.Visible = False
    End Sub


    ''' <summary>
    ''' Switches the popup between carton mode, where txtPartNo takes a carton barcode, and per-part
    ''' mode, which reloads the fields from pnlSub.Tag.
    ''' </summary>
    Private Sub chkCarton_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCarton.CheckStateChanged
        Dim treeViewDatas As treeViewData

        If chkCarton.Checked = True Then

            lblPart.Visible = False
            lblQty.Visible = False
            txtQty.Visible = False
            lblLocation.Visible = False
            txtLocation.Visible = False

            ' Carton mode fixes cboType on its first item, "M", and locks it.
            cboType.SelectedIndex = 0
            cboType.Enabled = False

            ' The part box moves left into the space of the hidden label and widens from 145 to
            ' 198 so a carton barcode fits; positions pass through GetDpiRatio.
            txtPartNo.Location = New Point(GetDpiRatio(8), GetDpiRatio(61))
            txtPartNo.Width = GetDpiRatio(198)
            txtPartNo.Text = ""
            txtPartNo.Enabled = True
            txtPartNo.Focus()
        Else

            lblPart.Visible = True
            lblQty.Visible = True
            txtQty.Visible = True
            lblLocation.Visible = True
            txtLocation.Visible = True

            txtPartNo.Location = New Point(GetDpiRatio(61), GetDpiRatio(61))
            txtPartNo.Width = GetDpiRatio(145)

            ' Restores the values of the node chosen in btnManual_Click, undoing anything typed
            ' while in carton mode.
            treeViewDatas = CType(pnlSub.Tag, treeViewData)

            txtLocation.Text = treeViewDatas.ST_Loc
            txtLocation.Enabled = False

            cboSubType.SelectedValue = treeViewDatas.ST_MgGbn
            cboSubType.Enabled = False

            txtPartNo.Text = treeViewDatas.PartNo
            txtPartNo.Enabled = False

            txtQty.Text = treeViewDatas.ST_Qty
            txtQty.SelectionStart = 0
            txtQty.SelectionLength = txtQty.Text.Length
            txtQty.Focus()

        End If
        ' This runs in both branches, so focus ends in txtPartNo even after the quantity box was
        ' focused above.
        txtPartNo.Focus()

    End Sub

    ''' <summary>
    ''' Forces the invoice number to upper case while putting the caret back where the user was
    ''' typing.
    ''' </summary>
    Private Sub cboInvoice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInvoice.TextChanged
        Dim lnSelectionStart As Integer

        lnSelectionStart = cboInvoice.SelectionStart
        cboInvoice.Text = cboInvoice.Text.ToUpper()
        cboInvoice.Select(lnSelectionStart, 0)

        ' Any edit to the invoice clears the tree and the last message, so a shown tree never
        ' belongs to an invoice other than the one typed.
        lblMsg.Text = ""
        treeViewList.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' In carton mode, Enter after a scanned barcode saves at once; otherwise it moves to the
    ''' quantity box.
    ''' </summary>
    Private Sub txtPartNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPartNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If chkCarton.Checked Then
                btnSave_Click(Nothing, Nothing)
            Else
                txtQty.SelectAll()
                txtQty.Focus()
            End If
        End If
    End Sub

    Private Sub txtQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQty.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' btnSave_Click is called with Nothing arguments; it does not use sender or e.
            btnSave_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Fills the fixed type lists, then loads invoices and locations from the server; a failure
    ''' while loading is swallowed, so the form still opens with whatever lists were filled before
    ''' it.
    ''' </summary>
    Private Sub S_INIT_FORM()

        pnlSub.Visible = False
        cboType.Items.Clear()
        cboType.Items.Add("M")
        cboType.Items.Add("G")
        cboType.SelectedIndex = 0

        cboSubType.Items.Clear()
        cboSubType.Items.Add("M")
        cboSubType.Items.Add("G")
        cboSubType.SelectedIndex = 0

        Try
            '**********Invoice**********
            cboInvoice.DataSource = GF_GET_INVOICE(mInvoiceType)
            cboInvoice.DisplayMember = "INVOICE_NO"
            cboInvoice.ValueMember = "INVOICE_NO"
            cboInvoice.SelectedIndex = -1

            '**********Location**********
            Dim dtLocation As New DataTable
            dtLocation = GF_GET_LOCATION()
            ' The location list is bound to a copy of the returned table.
            cboLocation.DataSource = dtLocation.Copy()
            cboLocation.DisplayMember = "LOCATION"
            cboLocation.ValueMember = "LOCATION"
            cboLocation.SelectedIndex = -1

        Catch ex As Exception
        End Try

        treeViewList.Nodes.Clear()
        lblMsg.Text = ""
        cboInvoice.Focus()

    End Sub

    ''' <summary>
    ''' Handles a scan: a "%" prefix changes the invoice, 4 characters select a location, and
    ''' anything else is issued against the current invoice and location.
    ''' </summary>
    Public Overrides Sub ScanEvent(ByVal ScanData As String)
        Dim lsPartTemp As String
        Dim lsPartNo As String
        Dim lsQty As String

        Try


            ' Scans are ignored unless ActiveForm is "frmMain".
            If ActiveForm <> "frmMain" Then Exit Sub

            ' Invoice change
            If ScanData.Trim().Substring(0, 1) = "%" Then
                ' Text after "%" becomes the invoice number and its tree is loaded straight away,
                ' without the Search button.
                cboInvoice.Text = ScanData.Trim().Substring(1)
                S_ShowTreeView(ScanData.Trim().Substring(1), "", "")
                Exit Sub
            End If

            'Location of 4 digits
            If ScanData.Length = 4 Then
                ' This runs before the invoice and location checks, so a location can be scanned
                ' before an invoice is chosen.
                S_SetLocation(ScanData)
                Exit Sub
            End If

            If cboInvoice.Text.Trim().Length = 0 Then
                clsMessageBox.ErrorMsg("Enter the invoice No.", "")
                Exit Sub
            End If

            ' Scanned issues need both an invoice and a location; the location comes from
            ' cboLocation, not from any tree node.
            If cboLocation.SelectedIndex = -1 Then
                clsMessageBox.ErrorMsg("Select the location.", "")
                Exit Sub
            End If

            '********************************************************
            'Extract 
            '********************************************************
            'Case 1 : Carton box barcode (23 or 24 digits, "-" at the 17th digit)

            If ScanData.Length = 23 Or ScanData.Length = 24 Then
                ' A 23- or 24-character scan with "-" at index 16 is sent whole as the carton
                ' barcode; one without "-" falls to the part-and-quantity split.
                If ScanData.Substring(16, 1) = "-" Then
                    lsPartTemp = ScanData
                    lsPartNo = ""
                    lsQty = ""
                Else
                    'Case 2 : Part No. followed by an 8-digit quantity
                    lsPartTemp = ""

                    If ScanData.Length < 9 Then
                        clsMessageBox.ErrorMsg("Barcode is wrong.", "")
                        Exit Sub
                    ElseIf IsNumeric(ScanData.Substring(ScanData.Length - 8).Trim()) = False Then
                        clsMessageBox.ErrorMsg("Barcode is wrong.", "")
                        Exit Sub
                    Else
                        ' The last 8 characters are the quantity and the rest the part number;
                        ' e.g. "ABCD00000025" gives part "ABCD" and quantity "25", since Val drops
                        ' the leading zeros.
                        lsPartNo = ScanData.Substring(0, ScanData.Length - 8).ToUpper()
                        lsQty = Val(ScanData.Substring(ScanData.Length - 8)).ToString().Trim()
                    End If

                End If

            Else
                'Case 2 : Part No. followed by an 8-digit quantity
                lsPartTemp = ""

                If ScanData.Length < 9 Then
                    clsMessageBox.ErrorMsg("Barcode is wrong.", "")
                    Exit Sub
                ElseIf IsNumeric(ScanData.Substring(ScanData.Length - 8).Trim()) = False Then
                    clsMessageBox.ErrorMsg("Barcode is wrong.", "")
                    Exit Sub
                Else
                    lsPartNo = ScanData.Substring(0, ScanData.Length - 8).ToUpper()
                    lsQty = Val(ScanData.Substring(ScanData.Length - 8)).ToString().Trim()
                End If
            End If

            ' cboType supplies MG_Gbn for scanned parts; the Boolean result is not needed here
            ' because F_InvIssue reports success or failure in lblMsg itself.
            F_InvIssue(cboInvoice.Text.Trim(), cboLocation.SelectedValue.ToString(), "", lsPartTemp, cboType.Text, lsPartNo, lsQty)

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Selects the location whose value equals the scanned code; errors from the assignment are
    ''' ignored.
    ''' </summary>
    Private Sub S_SetLocation(ByVal Location As String)

        Try
            cboLocation.SelectedValue = Location
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reads the invoice's lines with an "S1" call whose data is one string of three 40-character
    ''' fields (company, warehouse, invoice), each upper-cased and right-padded; e.g. invoice "ab12"
    ''' becomes "AB12" followed by 36 spaces.
    ''' </summary>
    Private Function F_InvoiceList(ByVal asInvoiceNo As String) As DataTable
        Dim lsProcedureName As String = ""

        Dim alParameter As New ArrayList()          'Stored Produe Parameter
        Dim alDataParm As New ArrayList()           'Stored Produe Parameter
        Dim Result As New PELVAVIO_WebService.clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim lsCompany As String = ""
            Dim lsWareHouse As String = ""
            Dim lsInvoiceNo As String = ""
            Dim lsData As String = ""

            lsCompany = G_COMPANY.ToUpper().PadRight(40, " ")                   'Company(40)
            lsWareHouse = G_WAREHOUSE.ToUpper().PadRight(40, " ")               'Warehouse(40)
            lsInvoiceNo = asInvoiceNo.ToUpper().PadRight(40, " ")               'Invoice NO.(40)

            lsData = lsCompany + lsWareHouse + lsInvoiceNo                      'Setting the parameters

            ' This is the same type-to-procedure mapping as in F_InvIssue, so reading and issuing
            ' for one form go to the same procedure.
            Select Case mInvoiceType
                Case "MO"
                    lsProcedureName = "[dbo].[SP_P02020]"
                Case "SO"
                    lsProcedureName = "[dbo].[SP_P02030]"
                Case "DO"
                    lsProcedureName = "[dbo].[SP_P02040]"
                Case "EO"
                    lsProcedureName = "[dbo].[SP_P02050]"
            End Select

            'Setting the Parameter
            alParameter.Add("@IN_TYPE")             'Stored Produe Parameter Type
            alParameter.Add("@IN_LANGUAGE")         'Stored Produe Langugage
            alParameter.Add("@iN_IP")               'Stored Produe Parameter IP
            alParameter.Add("@IN_USERID")           'Stored Produe Parameter UserID
            alParameter.Add("@IN_DATA")             'Stored Produe Parameter Data

            'Setting the Parameter Data
            alDataParm.Add("S1")                    'Parameter Type(S-select, I-Insert, U-Update)
            alDataParm.Add(G_LANGUAGE)              'Language
            alDataParm.Add(G_IP)                    'IP
            alDataParm.Add(G_USER_ID)               'Parameter UserID
            alDataParm.Add(lsData)                  'Parameter Data

            'Stored Produe Call
            Result = WebClient.StoredProcedure(lsProcedureName, alParameter, alDataParm)

            'Structure that returns the results
            If Result.Code = "E0000" Then
                ' "E0000" is success; any other code is shown and an empty table is returned, so
                ' S_ShowTreeView builds an empty tree.
                Return Result.dtSet.Tables(0)
            Else
                clsMessageBox.ErrorMsg(Result.Msg, Result.Code)
                Return New DataTable()
            End If

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            Return New DataTable()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Builds the tree from rows that must arrive grouped by MPART_NO plus MGGBN: one root per
    ''' group, children for the group's consecutive rows that have a location, then the root
    ''' matching asPartNo and asMG_Gbn is selected and expanded.
    ''' </summary>
    Private Sub S_ShowTreeView(ByVal asInvoiceNo As String, ByVal asPartNo As String, ByVal asMG_Gbn As String)
        Dim liLoopMaster As Integer             'Loop counter
        Dim liLoopDetail As Integer             'Loop counter

        Dim lsPartTemp As String = ""
        Dim lsMsg As String = ""

        Dim lidtData As New DataTable
        Dim lnrootNode As TreeNode
        Dim ltreeNode As TreeNode

        Dim ltreeViewDatas As treeViewData

        Dim lnSetNode As Integer            '2012-06-08

        Try
            Cursor.Current = Cursors.WaitCursor

            lidtData = F_InvoiceList(asInvoiceNo.Trim())
            treeViewList.Nodes.Clear()

            lnSetNode = -1
            'Input TreeNode
            For liLoopMaster = 0 To lidtData.Rows.Count - 1
                ltreeViewDatas = New treeViewData
                ltreeViewDatas.NodeType = "ROOT"
                ltreeViewDatas.PartNo = lidtData.Rows(liLoopMaster)("MPART_NO").ToString.Trim()
                ltreeViewDatas.INV_Qty = lidtData.Rows(liLoopMaster)("INV_QTY").ToString.Trim()
                ltreeViewDatas.IN_Qty = lidtData.Rows(liLoopMaster)("IN_QTY").ToString.Trim()
                ltreeViewDatas.ST_Loc = ""              'Node contains no location information
                ltreeViewDatas.ST_Qty = ""              'Node contains no QTY information
                ltreeViewDatas.ST_Date = ""             'Node contains no Date information
                ltreeViewDatas.ST_DefYN = ""            'Node contains no default  information
                ltreeViewDatas.ST_CartonBox = ""        'Node contains no carton box information
                ltreeViewDatas.ST_MgGbn = lidtData.Rows(liLoopMaster)("MGGBN").ToString.Trim()

                If lsPartTemp <> (ltreeViewDatas.PartNo & ltreeViewDatas.ST_MgGbn) Then
                    lsPartTemp = (ltreeViewDatas.PartNo & ltreeViewDatas.ST_MgGbn)
                    'Create Root Node
                    lsMsg = "[" & ltreeViewDatas.IN_Qty.ToString().PadLeft(6, "0") & "/" & ltreeViewDatas.INV_Qty.ToString().PadLeft(6, "0") & "] " & ltreeViewDatas.PartNo
                    lnrootNode = New TreeNode(lsMsg)
                    lnrootNode.Tag = ltreeViewDatas

                    ' The quantities are compared as strings, so blue marks a part only when both
                    ' columns come back in the same text form.
                    If ltreeViewDatas.INV_Qty = ltreeViewDatas.IN_Qty Then
                        lnrootNode.ForeColor = Color.Blue
                    End If

                    ' The loop starts at the group's own first row, so a group whose first row has
                    ' an empty LOCATION gets no children; it stops at the first row with another
                    ' key or an empty location.
                    For liLoopDetail = liLoopMaster To lidtData.Rows.Count - 1
                        If lsPartTemp <> (lidtData.Rows(liLoopDetail)("MPART_NO").ToString.Trim() + lidtData.Rows(liLoopDetail)("MGGBN").ToString.Trim()) OrElse lidtData.Rows(liLoopDetail)("LOCATION").ToString.Trim() = "" Then
                            Exit For
                        End If
                        ltreeViewDatas.NodeType = "SUB"
                        ltreeViewDatas.PartNo = lidtData.Rows(liLoopDetail)("MPART_NO").ToString.Trim()
                        ltreeViewDatas.INV_Qty = lidtData.Rows(liLoopDetail)("INV_QTY").ToString.Trim()
                        ltreeViewDatas.IN_Qty = lidtData.Rows(liLoopDetail)("IN_QTY").ToString.Trim()
                        ltreeViewDatas.ST_Loc = lidtData.Rows(liLoopDetail)("LOCATION").ToString.Trim()
                        ltreeViewDatas.ST_Qty = lidtData.Rows(liLoopDetail)("LOC_QTY").ToString.Trim()
                        ltreeViewDatas.ST_Date = lidtData.Rows(liLoopDetail)("OCCUR_DT").ToString.Trim()
                        ltreeViewDatas.ST_DefYN = lidtData.Rows(liLoopDetail)("DEF_YN").ToString.Trim()
                        ltreeViewDatas.ST_CartonBox = lidtData.Rows(liLoopDetail)("BAR_INFO").ToString.Trim()
                        ltreeViewDatas.ST_MgGbn = lidtData.Rows(liLoopDetail)("MGGBN").ToString.Trim()

                        ' OCCUR_DT is read as yyyyMMdd and shown as dd-MM-yyyy, followed by the
                        ' zero-padded stock quantity, the location and, for carton stock, the
                        ' barcode in brackets; OCCUR_DT must hold at least 8 characters.
                        lsMsg = "[" + ltreeViewDatas.ST_Date.Substring(6, 2) + "-" + ltreeViewDatas.ST_Date.Substring(4, 2) + "-" + ltreeViewDatas.ST_Date.Substring(0, 4) + "|" + ltreeViewDatas.ST_Qty.PadLeft(6, "0") + "] " + ltreeViewDatas.ST_Loc _
                              + IIf(ltreeViewDatas.ST_CartonBox.Length > 0, " (" + ltreeViewDatas.ST_CartonBox + ")", "")

                        ltreeNode = New TreeNode(lsMsg)
                        ltreeNode.Tag = ltreeViewDatas

                        ' Red marks the default location and brown marks carton stock; red wins
                        ' when both apply.
                        If ltreeViewDatas.ST_DefYN = "Y" Then
                            ltreeNode.ForeColor = Color.Red
                        Else
                            If ltreeViewDatas.ST_CartonBox.Length > 0 Then
                                ltreeNode.ForeColor = Color.Brown
                            End If
                        End If

                        lnrootNode.Nodes.Add(ltreeNode)

                    Next

                    treeViewList.Nodes.Add(lnrootNode)
                    ' After the inner loop, ltreeViewDatas still holds the group's key, since only
                    ' rows with the same key were copied into it.
                    If asPartNo = ltreeViewDatas.PartNo AndAlso asMG_Gbn = ltreeViewDatas.ST_MgGbn Then
                        lnSetNode = treeViewList.Nodes.Count - 1

                    End If

                End If
            Next

            'Node Expand/selected
            If lnSetNode > -1 Then
                treeViewList.SelectedNode = treeViewList.Nodes(lnSetNode)
                treeViewList.Nodes(lnSetNode).EnsureVisible()
                treeViewList.Nodes(lnSetNode).Expand()
            End If

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            treeViewList.Focus()
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Issues stock with an "I1" call whose data is ten 40-character padded fields ending in a save
    ''' flag. It returns True only on "E0000", after writing an "S :" line to lblMsg and rebuilding
    ''' the tree around the issued part.
    ''' </summary>
    Private Function F_InvIssue(ByVal asInvoice As String, ByVal asLocation As String, ByVal asOccurDt As String, ByVal asCartonBox As String, ByVal asMG_Gbn As String, ByVal asPartNo As String, ByVal asQty As String) As Boolean
        Dim lsProcedureName As String = ""
        Dim alParameter As New ArrayList()          'Stored Produe Parameter
        Dim alDataParm As New ArrayList()           'Stored Produe Parameter
        Dim Result As New PELVAVIO_WebService.clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim lsCompany As String = ""
            Dim lsWareHouse As String = ""
            Dim lsInvoice_No As String = ""
            Dim lsNewLocation As String = ""
            Dim lsOccurDt As String = ""
            Dim lsCartonbox As String = ""
            Dim lsMG_Gbn As String = ""
            Dim lsPartNo As String = ""
            Dim lsQty As String = ""
            Dim lsSaveFlg As String = ""
            Dim lsData As String = ""

            lsCompany = G_COMPANY.ToUpper.PadRight(40, " ")         'Company Code(40)
            lsWareHouse = G_WAREHOUSE.ToUpper.PadRight(40, " ")     'Warehouse Code(40)
            lsInvoice_No = asInvoice.ToUpper.PadRight(40, " ")          'Invoice No.(40)
            lsNewLocation = asLocation.ToUpper.PadRight(40, " ")    'New Location(40)
            lsOccurDt = asOccurDt.ToUpper.PadRight(40, " ")         'Occur Date(40)
            lsCartonbox = asCartonBox.ToUpper.PadRight(40, " ")     'Carton Box(40)
            lsMG_Gbn = asMG_Gbn.ToUpper.PadRight(40, " ")           'MG_Gbn(40)
            lsPartNo = asPartNo.ToUpper.PadRight(40, " ")           'Part No.(40)
            lsQty = asQty.ToUpper.PadRight(40, " ")                 'Stock Qty(40)
            ' The flag is "Y" on the first call; only the confirmation retry below sends "N".
            lsSaveFlg = "Y".ToUpper.PadRight(40, " ")               'Condition flag(40)

            'Setting the Parameter Data
            lsData = lsCompany + lsWareHouse + lsInvoice_No + lsNewLocation + lsOccurDt + lsCartonbox + lsMG_Gbn + lsPartNo + lsQty + lsSaveFlg

            Select Case mInvoiceType
                Case "MO"
                    lsProcedureName = "[dbo].[SP_P02020]"
                Case "SO"
                    lsProcedureName = "[dbo].[SP_P02030]"
                Case "DO"
                    lsProcedureName = "[dbo].[SP_P02040]"
                Case "EO"
                    lsProcedureName = "[dbo].[SP_P02050]"
            End Select
            'Setting the Parameter
            alParameter.Add("@IN_TYPE")                 'Stored Produe Parameter Type
            alParameter.Add("@IN_LANGUAGE")             'Stored Produe Langugage
            alParameter.Add("@iN_IP")                   'Stored Produe Parameter IP
            alParameter.Add("@IN_USERID")               'Stored Produe Parameter UserID
            alParameter.Add("@IN_DATA")                 'Stored Produe Parameter Data

            'Setting the Parameter Data
            alDataParm.Add("I1")                        'Parameter Type(S-select, I-Insert, U-Update)
            alDataParm.Add(G_LANGUAGE)                  'Language
            alDataParm.Add(G_IP)                        'IP
            alDataParm.Add(G_USER_ID)                   'Parameter UserID
            alDataParm.Add(lsData)                      'Parameter Data

            'Stored Produe Call
            Result = WebClient.StoredProcedure(lsProcedureName, alParameter, alDataParm)
            ' A "RETURN" code's message is put to the user as a Yes/No question; Yes repeats the
            ' call with the flag set to "N", while No leaves the function returning False with
            ' lblMsg unchanged.
            If Result.Code = "RETURN" Then
                If clsMessageBox.QuestionMsg(Result.Msg) = DialogResult.Yes Then
                    ' Both lists are cleared and rebuilt in the same parameter order, because only
                    ' the data string changes on the retry.
                    alParameter.Clear()
                    alDataParm.Clear()

                    lsSaveFlg = "N".ToUpper.PadRight(40, " ")           'Condition flag(40)

                    'Setting the Parameter Data
                    lsData = lsCompany + lsWareHouse + lsInvoice_No + lsNewLocation + lsOccurDt + lsCartonbox + lsMG_Gbn + lsPartNo + lsQty + lsSaveFlg

                    'Setting the Parameter
                    alParameter.Add("@IN_TYPE")                 'Stored Produe Parameter Type
                    alParameter.Add("@IN_LANGUAGE")             'Stored Produe Langugage
                    alParameter.Add("@iN_IP")                   'Stored Produe Parameter IP
                    alParameter.Add("@IN_USERID")               'Stored Produe Parameter UserID
                    alParameter.Add("@IN_DATA")                 'Stored Produe Parameter Data

                    'Setting the Parameter Data
                    alDataParm.Add("I1")                        'Parameter Type(S-select, I-Insert, U-Update)
                    alDataParm.Add(G_LANGUAGE)                  'Language
                    alDataParm.Add(G_IP)                        'IP
                    alDataParm.Add(G_USER_ID)                   'Parameter UserID
                    alDataParm.Add(lsData)                      'Parameter Data

                    'Stored Produe Call
                    Result = WebClient.StoredProcedure(lsProcedureName, alParameter, alDataParm)

                Else
                    Exit Function
                End If
            End If


            'Structure that returns the results
            If Result.Code = "E0000" Then
                lblMsg.ForeColor = Color.Blue

                ' E.g. location "A001", quantity "5" and part "P1" give "S : [A001|000005] P1";
                ' carton issues show the barcode in place of the quantity and part.
                If asCartonBox.Length = 0 Then
                    lblMsg.Text = "S : [" & asLocation & "|" & asQty.PadLeft(6, "0") & "] " & asPartNo
                Else
                    lblMsg.Text = "S : [" & asLocation & "] " + asCartonBox
                End If

                ' Passing the issued part and MG_Gbn lets S_ShowTreeView reselect its root; carton
                ' issues pass an empty part, so normally no root is reselected.
                S_ShowTreeView(cboInvoice.Text.Trim(), asPartNo, asMG_Gbn)
                Return True
            Else
                ' Failure mirrors the success line with "F :" in red before the server's message
                ' is shown.
                lblMsg.ForeColor = Color.Red

                If asCartonBox.Length = 0 Then
                    lblMsg.Text = "F : [" & asLocation & "|" & asQty.PadLeft(6, "0") & "] " & asPartNo
                Else
                    lblMsg.Text = "F : [" & asLocation & "] " + asCartonBox
                End If

                clsMessageBox.ErrorMsg(Result.Msg, Result.Code)
                Return False
            End If

        Catch ex As Exception
            lblMsg.ForeColor = Color.Red
            lblMsg.Text = "System error!"
            clsMessageBox.ErrorMsg(ex)
            Return False
        Finally
            ' Focus returns to the tree for the next action in every outcome, including the No
            ' exit, since Finally runs on Exit Function.
            treeViewList.Focus()
            Cursor.Current = Cursors.Default
        End Try

    End Function
End Class
