''' <summary>
''' Receives stock into the warehouse held in G_WAREHOUSE from a source warehouse the user picks,
''' driven either by barcode scans or by a search dialog. Every transfer ends in F_IssueWarehouse,
''' which joins fixed-width 40-character fields into one string and sends it with type I1 to the
''' SP_P02060 stored procedure through WebClient. On success it records the line in the tree through
''' S_TreeViewAdd. For a carton, S_TreeViewAdd calls F_CartonSelect, which uses type S1 on the same
''' procedure, to list the carton's contents. Before item scans are accepted, a source warehouse
''' other than G_WAREHOUSE and a location must be chosen, and a four-character scan sets the
''' location.
''' </summary>
Public Class frmP02060
    Inherits GALSAVIA.ScanBase

#Region " S_INIT_FORM "
    ''' <summary>
    ''' The designer controls are built first, because S_INIT_FORM fills the combo boxes and the
    ''' tree that InitializeComponent creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        S_INIT_FORM()

    End Sub

#End Region

#Region "Button Click "

    ''' <summary>
    ''' Returns the screen to its starting state. Clearing cboWareHouse raises its
    ''' SelectedIndexChanged handler, which exits at once on index -1.
    ''' </summary>
    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        Try
            cboWareHouse.SelectedIndex = -1
            cboLocation.SelectedIndex = -1
            treeViewList.Nodes.Clear()
            lblMsg.Text = ""
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This is the manual path. A warehouse must be chosen first. The search dialog then supplies
    ''' the location, occurrence date, type, part and quantity, and the transfer is always sent as a
    ''' part line with an empty carton field.
    ''' </summary>
    Private Sub btnStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStock.Click
        If cboWareHouse.SelectedIndex = -1 Then
            clsMessageBox.ErrorMsg("Please select warehouse", "")
            cboWareHouse.Focus()
            Exit Sub
        End If

        Dim frm As New GALSAVIA.frmSearch

        ' ShowDialog blocks until the dialog closes, so its result fields are read only after the
        ' user has finished with it.
        frm.ShowDialog()
        ' The dialog took the scans; Mono raises no new Activated here when it closes.
        modVariable.ActiveForm = Me.FindForm.Name
        ' Only an "OK" result sends a transfer. The completion message appears only when
        ' F_IssueWarehouse returns True, because that function already reports each failure
        ' itself.
        If frm.mResult = "OK" Then
            If F_IssueWarehouse(cboWareHouse.SelectedValue.ToString, frm.mLocation, frm.mOccurDt, "", frm.mMG_Gbn, frm.mPartNo, frm.mQty) Then
                clsMessageBox.InfoMsg("Completed.")
            End If
        End If
        frm.Dispose()
    End Sub
#End Region

#Region "Warehouse SelectedIndexChanged "
    ''' <summary>
    ''' Clearing the selection below raises this handler again, and that second call stops at the -1
    ''' check. Picking G_WAREHOUSE therefore ends with no warehouse, no location and an empty tree.
    ''' </summary>
    Private Sub cboWareHouse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWareHouse.SelectedIndexChanged
        If cboWareHouse.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' G_WAREHOUSE always fills the warehouse field in F_IssueWarehouse, while this selection
        ' fills the from-warehouse field, so the two may not be the same.
        If cboWareHouse.SelectedValue.ToString = G_WAREHOUSE Then
            cboWareHouse.SelectedIndex = -1
        End If

        ' Any change of warehouse drops the location, the tree and the message, so lines scanned
        ' under the previous warehouse are not shown against the new one.
        cboLocation.SelectedIndex = -1
        treeViewList.Nodes.Clear()
        lblMsg.Text = ""
    End Sub
#End Region

#Region "S_INIT_FORM "

    ''' <summary>
    ''' Fills the type list with two entries and selects the first. ScanEvent sends the chosen
    ''' entry's text as the type field. The method then loads the warehouses and locations, and any
    ''' error in these steps is dropped without a message.
    ''' </summary>
    Private Sub S_INIT_FORM()
        Try
            cboType.Items.Clear()
            cboType.Items.Add("M")
            cboType.Items.Add("G")
            cboType.SelectedIndex = 0

            '-------------------------------------
            S_SET_WAREHOUSE()

            '-------------------------------------
            cboLocation.DataSource = GF_GET_LOCATION()

            cboLocation.DisplayMember = "LOCATION"
            cboLocation.ValueMember = "LOCATION"
            ' Binding a DataSource selects the first row, so the index is reset and the location
            ' stays unchosen until the user or a four-character scan picks one.
            cboLocation.SelectedIndex = -1

        Catch ex As Exception
        End Try

        '-------------------------------------
        treeViewList.Nodes.Clear()
        lblMsg.Text = ""
    End Sub
#End Region

#Region "Scan Event"
    ''' <summary>
    ''' The Boolean returned by F_IssueWarehouse is not used here, because success and failure are
    ''' already shown in lblMsg and the tree.
    ''' </summary>
    Public Overrides Sub ScanEvent(ByVal ScanData As String)
        Try
            Dim lsPartNo As String
            Dim lsCartonBox As String
            Dim lsQty As String

            ' Scans are ignored unless ActiveForm holds "frmMain". btnStock_Click writes the name
            ' returned by FindForm to modVariable.ActiveForm after its dialog closes.
            If ActiveForm <> "frmMain" Then Exit Sub

            '1. Location
            If ScanData.Length = 4 Then
                ' Any four-character scan is treated as a location code before the warehouse
                ' check, so the location can be set first. Such a scan never starts a transfer.
                S_SetLocation(ScanData)
                Exit Sub
            End If

            '2. Warehouse
            If cboWareHouse.SelectedIndex = -1 Then
                clsMessageBox.ErrorMsg("Select the warehouse.", "")
                Exit Sub
            End If

            '2.2 Location
            If cboLocation.SelectedIndex = -1 Then
                clsMessageBox.ErrorMsg("Select the location.", "")
                Exit Sub
            End If

            '-------------------------------------
            If (ScanData.Length = 23 Or ScanData.Length = 24) AndAlso ScanData.Substring(16, 1) = "-" Then
                lsCartonBox = ScanData
                lsPartNo = ""
                lsQty = ""
            Else
                ' Every other scan must end in eight characters that are numeric after trimming,
                ' with at least one character in front of them for the part.
                If ScanData.Length < 9 OrElse Not IsNumeric(ScanData.Substring(ScanData.Length - 8).Trim) Then
                    clsMessageBox.ErrorMsg("Barcode is wrong.", "")
                    Exit Sub
                End If
                lsCartonBox = ""
                ' Example: "AB12-3400000012" is 15 characters long. It gives part "AB12-34" and
                ' quantity Val("00000012") = 12, which is sent as "12" with the leading zeros
                ' dropped.
                lsPartNo = ScanData.Substring(0, ScanData.Length - 8).ToUpper
                lsQty = Val(ScanData.Substring(ScanData.Length - 8)).ToString.Trim
            End If

            '-------------------------------------
            F_IssueWarehouse(cboWareHouse.SelectedValue.ToString, cboLocation.SelectedValue.ToString, "", lsCartonBox, cboType.Text, lsPartNo, lsQty)
            '-------------------------------------

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

#End Region

#Region " Set Warehouse "
    ''' <summary>
    ''' Loads the source warehouse list by sending type S1 to SP_RS_WAREHOUSE. The only data sent is
    ''' the company, upper-cased and padded to 40 characters.
    ''' </summary>
    Private Sub S_SET_WAREHOUSE()
        Dim Params As New ArrayList
        Dim Values As New ArrayList
        Dim strSQL As String
        Dim ResultStruct As New PELVAVIO_WebService.clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            strSQL = "[dbo].[SP_RS_WAREHOUSE]"

            Params.Add("@IN_TYPE")
            Params.Add("@IN_LANGUAGE")
            Params.Add("@iN_IP")
            Params.Add("@IN_USERID")
            Params.Add("@IN_DATA")

            Values.Add("S1")
            Values.Add(G_LANGUAGE)
            Values.Add(G_IP)
            Values.Add(G_USER_ID)
            Values.Add(G_COMPANY.ToUpper.PadRight(40, " "c))

            ResultStruct = WebClient.StoredProcedure(strSQL, Params, Values)
            ' Only "E0000" rebinds the list. Any other code shows the server's message and leaves
            ' the combo as it was.
            If ResultStruct.Code = "E0000" Then

                cboWareHouse.DataSource = Nothing
                cboWareHouse.DataSource = ResultStruct.dtSet.Tables(0)
                cboWareHouse.DisplayMember = "WHOUSE_NM"
                cboWareHouse.ValueMember = "WHOUSE_CD"

                ' As with the location list, this clears the automatic first-row selection so that
                ' no source warehouse is preselected.
                cboWareHouse.SelectedIndex = -1
            Else
                clsMessageBox.ErrorMsg(ResultStruct.Msg, ResultStruct.Code)
            End If

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try


    End Sub
#End Region

#Region "S_SetLocation:Location Setting"
    ''' <summary>
    ''' The index is reset before the value is set, so a code that matches no entry leaves no
    ''' location rather than the previous one. Errors here are dropped without a message.
    ''' </summary>
    Private Sub S_SetLocation(ByVal Location As String)
        Try
            cboLocation.SelectedIndex = -1
            cboLocation.SelectedValue = Location
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "F_CartonSelect:Carton-Box Select!"
    ''' <summary>
    ''' Reads the lines packed in one carton. It sends five 40-character fields (200 characters)
    ''' with an empty location, using type S1 on SP_P02060. On an error code or an exception it
    ''' shows the message and returns an empty table, so S_TreeViewAdd adds no node.
    ''' </summary>
    Private Function F_CartonSelect(ByVal asCartonBox As String, ByVal asOccurDt As String) As DataTable
        Dim Params As New ArrayList
        Dim Values As New ArrayList
        Dim dt As DataTable
        Dim strSQL As String
        Dim ResultStruct As New PELVAVIO_WebService.clsResultStruct

        Dim lsCompany As String
        Dim lsWarehouse As String
        Dim lsLocation As String
        Dim lsCartonBox As String
        Dim lsPartNo As String
        Dim lsQty As String
        Dim lsMg_Gbn As String
        Dim lsOccurDt As String
        Dim lsFromWarehouse As String
        Dim lsSendData As String

        Try
            Cursor.Current = Cursors.WaitCursor
            '1. Set Parameter
            lsCompany = ""
            lsWarehouse = ""
            lsLocation = ""
            lsCartonBox = ""
            lsPartNo = ""
            lsQty = ""
            lsMg_Gbn = ""
            lsOccurDt = ""
            lsFromWarehouse = ""
            lsSendData = ""

            ' The fields are placed back to back, so each value must fit in 40 characters for
            ' later fields to keep their offsets, because PadRight only lengthens a string.
            lsCompany = G_COMPANY.ToUpper.PadRight(40)
            lsWarehouse = G_WAREHOUSE.ToUpper.PadRight(40)
            lsLocation = String.Empty.ToUpper.PadRight(40)
            lsOccurDt = asOccurDt.ToUpper.PadRight(40)
            lsCartonBox = asCartonBox.ToUpper.PadRight(40)

            ' The order is company, warehouse, location, occurrence date, carton. The carton field
            ' therefore starts at character 160.
            lsSendData = lsCompany & lsWarehouse & lsLocation & lsOccurDt & lsCartonBox

            strSQL = "[dbo].[SP_P02060]"
            Params.Add("@IN_TYPE")
            Params.Add("@IN_LANGUAGE")
            Params.Add("@iN_IP")
            Params.Add("@IN_USERID")
            Params.Add("@IN_DATA")

            Values.Add("S1")
            Values.Add(G_LANGUAGE)
            Values.Add(G_IP)
            Values.Add(G_USER_ID)
            Values.Add(lsSendData)

            ResultStruct = WebClient.StoredProcedure(strSQL, Params, Values)
            If ResultStruct.Code = "E0000" Then
                dt = ResultStruct.dtSet.Tables(0)
                Return dt
            Else
                clsMessageBox.ErrorMsg(ResultStruct.Msg, ResultStruct.Code)
                dt = New DataTable
                Return dt
            End If

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            dt = New DataTable
            Return dt

        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Function
#End Region

#Region "TreeView Add:Transfer completed"
    ''' <summary>
    ''' A part line becomes one root node such as "[LOC|000012] PART". A carton becomes one parent
    ''' node "[LOC] CARTON" with a child "[000012] PART" for each returned row. The type parameter
    ''' is not read.
    ''' </summary>
    Private Sub S_TreeViewAdd(ByVal asLocation As String, ByVal asOccurDt As String, ByVal asCartonBox As String, ByVal asMG_Gbn As String, ByVal asPartNo As String, ByVal asQty As String)
        Dim lsBuf As String
        Dim lsNewTv As System.Windows.Forms.TreeNode
        Dim ldtSelectList As DataTable
        Dim lnRow As Integer
        Dim lsCartonBox As String
        Dim lsLocation As String
        Dim lsMg_Gbn As String
        Dim lsPartNo As String
        Dim lsQty As String
        Dim lsTreeText As String
        Dim lnQty As Integer
        Dim lnNewLevel2 As System.Windows.Forms.TreeNode
        Dim lnNewLevel1 As System.Windows.Forms.TreeNode

        Try
            Cursor.Current = Cursors.WaitCursor

            If asCartonBox.Length = 0 Then
                treeViewList.CollapseAll()  'TreeView _Collapse All
                ' The quantity is left-padded with zeros to six characters, so "12" becomes
                ' "000012". A longer value is kept whole.
                lsBuf = "[" & asLocation & "|" & asQty.PadLeft(6, "0"c) & "] " & asPartNo
                lsNewTv = New System.Windows.Forms.TreeNode(lsBuf)
                treeViewList.Nodes.Add(lsNewTv)
            Else
                ldtSelectList = New DataTable
                ' asOccurDt is the occurrence date that F_IssueWarehouse took from the transfer
                ' response, so the lookup targets the carton just processed.
                ldtSelectList = F_CartonSelect(asCartonBox, asOccurDt)

                If ldtSelectList.Rows.Count > 0 Then
                    lnNewLevel2 = New System.Windows.Forms.TreeNode
                    For lnRow = 0 To ldtSelectList.Rows.Count - 1
                        lsCartonBox = ldtSelectList.Rows(lnRow)("CARTONBOX").ToString.Trim
                        lsPartNo = ldtSelectList.Rows(lnRow)("MPART_NO").ToString.Trim
                        lsQty = ldtSelectList.Rows(lnRow)("QTY").ToString.Trim
                        lsLocation = asLocation
                        lsMg_Gbn = ldtSelectList.Rows(lnRow)("MGGBN").ToString.Trim

                        lnQty += Val(lsQty)
                        lsTreeText = "[" & lsQty.PadLeft(6, "0"c) & "] " & lsPartNo
                        lnNewLevel1 = New System.Windows.Forms.TreeNode(lsTreeText)
                        lnNewLevel2.Nodes.Add(lnNewLevel1)
                    Next
                    ' The parent's label uses the carton code from the first returned row, not the
                    ' scanned text.
                    lsCartonBox = ldtSelectList.Rows(0)("CARTONBOX").ToString.Trim
                    lsTreeText = "[" & asLocation & "] " & lsCartonBox
                    lnNewLevel2.Text = lsTreeText
                    treeViewList.Nodes.Add(lnNewLevel2)
                End If
            End If

            treeViewList.CollapseAll()      'TreeView _Last-Collapse All
            ' An empty tree, when the carton's contents came back empty, selects nothing.
            If treeViewList.Nodes.Count = 0 Then Exit Sub
            ' The newest node is always last. Collapsing everything and then selecting, revealing
            ' and expanding that node leaves only the latest scan open and in view.
            treeViewList.SelectedNode = treeViewList.Nodes.Item(treeViewList.Nodes.Count - 1)
            treeViewList.SelectedNode.EnsureVisible()
            treeViewList.SelectedNode.Expand()  'CurrentNode Expand

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            treeViewList.Focus()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub
#End Region

#Region "F_IssueWarehouse:Warehose IN"
    ''' <summary>
    ''' Sends one transfer as ten 40-character fields (400 characters) with type I1, first with "Y"
    ''' in the last field. If the server answers "RETURN", its message is put to the user as a
    ''' question. Yes resends the same fields with "N", while No returns False and leaves the label
    ''' untouched. The function returns True only for "E0000".
    ''' </summary>
    Private Function F_IssueWarehouse(ByVal asToWarehouse As String,
                        ByVal asLocation As String,
                        ByVal asOccurDt As String,
                        ByVal asCartonBox As String,
                        ByVal asMG_Gbn As String,
                        ByVal asPartNo As String,
                        ByVal asQty As String) As Boolean


        Dim strSQL As String = ""
        Dim Params As New ArrayList
        Dim Values As New ArrayList
        Dim ResultStruct As New PELVAVIO_WebService.clsResultStruct

        Dim lsCompany As String
        Dim lsWarehouse As String
        Dim lsLocation As String
        Dim lsOccurDt As String
        Dim lsCartonBox As String
        Dim lsMg_Gbn As String
        Dim lsPartNo As String
        Dim lsQty As String
        Dim lsFromWarehouse As String
        Dim lsIsAll As String
        Dim lsSendData As String

        Try
            Cursor.Current = Cursors.WaitCursor

            '1. Set Parameter
            lsCompany = ""
            lsWarehouse = ""
            lsLocation = ""
            lsOccurDt = ""
            lsCartonBox = ""
            lsMg_Gbn = ""
            lsPartNo = ""
            lsQty = ""
            lsFromWarehouse = ""
            lsIsAll = ""
            lsSendData = ""

            lsCompany = G_COMPANY.ToUpper.PadRight(40)
            ' G_WAREHOUSE fills the warehouse field, while the selected warehouse passed in as
            ' asToWarehouse goes into the from-warehouse field further down.
            lsWarehouse = G_WAREHOUSE.ToUpper.PadRight(40)
            lsLocation = asLocation.ToUpper.PadRight(40)
            lsOccurDt = asOccurDt.ToUpper.PadRight(40)
            lsCartonBox = asCartonBox.ToUpper.PadRight(40)
            lsMg_Gbn = asMG_Gbn.ToUpper.PadRight(40)
            lsPartNo = asPartNo.ToUpper.PadRight(40)
            lsQty = asQty.ToUpper.PadRight(40)
            lsFromWarehouse = asToWarehouse.ToUpper.PadRight(40) '=> From Warehouse

            lsIsAll = "Y".PadRight(40) '=> Warehouse IN. Return All.

            lsSendData = lsCompany & lsWarehouse & lsLocation & lsOccurDt & lsCartonBox &
                         lsMg_Gbn & lsPartNo & lsQty & lsFromWarehouse & lsIsAll

            strSQL = "[dbo].[SP_P02060]"
            Params.Add("@IN_TYPE")
            Params.Add("@IN_LANGUAGE")
            Params.Add("@iN_IP")
            Params.Add("@IN_USERID")
            Params.Add("@IN_DATA")

            Values.Add("I1")
            Values.Add(G_LANGUAGE)
            Values.Add(G_IP)
            Values.Add(G_USER_ID)
            Values.Add(lsSendData)

            ResultStruct = WebClient.StoredProcedure(strSQL, Params, Values)

            If ResultStruct.Code = "RETURN" Then
                If clsMessageBox.QuestionMsg(ResultStruct.Msg) = DialogResult.Yes Then
                    ' Both lists still hold the first call's entries, so they are cleared before
                    ' being rebuilt. Without this, ten names and ten values would be sent.
                    Params.Clear()
                    Values.Clear()

                    lsIsAll = "N".PadRight(40) '=> Warehouse IN. Returning the quantity that has been received.

                    lsSendData = lsCompany & lsWarehouse & lsLocation & lsOccurDt & lsCartonBox &
                                 lsMg_Gbn & lsPartNo & lsQty & lsFromWarehouse & lsIsAll

                    strSQL = "[dbo].[SP_P02060]"
                    Params.Add("@IN_TYPE")
                    Params.Add("@IN_LANGUAGE")
                    Params.Add("@iN_IP")
                    Params.Add("@IN_USERID")
                    Params.Add("@IN_DATA")

                    Values.Add("I1")
                    Values.Add(G_LANGUAGE)
                    Values.Add(G_IP)
                    Values.Add(G_USER_ID)
                    Values.Add(lsSendData)

                    ResultStruct = WebClient.StoredProcedure(strSQL, Params, Values)
                Else
                    Return False
                End If
            End If

            '-------------------------------------
            If ResultStruct.Code = "E0000" Then
                ' The success response must carry a row with OCCURDT in its first table. That
                ' returned date, not the one sent, is passed on so that S_TreeViewAdd can look the
                ' carton up.
                lblMsg.ForeColor = Color.Blue
                If asCartonBox.Length = 0 Then
                    lblMsg.Text = "S : [" & lsLocation.Trim & "|" & lsQty.Trim & "] " & lsPartNo.Trim
                    S_TreeViewAdd(lsLocation.Trim, ResultStruct.dtSet.Tables(0).Rows(0)("OCCURDT").ToString, "", lsMg_Gbn.Trim, lsPartNo.Trim, lsQty.Trim)
                Else
                    lblMsg.Text = "S : [" & lsLocation.Trim & "] " & lsCartonBox.Trim
                    S_TreeViewAdd(lsLocation.Trim, ResultStruct.dtSet.Tables(0).Rows(0)("OCCURDT").ToString, lsCartonBox.Trim, "", "", "")
                End If
                Return True
            End If

            '2.2 Failure
            lblMsg.ForeColor = Color.Red
            ' Every code other than "E0000" ends here, including the answer to a resend after Yes.
            ' The label turns red with an "F :" prefix, then the server's message is shown.
            If asCartonBox.Length = 0 Then
                lblMsg.Text = "F : [" & lsLocation.Trim & "|" & lsQty.Trim & "] " & lsPartNo.Trim
            Else
                lblMsg.Text = "F : [" & lsLocation.Trim & "] " & lsCartonBox.Trim
            End If
            clsMessageBox.ErrorMsg(ResultStruct.Msg, ResultStruct.Code)
            Return False

        Catch ex As Exception
            lblMsg.ForeColor = Color.Red
            lblMsg.Text = "System error!"
            clsMessageBox.ErrorMsg(ex)
            Return False
        Finally
            ' Focus returns to the tree on every outcome, including the early False after the user
            ' answers No.
            treeViewList.Focus()
            Cursor.Current = Cursors.Default
        End Try

    End Function
#End Region
End Class
