' Runs a handheld scanning screen that adds, lists, confirms, deletes and resets stock entries for
' one location and date, all through one stored procedure reached by WebClient.StoredProcedure.
' Entries come from barcodes that the base class hands to ScanEvent, or from a manual panel whose
' save button calls F_SilsaAdd. Every request packs its fields into space-padded 40-character
' slots in @IN_DATA and picks the operation with a type code. After each successful insert, delete
' or reset, S_StockSelect rebuilds the tree view and groups the rows of one carton under a root
' node. Delete and confirm read the selected node's Tag, and the tree is cleared whenever the
' location or date changes.
Imports GALSAVIA.modVariable
Imports GALSAVIA.modFunction
Imports GALSAVIA.PELVAVIO_WebService
Imports GALSAVIA.clsMessageBox

''' <summary>
''' ScanBase calls ScanEvent with each barcode read. The form declares no fields of its own and
''' keeps its working state in its controls and in the Tag of each tree node.
''' </summary>
Public Class frmP06010
    Inherits ScanBase


#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must run after InitializeComponent, because it fills controls that InitializeComponent
        ' creates.
        S_INIT_FORM()
    End Sub

#End Region

#Region "FORM CONTROLLS"

    ''' <summary>
    ''' Stored in the Tag of each tree node. NodeType is "ROOT" for top-level nodes and "SUB" for
    ''' rows listed under a carton. The other fields keep the trimmed column values as strings, so
    ''' they can be passed back unchanged to F_Delete or F_SilsaAdd.
    ''' </summary>
    Private Structure treeViewData
        Public NodeType As String
        Public Location As String
        Public ActDate As String
        Public CartonBox As String
        Public MG_Gbn As String
        Public PartNo As String
        Public Qty As String
        Public Def_YN As String
        Public OccurDt As String
        Public SILSA_YN As String
    End Structure
#End Region

#Region "Controls Events"
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        'Silsa Select
        If cboLocation.SelectedIndex = -1 Then
            ErrorMsg("Select the location", "")
            Exit Sub
        End If

        ' The date is formatted as yyyyMMdd, the same format every call in this form uses, so
        ' later inserts and deletes refer to the rows this search lists.
        S_StockSelect(cboLocation.SelectedValue.ToString, dtpActDate.Value.ToString("yyyyMMdd"))
    End Sub
    ''' <summary>
    ''' Opens the manual entry panel in part-number mode. pnlMain is disabled so the list and
    ''' buttons behind the panel cannot be used until btnClose_Click enables it again.
    ''' </summary>
    Private Sub btnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManual.Click, pnlMain.Click
        'Manual Mode
        If cboLocation.SelectedIndex = -1 Then
            ErrorMsg("Select the location", "")
            Exit Sub
        End If

        pnlMain.Enabled = False
        cboPartNo.SelectedIndex = -1
        cboPartNo.Text = ""
        txtCarton.Text = ""
        txtQty.Text = ""

        lblPart.Visible = True
        cboPartNo.Visible = True
        lblQty.Visible = True
        txtQty.Visible = True
        txtCarton.Visible = False

        ' Centres the panel on the form. For example, a form 240 wide and a panel 200 wide give x
        ' = 120 - 100 = 20. The Double results of "/" are converted to Integer for Point.
        pnlSub.Location = New Point((Me.Width / 2) - (pnlSub.Width / 2), (Me.Height / 2) - (pnlSub.Height / 2))
        pnlSub.Visible = True
        pnlSub.BringToFront()

        ' Unticking raises chkCarton_CheckStateChanged only if the box was ticked; that handler
        ' then lays out part mode again and clears the fields.
        chkCarton.Checked = False
        cboPartNo.Focus()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Carton mode needs only the carton barcode. Part mode needs a part number and a numeric
        ' quantity.
        If chkCarton.Checked = True Then

            If txtCarton.Text.Trim.Length = 0 Then
                ErrorMsg("Enter barcode of cartonbox.", "")
                Exit Sub
            End If

            If QuestionMsg("Would you like to save?") <> DialogResult.Yes Then
                Exit Sub
            End If

            ' Sends the carton in the carton slot with empty part and quantity. abManual True
            ' makes F_SilsaAdd send the "ADD" flag, so the negative-stock prompt path applies only
            ' if the server answers "RETURN".
            If F_SilsaAdd(cboLocation.SelectedValue.ToString, _
                            dtpActDate.Value.ToString("yyyyMMdd"), "", _
                            txtCarton.Text.Trim, cboType.Text, "", "", "", _
                            True) = True Then

                InfoMsg("Completed.")
                ' The panel closes only on success, so after a failure the entered values stay in
                ' place for correction.
                btnClose_Click(Nothing, Nothing)
            End If
        Else
            If cboPartNo.Text.Trim.Length = 0 Then
                ErrorMsg("Please enter the Part Number", "")
                Exit Sub
            End If

            If txtQty.Text.Trim.Length = 0 Then
                ErrorMsg("Please enter the quantity.", "")
                Exit Sub
            End If

            ' IsNumeric accepts any text that converts to a number, so signed or decimal values
            ' pass this check.
            If Not IsNumeric(txtQty.Text.Trim) Then
                ErrorMsg("Only numbers can be input.", "")
                Exit Sub
            End If

            If QuestionMsg("Would you like to save?") <> DialogResult.Yes Then
                Exit Sub
            End If

            ' Part mode sends abManual False, which F_SilsaAdd turns into the "Y" flag. A "RETURN"
            ' answer then leads to the negative-stock question.
            If F_SilsaAdd(cboLocation.SelectedValue.ToString, _
                            dtpActDate.Value.ToString("yyyyMMdd"), "", "", _
                            cboType.Text, cboPartNo.Text.Trim, txtQty.Text.Trim, "", _
                            False) = True Then
                InfoMsg("Completed.")
                btnClose_Click(Nothing, Nothing)
            End If
        End If
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'Manual-Close
        pnlSub.Visible = False
        pnlMain.Enabled = True
    End Sub
    ''' <summary>
    ''' Deletes the entry behind the selected node. Because AfterSelect moves any selection off SUB
    ''' nodes, a carton is sent with the values its root Tag holds, which come from the carton's
    ''' first row.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim loData As treeViewData
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            If treeViewList.SelectedNode Is Nothing Then
                ErrorMsg("Select the item.", "")
                Exit Sub
            End If

            If QuestionMsg("Would you like to delete?") <> DialogResult.Yes Then
                Exit Sub
            End If

            loData = New treeViewData
            loData = treeViewList.SelectedNode.Tag

            ' The date comes from the picker, not from loData.ActDate. The list is cleared on
            ' every date change, so the two agree while a node is shown.
            F_Delete(loData.Location, dtpActDate.Value.ToString("yyyyMMdd"), _
                     loData.OccurDt, loData.CartonBox, loData.MG_Gbn, loData.PartNo, _
                     loData.Qty, loData.Def_YN)

        Catch ex As Exception
            ErrorMsg(ex)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            treeViewList.Focus()
        End Try


    End Sub
    ''' <summary>
    ''' Sends a listed entry again through F_SilsaAdd with abManual False, using the fields stored
    ''' in the node's Tag.
    ''' </summary>
    Private Sub btnConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirm.Click
        Dim loData As treeViewData
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            If QuestionMsg("Would you like to confirm?") <> DialogResult.Yes Then
                Exit Sub
            End If

            If treeViewList.SelectedNode Is Nothing Then
                ErrorMsg("Select the item.", "")
                Exit Sub
            End If

            loData = New treeViewData
            loData = treeViewList.SelectedNode.Tag

            ' SILSA_YN is "Y" for entries that have already gone through this step; those are
            ' refused before any request is made.
            If loData.SILSA_YN = "Y" Then
                ErrorMsg("This item is already confirm.", "")
                Exit Sub
            End If

            F_SilsaAdd(loData.Location, dtpActDate.Value.ToString("yyyyMMdd"), _
                        loData.OccurDt, loData.CartonBox, loData.MG_Gbn, loData.PartNo, _
                        loData.Qty, loData.Def_YN, _
                        False)


        Catch ex As Exception
            ErrorMsg(ex)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            treeViewList.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Asks the server to reset every entry for the chosen location and the picker date.
    ''' F_Reset_Silsa then reloads the list.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            If cboLocation.SelectedIndex = -1 Then
                ErrorMsg("Select the location.", "")
                Exit Sub
            End If

            If QuestionMsg("Would you like to reset?") <> DialogResult.Yes Then
                Exit Sub
            End If

            F_Reset_Silsa(cboLocation.SelectedValue.ToString, dtpActDate.Value.ToString("yyyyMMdd"))


        Catch ex As Exception
            ErrorMsg(ex)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            treeViewList.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Clearing the tree stops delete or confirm from pairing an old node with the new location or
    ''' date.
    ''' </summary>
    Private Sub cboLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLocation.SelectedIndexChanged
        treeViewList.Nodes.Clear()
    End Sub
    Private Sub dtpActDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpActDate.ValueChanged
        treeViewList.Nodes.Clear()
    End Sub
    ''' <summary>
    ''' Forces upper case while the user types. The caret position is saved and restored because
    ''' assigning Text moves the caret to the start.
    ''' </summary>
    Private Sub txtCarton_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCarton.TextChanged
        Dim iSelectionStart As Integer
        iSelectionStart = txtCarton.SelectionStart
        txtCarton.Text = txtCarton.Text.ToUpper
        txtCarton.Select(iSelectionStart, 0)
    End Sub
    ''' <summary>
    ''' Switches the manual panel between carton mode and part mode, then clears all inputs so no
    ''' value from the other mode is saved.
    ''' </summary>
    Private Sub chkCarton_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCarton.CheckStateChanged
        If chkCarton.Checked = True Then
            lblPart.Visible = False
            cboPartNo.Visible = False
            lblQty.Visible = False
            txtQty.Visible = False

            ' Carton mode widens the carton box to span the label area. The other branch puts it
            ' back where the part number box sits. Both use designer pixel values passed through
            ' GetDpiRatio.
            txtCarton.Location = New Point(GetDpiRatio(7), GetDpiRatio(33))
            txtCarton.Width = GetDpiRatio(206)

            txtCarton.Visible = True
        Else
            lblPart.Visible = True
            cboPartNo.Visible = True
            lblQty.Visible = True
            txtQty.Visible = True
            txtCarton.Visible = False

            txtCarton.Location = New Point(GetDpiRatio(51), GetDpiRatio(33))
            txtCarton.Width = GetDpiRatio(162)

        End If
        ' Runs in both branches, so switching modes always starts from empty fields.
        cboPartNo.SelectedIndex = -1
        txtCarton.Text = ""
        txtQty.Text = ""

        txtCarton.Focus()
    End Sub
    ''' <summary>
    ''' Only root nodes may stay selected. A click on a SUB row moves the selection to its carton
    ''' node, so delete and confirm always read a ROOT Tag.
    ''' </summary>
    Private Sub treeViewList_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeViewList.AfterSelect
        If DirectCast(e.Node.Tag, treeViewData).NodeType = "SUB" Then
            ' The handler is detached while the selection is moved so that it does not run again
            ' for the parent node.
            RemoveHandler treeViewList.AfterSelect, AddressOf treeViewList_AfterSelect
            treeViewList.SelectedNode = e.Node.Parent
            AddHandler treeViewList.AfterSelect, AddressOf treeViewList_AfterSelect
        End If
    End Sub
    ''' <summary>
    ''' Enter in the quantity box saves, the same as pressing btnSave.
    ''' </summary>
    Private Sub txtQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQty.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            btnSave_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Keeps the part number in upper case, restoring the caret in the same way as
    ''' txtCarton_TextChanged.
    ''' </summary>
    Private Sub cboPartNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPartNo.TextChanged
        Dim iSelectionStart As Integer
        iSelectionStart = cboPartNo.SelectionStart
        cboPartNo.Text = cboPartNo.Text.ToUpper
        cboPartNo.Select(iSelectionStart, 0)
    End Sub
    ''' <summary>
    ''' Enter after a carton barcode saves at once.
    ''' </summary>
    Private Sub txtCarton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCarton.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            btnSave_Click(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region "FORM-USER DEFINED PROCEDURE"
    ''' <summary>
    ''' Sets the form's starting state: the manual panel is hidden, the date is today, the type
    ''' combo is filled, and the location and part number combos are loaded.
    ''' </summary>
    Private Sub S_INIT_FORM()
        Try
            pnlSub.Visible = False
            lblMsg.Text = ""

            dtpActDate.Value = Now

            treeViewList.Nodes.Clear()

            cboType.Items.Clear()
            cboType.Items.Add("M")
            cboType.Items.Add("G")
            ' The first type is selected by default. Its text is sent in the MG slot of every
            ' insert.
            cboType.SelectedIndex = 0

            Dim ldt As New DataTable
            ldt = GF_GET_LOCATION()

            cboLocation.DataSource = ldt
            cboLocation.DisplayMember = "LOCATION"
            ' Display and value are both the LOCATION column, so a scanned location code can be
            ' matched directly by S_SetLocation.
            cboLocation.ValueMember = "LOCATION"

            ' No location is selected at start. Search, manual entry, reset and scans all refuse
            ' to run until one is chosen.
            cboLocation.SelectedIndex = -1

            S_SetPartNo()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Routes each barcode by its shape when the main panel is active. When the manual panel is
    ''' open, the barcode fills that panel's fields instead.
    ''' </summary>
    Public Overrides Sub ScanEvent(ByVal ScanData As String)
        'SiLSa Insert

        Try
            Dim lsPartNo As String, lsQty As String, lsCartonBox As String
            ' Scans are handled only when ActiveForm equals "frmMain"; for any other value the
            ' barcode is ignored.
            If ActiveForm = "frmMain" Then
                If Not pnlSub.Visible Then
                    ' A barcode of exactly four characters is taken as a location. It selects that
                    ' location and runs the search at once.
                    If ScanData.Length = 4 Then
                        'Location Barcode
                        S_SetLocation(ScanData)

                        'Silsa Select
                        btnSearch_Click(Nothing, Nothing)

                    Else
                        If cboLocation.SelectedIndex = -1 Then ErrorMsg("Select the location", "") : Exit Sub

                        ' A part-number barcode is 23 or 24 characters long with "-" at index 16.
                        ' AndAlso skips the Substring for other lengths, so shorter input cannot
                        ' throw here.
                        If (ScanData.Length = 23 Or ScanData.Length = 24) _
                            AndAlso ScanData.Substring(16, 1) = "-" Then
                            lsPartNo = ScanData
                            lsQty = ""
                            lsCartonBox = ""

                        Else
                            ' Otherwise the last eight characters must be numeric. For example,
                            ' "CB12345600000012" gives carton "CB123456" and quantity "12",
                            ' because Val drops the leading zeros.
                            If ScanData.Length >= 9 AndAlso IsNumeric(ScanData.Substring(ScanData.Length - 8).Trim) Then
                                lsPartNo = ""
                                lsCartonBox = ScanData.Substring(0, ScanData.Length - 8).ToUpper
                                lsQty = Val(ScanData.Substring(ScanData.Length - 8)).ToString.Trim
                            Else
                                ' Any barcode that matches none of the three shapes is rejected
                                ' without a request.
                                ErrorMsg("Barcode is wrong.", "")
                                Exit Sub
                            End If
                        End If

                        'THIS BARCODE is cartonBox or PartNo    
                        F_SilsaAdd(cboLocation.SelectedValue.ToString, dtpActDate.Value.ToString("yyyyMMdd"), _
                                "", lsPartNo, cboType.Text, lsCartonBox, lsQty, "", False)

                    End If

                Else
                    ' In the manual panel, a scan fills the carton box when it is ticked.
                    ' Otherwise the first scan fills an empty part number and moves focus to
                    ' quantity, and later scans are read as quantities.
                    If chkCarton.Checked Then
                        ' Any barcode is accepted as the carton here. The user still saves with
                        ' Enter or the save button.
                        txtCarton.Text = ScanData.Trim
                    ElseIf cboPartNo.Text.Trim = "" Then
                        ' The first scan into an empty part number fills it and moves focus to
                        ' quantity, ready for quantity scans.
                        cboPartNo.Text = ScanData.Trim
                        txtQty.Focus()
                    Else
                        If IsNumeric(ScanData) Then
                            ' Each quantity scan adds to the current value. For example, "10" in
                            ' the box followed by a scan of "5" gives "15".
                            txtQty.Text = Val(txtQty.Text) + Val(ScanData)
                        Else
                            ErrorMsg("It's not a quantity barcode.", "")
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ErrorMsg(ex)
            Exit Sub
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default()
        End Try


    End Sub
    ''' <summary>
    ''' Selects the location that matches the scanned code. Any exception is ignored, and
    ''' btnSearch_Click still checks SelectedIndex before it searches.
    ''' </summary>
    Private Sub S_SetLocation(ByVal Location As String)
        Try
            cboLocation.SelectedValue = Location
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads the part number list with request type S2. The data slot carries only the padded
    ''' company.
    ''' </summary>
    Private Sub S_SetPartNo()
        Dim lsSP As String
        Dim larrInput As New ArrayList
        Dim larrOutput As New ArrayList
        Dim lcbo As New ComboBox

        Dim lsResult As New clsResultStruct

        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            lsSP = "[dbo].[SP_P06010]"

            larrInput.Add("@IN_TYPE")
            larrInput.Add("@IN_LANGUAGE")
            larrInput.Add("@iN_IP")
            larrInput.Add("@IN_USERID")
            larrInput.Add("@IN_DATA")
            larrOutput.Add("S2") 'Type
            larrOutput.Add(modVariable.G_LANGUAGE) 'LANGUAGE
            larrOutput.Add(G_IP) 'IP
            larrOutput.Add(G_USER_ID) 'User ID 
            larrOutput.Add(G_COMPANY.ToUpper.PadRight(40, " ")) 'Company

            lsResult = WebClient.StoredProcedure(lsSP, larrInput, larrOutput)
            ' "E0000" is the success code checked after every request in this form. Any other code
            ' shows the server's message and leaves the combo unchanged.
            If lsResult.Code <> "E0000" Then
                ErrorMsg(lsResult.Msg, lsResult.Code)
                Exit Sub
            End If

            ' Part numbers are taken from the MPART_NO column of the first result table.
            cboPartNo.DataSource = lsResult.dtSet.Tables(0)
            cboPartNo.DisplayMember = "MPART_NO"
            cboPartNo.ValueMember = "MPART_NO"

            cboPartNo.SelectedIndex = -1

        Catch ex As Exception
            ErrorMsg(ex)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default()
        End Try

    End Sub
    ''' <summary>
    ''' Fetches the entries for one location and date (request S1) and rebuilds the tree. Rows with
    ''' a carton become child nodes under one root per run of equal cartons. Rows without a carton
    ''' become single root nodes.
    ''' </summary>
    Private Sub S_StockSelect(ByVal asLocation As String, ByVal asActDate As String)

        Dim lsSP As String

        Dim larrInput As New ArrayList
        Dim larrOutput As New ArrayList
        Dim lsResult As New clsResultStruct

        Try
            Dim ldt As DataTable
            Dim liLoop As Integer, liLoop2 As Integer
            Dim lsCompany As String, lsFACCODE As String
            Dim lsLocation As String, lsActDate As String, lsArg As String
            Dim lsText As String
            Dim lsPartNo As String

            Dim lnRoot As TreeNode
            Dim loDataRoot As treeViewData
            Dim loDataChild As treeViewData
            Dim lnChild As TreeNode

            Cursor.Current = Cursors.WaitCursor

            treeViewList.Nodes.Clear()

            lsCompany = ""
            lsFACCODE = ""
            lsLocation = ""
            lsActDate = ""
            lsArg = ""

            lsCompany = G_COMPANY.ToUpper.PadRight(40, " ")
            lsFACCODE = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            lsLocation = asLocation.ToUpper.PadRight(40, " ")
            lsActDate = asActDate.ToUpper.PadRight(40, " ")

            ' Four 40-character slots make a 160-character data string: company, warehouse,
            ' location, then date. PadRight never shortens a value, so each value must fit in 40
            ' characters to keep the later slots in place.
            lsArg = lsCompany & lsFACCODE & lsLocation & lsActDate

            lsSP = "[dbo].[SP_P06010]"

            larrInput.Add("@IN_TYPE")
            larrInput.Add("@IN_LANGUAGE")
            larrInput.Add("@iN_IP")
            larrInput.Add("@IN_USERID")
            larrInput.Add("@IN_DATA")
            larrOutput.Add("S1") 'Type FOR SELECT
            larrOutput.Add(G_LANGUAGE) 'LANGUAGE
            larrOutput.Add(G_IP) 'IP
            larrOutput.Add(G_USER_ID) 'User ID
            larrOutput.Add(lsArg)

            lsResult = WebClient.StoredProcedure(lsSP, larrInput, larrOutput)

            ldt = New DataTable

            If lsResult.Code = "E0000" Then
                ldt = lsResult.dtSet.Tables(0)
            Else
                ErrorMsg(lsResult.Msg, lsResult.Code)
                Exit Sub
            End If

            ' An empty result leaves the tree cleared, since it was emptied before the request.
            If ldt.Rows.Count = 0 Then
                Exit Sub

            Else
                lsPartNo = ""

                ' liLoop is also changed inside the carton branch so that rows already placed
                ' under a carton are not visited again.
                For liLoop = 0 To ldt.Rows.Count - 1

                    loDataRoot.NodeType = "ROOT"
                    loDataRoot.ActDate = ldt.Rows(liLoop).Item("ACTDATE").ToString.Trim
                    loDataRoot.Location = ldt.Rows(liLoop).Item("LOCATION").ToString.Trim
                    loDataRoot.CartonBox = ldt.Rows(liLoop).Item("CARTONBOX").ToString.Trim
                    loDataRoot.MG_Gbn = ldt.Rows(liLoop).Item("MGGBN").ToString.Trim
                    loDataRoot.PartNo = ldt.Rows(liLoop).Item("MPART_NO").ToString.Trim
                    loDataRoot.Qty = ldt.Rows(liLoop).Item("TOTQTY").ToString.Trim
                    loDataRoot.OccurDt = ldt.Rows(liLoop).Item("OCCUR_DT").ToString.Trim
                    loDataRoot.Def_YN = ldt.Rows(liLoop).Item("DEF_YN").ToString.Trim
                    loDataRoot.SILSA_YN = ldt.Rows(liLoop).Item("SILSA_YN").ToString.Trim

                    ' A non-empty carton starts a root node. The inner loop gathers this row and
                    ' every following row with the same carton.
                    If loDataRoot.CartonBox.Length > 0 Then
                        lnRoot = New TreeNode

                        lsPartNo = loDataRoot.CartonBox

                        ' Example: cartons A, A, empty, B. At row 0, rows 0 and 1 go under A and
                        ' row 2 differs, so liLoop becomes 1 and Next moves on to row 2. Row 2
                        ' becomes a flat node. At row 3, B reaches the last row, so liLoop is set
                        ' to 3 and the loop ends. Rows of one carton that are not adjacent produce
                        ' separate roots.
                        For liLoop2 = liLoop To ldt.Rows.Count - 1
                            loDataChild = New treeViewData

                            loDataChild.NodeType = "SUB"
                            loDataChild.ActDate = ldt.Rows(liLoop2).Item("ACTDATE").ToString.Trim
                            loDataChild.Location = ldt.Rows(liLoop2).Item("LOCATION").ToString.Trim
                            loDataChild.CartonBox = ldt.Rows(liLoop2).Item("CARTONBOX").ToString.Trim
                            loDataChild.MG_Gbn = ldt.Rows(liLoop2).Item("MGGBN").ToString.Trim
                            loDataChild.PartNo = ldt.Rows(liLoop2).Item("MPART_NO").ToString.Trim
                            loDataChild.Qty = ldt.Rows(liLoop2).Item("TOTQTY").ToString.Trim
                            loDataChild.OccurDt = ldt.Rows(liLoop2).Item("OCCUR_DT").ToString.Trim
                            loDataChild.Def_YN = ldt.Rows(liLoop2).Item("DEF_YN").ToString.Trim
                            loDataChild.SILSA_YN = ldt.Rows(liLoop2).Item("SILSA_YN").ToString.Trim

                            If lsPartNo = loDataChild.CartonBox Then

                                ' Child text shows the Def_YN flag, the quantity padded to six
                                ' digits and the part number. For example, "N", "12" and "P1" give
                                ' "[N|000012] P1".
                                lsText = "[" & loDataChild.Def_YN & _
                                         "|" & loDataChild.Qty.PadLeft(6, "0") & _
                                         "] " & loDataChild.PartNo

                                lnChild = New TreeNode(lsText)
                                lnChild.Tag = loDataChild

                                If loDataChild.SILSA_YN = "Y" Then
                                    lnChild.ForeColor = Color.Blue
                                ElseIf loDataChild.Def_YN = "Y" Then
                                    lnChild.ForeColor = Color.Red
                                End If

                                lnRoot.Nodes.Add(lnChild)

                            Else
                                ' Stepping back one row makes the outer Next resume at the first
                                ' row of a different carton.
                                liLoop = liLoop2 - 1
                                Exit For
                            End If

                            ' When the carton's run reaches the last row, the outer loop is moved
                            ' to that row so it ends after this node.
                            If liLoop2 = ldt.Rows.Count - 1 Then
                                liLoop = liLoop2
                            End If
                        Next

                        ' The carton node shows only its SILSA_YN flag and the carton code. Its
                        ' Tag keeps the first row's values, which delete and confirm send.
                        lsText = "[" & loDataRoot.SILSA_YN & "] " & loDataRoot.CartonBox
                        lnRoot.Text = lsText
                        lnRoot.Tag = loDataRoot

                        ' Blue for SILSA_YN "Y" takes precedence over red for Def_YN "Y". Any
                        ' other node keeps the default colour.
                        If loDataRoot.SILSA_YN = "Y" Then
                            lnRoot.ForeColor = Color.Blue
                        ElseIf loDataRoot.Def_YN = "Y" Then
                            lnRoot.ForeColor = Color.Red
                        End If

                    Else
                        ' A row without a carton shows both flags, the padded quantity and the
                        ' part number, for example "[N] [Y|000003] P1".
                        lsText = "[" & loDataRoot.SILSA_YN & "] [" 'Bestätigung
                        lsText += loDataRoot.Def_YN & "|" & loDataRoot.Qty.PadLeft(6, "0") & "] " & loDataRoot.PartNo 'Def_YN 

                        lnRoot = New TreeNode(lsText)
                        lnRoot.ForeColor = Color.Black
                        lnRoot.Tag = loDataRoot

                        If loDataRoot.SILSA_YN = "Y" Then
                            lnRoot.ForeColor = Color.Blue
                        ElseIf loDataRoot.Def_YN = "Y" Then
                            lnRoot.ForeColor = Color.Red
                        End If

                    End If

                    treeViewList.Nodes.Add(lnRoot)
                Next
            End If

            ' Leaves nothing selected after a reload, so delete and confirm ask for a new
            ' selection.
            treeViewList.SelectedNode = Nothing


        Catch ex As Exception
            ErrorMsg(ex)
            treeViewList.Focus()
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default()
        End Try


    End Sub
    ''' <summary>
    ''' Sends one entry as an insert (request I1) and returns True only when the server answers
    ''' "E0000". On success it reports the entry in lblMsg and reloads the tree. On failure it shows
    ''' the entry in red and displays the server's error.
    ''' </summary>
    Private Function F_SilsaAdd(ByVal asLocation As String, ByVal asActDate As String, _
                                    ByVal asOccur_Dt As String, ByVal asCartonbox As String, _
                                    ByVal asMgGbn As String, ByVal asPartNo As String, _
                                    ByVal asQty As String, ByVal asDef_YN As String, _
                                    ByVal abManual As Boolean) As Boolean

        Dim lsSP As String

        Dim larrInput As New ArrayList
        Dim larrOutput As New ArrayList
        Dim lsResult As New clsResultStruct

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor()
            Dim lsCompany As String, lsFACCODE As String
            Dim lsLocation As String, lsActDate As String, lsArg As String
            Dim lsOccur_Dt As String, lsCartonbox As String, lsMGGbn As String
            Dim lsPartNo As String, lsQty As String, lsDef_YN As String
            Dim lsStockYN As String

            lsCompany = ""
            lsFACCODE = ""
            lsLocation = ""
            lsActDate = ""
            lsOccur_Dt = ""
            lsCartonbox = ""
            lsMGGbn = ""
            lsPartNo = ""
            lsQty = ""
            lsDef_YN = ""
            lsStockYN = ""
            lsArg = ""

            lsCompany = G_COMPANY.ToUpper.PadRight(40, " ")
            lsFACCODE = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            lsLocation = asLocation.ToUpper.PadRight(40, " ")
            lsActDate = asActDate.ToUpper.PadRight(40, " ")
            lsOccur_Dt = asOccur_Dt.ToUpper.PadRight(40, " ")
            lsCartonbox = asCartonbox.ToUpper.PadRight(40, " ")
            lsMGGbn = asMgGbn.ToUpper.PadRight(40, " ")
            lsPartNo = asPartNo.ToUpper.PadRight(40, " ")
            lsQty = asQty.ToUpper.PadRight(40, " ")
            lsDef_YN = asDef_YN.ToUpper.PadRight(40, " ")

            ' The last slot tells the server how the entry was made: "ADD" for manual carton
            ' saves, and "Y" otherwise on the first attempt.
            If abManual = True Then 'MANAUL
                lsStockYN = "ADD".ToString.ToUpper.PadRight(40, " ")
            Else
                lsStockYN = "Y".ToString.ToUpper.PadRight(40, " ")
            End If

            ' Eleven 40-character slots make 440 characters. The order must match the server's
            ' layout, ending with the flag slot.
            lsArg = lsCompany & lsFACCODE & lsLocation & lsActDate & _
                    lsOccur_Dt & lsCartonbox & lsMGGbn & lsPartNo & _
                    lsQty & lsDef_YN & lsStockYN

            lsSP = "[dbo].[SP_P06010]"

            larrInput.Add("@IN_TYPE")
            larrInput.Add("@IN_LANGUAGE")
            larrInput.Add("@iN_IP")
            larrInput.Add("@IN_USERID")
            larrInput.Add("@IN_DATA")
            larrOutput.Add("I1") 'Type FOR INSERT
            larrOutput.Add(G_LANGUAGE) 'LANGUAGE
            larrOutput.Add(G_IP) 'IP
            larrOutput.Add(G_USER_ID) 'User ID
            larrOutput.Add(lsArg)

            lsResult = WebClient.StoredProcedure(lsSP, larrInput, larrOutput)

            ' A "RETURN" answer carries a question from the server. No stops with False and no
            ' further request. Yes sends the same request again with the flag set to "N".
            If lsResult.Code = "RETURN" Then  'NEGATIVE STOCK 
                If QuestionMsg(lsResult.Msg) = DialogResult.No Then
                    F_SilsaAdd = False
                    Exit Function
                Else
                    ' Only the flag slot changes; the other ten slots are reused as they are.
                    lsStockYN = "N".ToString.ToUpper.PadRight(40, " ")
                    lsArg = lsCompany & lsFACCODE & lsLocation & lsActDate & _
                     lsOccur_Dt & lsCartonbox & lsMGGbn & lsPartNo & _
                        lsQty & lsDef_YN & lsStockYN
                    larrInput.Clear()
                    larrOutput.Clear()
                    lsSP = "[dbo].[SP_P06010]"
                    larrInput.Add("@IN_TYPE")
                    larrInput.Add("@IN_LANGUAGE")
                    larrInput.Add("@iN_IP")
                    larrInput.Add("@IN_USERID")
                    larrInput.Add("@IN_DATA")
                    larrOutput.Add("I1") 'Type
                    larrOutput.Add(G_LANGUAGE) 'LANGUAGE
                    larrOutput.Add(G_IP) 'IP
                    larrOutput.Add(G_USER_ID) 'User ID
                    larrOutput.Add(lsArg)
                    lsResult = WebClient.StoredProcedure(lsSP, larrInput, larrOutput)
                End If
            End If

            ' The message uses the quantity and part number when no carton was given, for example
            ' "S : [000012] P1", and otherwise shows the carton.
            If lsResult.Code = "E0000" Then
                lblMsg.ForeColor = Color.Blue
                If asCartonbox.Length = 0 Then
                    lblMsg.Text = "S : [" & lsQty.Trim.PadLeft(6, "0") & "] " & lsPartNo.Trim
                Else
                    lblMsg.Text = "S : " & lsCartonbox.Trim
                End If


                ' Reloading after success shows the new entry and clears the tree selection.
                Call S_StockSelect(asLocation, asActDate)

                Return True
            Else
                lblMsg.ForeColor = Color.Red
                If asCartonbox.Length = 0 Then
                    lblMsg.Text = "F : [" & lsQty.Trim.PadLeft(6, "0") & "] " & lsPartNo.Trim
                Else
                    lblMsg.Text = "F : " & lsCartonbox.Trim
                End If

                ErrorMsg(lsResult.Msg, lsResult.Code)
                Return False
            End If

        Catch ex As Exception
            ErrorMsg(ex)
            treeViewList.Focus()
            Return False
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default()
        End Try
    End Function

    ''' <summary>
    ''' Sends request D1 with ten slots, the same layout as an insert but without the flag slot. On
    ''' success it reloads the tree; on failure it shows the server's message.
    ''' </summary>
    Private Function F_Delete(ByVal asLocation As String, ByVal asActDate As String, _
                                    ByVal asOccur_Dt As String, ByVal asCartonbox As String, _
                                    ByVal asMgGbn As String, ByVal asPartNo As String, _
                                    ByVal asQty As String, ByVal asDef_YN As String) As Boolean

        Dim lsSP As String

        Dim larrInput As New ArrayList
        Dim larrOutput As New ArrayList
        Dim lsResult As New clsResultStruct

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor()
            Dim lsCompany As String, lsFACCODE As String
            Dim lsLocation As String, lsActDate As String, lsArg As String
            Dim lsOccur_Dt As String, lsCartonbox As String, lsMGGbn As String
            Dim lsPartNo As String, lsQty As String, lsDef_YN As String

            lsCompany = ""
            lsFACCODE = ""
            lsLocation = ""
            lsActDate = ""
            lsOccur_Dt = ""
            lsCartonbox = ""
            lsMGGbn = ""
            lsPartNo = ""
            lsQty = ""
            lsDef_YN = ""
            lsArg = ""

            lsCompany = G_COMPANY.ToUpper.PadRight(40, " ")
            lsFACCODE = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            lsLocation = asLocation.ToUpper.PadRight(40, " ")
            lsActDate = asActDate.ToUpper.PadRight(40, " ")
            lsOccur_Dt = asOccur_Dt.ToUpper.PadRight(40, " ")
            lsCartonbox = asCartonbox.ToUpper.PadRight(40, " ")
            lsMGGbn = asMgGbn.ToUpper.PadRight(40, " ")
            lsPartNo = asPartNo.ToUpper.PadRight(40, " ")
            lsQty = asQty.ToUpper.PadRight(40, " ")
            lsDef_YN = asDef_YN.ToUpper.PadRight(40, " ")

            lsArg = lsCompany & lsFACCODE & lsLocation & lsActDate & _
                    lsOccur_Dt & lsCartonbox & lsMGGbn & lsPartNo & _
                    lsQty & lsDef_YN

            lsSP = "[dbo].[SP_P06010]"

            larrInput.Add("@IN_TYPE")
            larrInput.Add("@IN_LANGUAGE")
            larrInput.Add("@iN_IP")
            larrInput.Add("@IN_USERID")
            larrInput.Add("@IN_DATA")
            larrOutput.Add("D1") 'Type FOR DELETE DATA
            larrOutput.Add(G_LANGUAGE) 'LANGUAGE
            larrOutput.Add(G_IP) 'IP
            larrOutput.Add(G_USER_ID) 'User ID
            larrOutput.Add(lsArg)

            lsResult = WebClient.StoredProcedure(lsSP, larrInput, larrOutput)

            If lsResult.Code = "E0000" Then
                lblMsg.ForeColor = Color.Blue
                lblMsg.Text = "S : Delete complete."

                ' The confirmation box appears before the list is reloaded.
                InfoMsg("Completed.")

                Call S_StockSelect(asLocation, asActDate)

                Return True
            Else
                lblMsg.ForeColor = Color.Red
                lblMsg.Text = "F : Delete failure."

                ErrorMsg(lsResult.Msg, lsResult.Code)
                Return False
            End If

        Catch ex As Exception
            ErrorMsg(ex)
            treeViewList.Focus()
            Return False
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default()
        End Try
    End Function

    ''' <summary>
    ''' Sends request D2 with the company, warehouse, location and date slots only. On success it
    ''' reloads the list so the reset shows at once.
    ''' </summary>
    Private Function F_Reset_Silsa(ByVal asLocation As String, ByVal asActDate As String) As Boolean

        Dim lsSP As String

        Dim larrInput As New ArrayList
        Dim larrOutput As New ArrayList
        Dim lsResult As New clsResultStruct

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor()
            Dim lsCompany As String, lsFACCODE As String
            Dim lsLocation As String, lsActDate As String, lsArg As String

            lsCompany = ""
            lsFACCODE = ""
            lsLocation = ""
            lsActDate = ""
            lsArg = ""

            lsCompany = G_COMPANY.ToUpper.PadRight(40, " ")
            lsFACCODE = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            lsLocation = asLocation.ToUpper.PadRight(40, " ")
            lsActDate = asActDate.ToUpper.PadRight(40, " ")

            lsArg = lsCompany & lsFACCODE & lsLocation & lsActDate

            lsSP = "[dbo].[SP_P06010]"

            larrInput.Add("@IN_TYPE")
            larrInput.Add("@IN_LANGUAGE")
            larrInput.Add("@iN_IP")
            larrInput.Add("@IN_USERID")
            larrInput.Add("@IN_DATA")
            larrOutput.Add("D2") 'Type
            larrOutput.Add(G_LANGUAGE) 'LANGUAGE
            larrOutput.Add(G_IP) 'IP
            larrOutput.Add(G_USER_ID) 'User ID
            larrOutput.Add(lsArg)

            lsResult = WebClient.StoredProcedure(lsSP, larrInput, larrOutput)

            If lsResult.Code = "E0000" Then
                lblMsg.ForeColor = Color.Blue
                lblMsg.Text = "S : Reset complete."

                InfoMsg("Completed.")

                ' The reload runs after the message box closes, and it clears the tree when no
                ' rows remain.
                Call S_StockSelect(asLocation, asActDate)

                Return True
            Else
                lblMsg.ForeColor = Color.Red
                lblMsg.Text = "F : Reset failure."

                ErrorMsg(lsResult.Msg, lsResult.Code)
                Return False
            End If

        Catch ex As Exception
            ErrorMsg(ex)
            treeViewList.Focus()
            Return False
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default()
        End Try
    End Function

#End Region

End Class
