Public Class frmP01010
    Inherits ScanBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        S_INIT_FORM()
    End Sub

    ''' <summary>
    ''' Per-node data kept in each TreeNode's Tag. Root nodes ("ROOT") carry the carton, location,
    ''' occur date and the summed CartonQty, while child nodes ("SUB") carry one row's part number,
    ''' stock quantity and mgGbn.
    ''' </summary>
    Private Structure treeViewData
        Public NodeType As String
        Public Location As String
        Public OccurDt As String
        Public CartonBox As String
        Public PartNo As String
        Public StockQty As String
        Public CartonQty As String
        Public mgGbn As String
    End Structure

#Region " Common "


    ''' <summary>
    ''' Clearing the selection can also raise SelectedIndexChanged, whose handler clears the same
    ''' controls again, which does no harm.
    ''' </summary>
    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click

        txtCarton.Text = ""
        treeViewList.Nodes.Clear()
        cboLocation.SelectedIndex = -1
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Call S_CartonDelete()
    End Sub

    Private Sub txtCarton_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCarton.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Call S_Receipt(txtCarton.Text.Trim)
        End If
    End Sub

    ''' <summary>
    ''' Forces upper case as the user types and puts the caret back where it was, because replacing
    ''' Text would otherwise move the caret.
    ''' </summary>
    Private Sub txtCarton_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCarton.TextChanged
        Dim nIndex As Integer = txtCarton.SelectionStart
        txtCarton.Text = txtCarton.Text.ToUpper
        txtCarton.Select(nIndex, 0)
    End Sub

    ''' <summary>
    ''' Clicking a child row moves the selection to its root carton node, so the selected node is
    ''' normally a carton that S_CartonDelete accepts.
    ''' </summary>
    Private Sub treeViewList_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeViewList.AfterSelect
        If e.Node.Parent Is Nothing = False Then
            treeViewList.SelectedNode = treeViewList.Nodes(e.Node.Parent.Index)
        End If
    End Sub

    ''' <summary>
    ''' A new location empties the list, so the tree only shows cartons received since this location
    ''' was chosen.
    ''' </summary>
    Private Sub cboLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLocation.SelectedIndexChanged
        Try
            txtCarton.Text = ""
            treeViewList.Nodes.Clear()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " 화면 초기화 "

    Private Sub S_INIT_FORM()
        ' The handler is detached while the combo is bound and reset, so binding does not run the
        ' clearing handler, and it is attached again afterwards.
        RemoveHandler cboLocation.SelectedIndexChanged, AddressOf cboLocation_SelectedIndexChanged
        cboLocation.DataSource = GF_GET_LOCATION()
        cboLocation.DisplayMember = "LOCATION"
        cboLocation.ValueMember = "LOCATION"
        cboLocation.SelectedIndex = -1
        AddHandler cboLocation.SelectedIndexChanged, AddressOf cboLocation_SelectedIndexChanged

        txtCarton.Text = ""
        treeViewList.Nodes.Clear()
    End Sub

#End Region

#Region " BarCode Read "

    Public Overrides Sub ScanEvent(ByVal ScanData As String)


        ' Scans are ignored unless ActiveForm equals "frmMain".
        If ActiveForm <> "frmMain" Then
            Return
        End If

        ' The scan's length decides its kind: exactly 4 characters is taken as a location code,
        ' and anything else is treated as a carton barcode.
        If ScanData.Length = 4 Then
            'Location
            Call S_SetLocation(ScanData)
        Else
            txtCarton.Text = ScanData

            Call S_Receipt(ScanData)
        End If
    End Sub

#End Region

#Region " BarCode 처리"

    ''' <summary>
    ''' If the scanned code cannot be selected and an exception is thrown, it is swallowed and the
    ''' current selection stays as it was.
    ''' </summary>
    Private Sub S_SetLocation(ByVal Location As String)
        Try
            cboLocation.SelectedValue = Location
        Catch ex As Exception
        End Try
    End Sub


    Private Sub S_Receipt(ByVal CartonBox As String)

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' A carton barcode must be 23 or 24 characters long and have "-" as its 17th character
            ' (index 16). Any other input is rejected before the server is called.
            If CartonBox.Length = 23 = False And CartonBox.Length = 24 = False Then
                clsMessageBox.ErrorMsg("This barcode is not carton box.", "")
                Exit Sub
            End If

            If CartonBox.Substring(16, 1) <> "-" Then
                clsMessageBox.ErrorMsg("This barcode is not carton box.", "")
                Exit Sub
            End If

            If cboLocation.SelectedIndex = -1 Then
                clsMessageBox.ErrorMsg("Select the location.", "")
                Exit Sub
            End If


            '----------------------------Table Input-------------------------
            Dim pList, vList As New ArrayList
            Dim rtnDs As New GALSAVIA.PELVAVIO_WebService.clsResultStruct
            Dim pCompany, pWarehouse, pLocation, pCartonNo, Input_Data As String
            Dim Query_Sp As String

            pCompany = "" : pWarehouse = "" : pLocation = "" : pCartonNo = "" : Input_Data = ""

            pCompany = G_COMPANY.ToUpper.PadRight(40, " ")
            pWarehouse = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            pLocation = cboLocation.SelectedValue.ToString.ToUpper.PadRight(40, " ")
            pCartonNo = CartonBox.ToUpper.PadRight(40, " ")

            ' Each field is upper-cased and padded to 40 characters, so the packed string is 160
            ' characters: company, warehouse, location and carton at offsets 0, 40, 80 and 120.
            Input_Data = pCompany & pWarehouse & pLocation & pCartonNo

            Query_Sp = "[dbo].[SP_P01010]"
            pList.Add("@IN_TYPE")
            pList.Add("@IN_LANGUAGE")
            pList.Add("@iN_IP")
            pList.Add("@IN_USERID")
            pList.Add("@IN_DATA")

            ' "I1" records the carton at the location. The tree is built only if this returns
            ' "E0000", which the code treats as success.
            vList.Add("I1")
            vList.Add(G_LANGUAGE)
            vList.Add(G_IP)
            vList.Add(G_USER_ID)
            vList.Add(Input_Data)

            rtnDs = WebClient.StoredProcedure(Query_Sp, pList, vList)
            If rtnDs.Code <> "E0000" Then
                clsMessageBox.ErrorMsg(rtnDs.Msg, rtnDs.Code)
                Exit Sub
            End If

            Dim SelectDS As New DataTable
            SelectDS = F_CartonSelect(CartonBox)
            ' An empty table means nothing was found or F_CartonSelect has already shown an error,
            ' so no node is added.
            If SelectDS.Rows.Count = 0 Then
                Exit Sub
            End If

            Dim parent As New TreeNode
            Dim treeStruct As treeViewData
            Dim childText As String
            Dim nCount As Int32
            Dim SumQty As Long = 0

            ' Each returned row becomes one child node, and its TOTQTY is added up for the root's
            ' CartonQty.
            For nCount = 0 To SelectDS.Rows.Count - 1

                Dim child2 As TreeNode
                Dim treeStruct2 As New treeViewData

                treeStruct2.NodeType = "SUB"
                treeStruct2.Location = SelectDS.Rows(nCount).Item("LOCATION").ToString.Trim
                treeStruct2.mgGbn = SelectDS.Rows(nCount).Item("MGGBN").ToString.Trim
                treeStruct2.OccurDt = SelectDS.Rows(nCount).Item("OCCUR_DT").ToString.Trim
                treeStruct2.CartonBox = SelectDS.Rows(nCount).Item("CARTONBOX").ToString.Trim
                treeStruct2.CartonQty = ""
                treeStruct2.PartNo = SelectDS.Rows(nCount).Item("MPART_NO").ToString.Trim
                treeStruct2.StockQty = SelectDS.Rows(nCount).Item("TOTQTY").ToString.Trim

                ' The quantity is zero-padded to 6 digits, so a TOTQTY of "25" for part "ABC"
                ' shows as "[000025] ABC".
                childText = "[" & treeStruct2.StockQty.PadLeft(6, "0"c) & "] " & treeStruct2.PartNo

                child2 = New TreeNode(childText)
                child2.Tag = treeStruct2

                parent.Nodes.Add(child2)
                ' Val reads only the leading number, so a non-numeric quantity adds 0.
                SumQty = SumQty + Val(treeStruct2.StockQty)
            Next

            ' The root's location, occur date and carton come from the first row only.
            treeStruct.NodeType = "ROOT"
            treeStruct.Location = SelectDS.Rows(0).Item("LOCATION").ToString.Trim
            treeStruct.mgGbn = ""
            treeStruct.OccurDt = SelectDS.Rows(0).Item("OCCUR_DT").ToString.Trim
            treeStruct.CartonBox = SelectDS.Rows(0).Item("CARTONBOX").ToString.Trim
            treeStruct.PartNo = ""
            treeStruct.StockQty = ""
            treeStruct.CartonQty = SumQty

            parent.Text = "[" & treeStruct.Location & "] " & treeStruct.CartonBox

            parent.Tag = treeStruct
            treeViewList.Nodes.Add(parent)
            ' Each receipt appends one root. All nodes are collapsed, and then only the newest
            ' root is selected, scrolled into view and expanded.
            treeViewList.CollapseAll()

            treeViewList.SelectedNode = treeViewList.Nodes(treeViewList.Nodes.Count - 1)
            treeViewList.SelectedNode.EnsureVisible()
            treeViewList.SelectedNode.Expand()

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            ' Runs on every exit, the early validation exits included, so focus and the cursor are
            ' always restored.
            treeViewList.Focus()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the rows for one carton at the selected location with request type "S1". On a
    ''' non-"E0000" code or an exception it shows the error and returns an empty table, so callers
    ''' only need to check Rows.Count.
    ''' </summary>
    Private Function F_CartonSelect(ByVal CartonBox As String) As DataTable

        Dim pList As New ArrayList
        Dim vList As New ArrayList
        Dim rtnDs As New GALSAVIA.PELVAVIO_WebService.clsResultStruct
        Dim pCompany, pWarehouse, pLocation, pCartonNo, Input_Data As String
        Dim Query_Sp As String

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            pCompany = "" : pWarehouse = "" : pLocation = "" : pCartonNo = "" : Input_Data = ""

            pCompany = G_COMPANY.ToUpper.PadRight(40, " ")
            pWarehouse = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            pLocation = cboLocation.SelectedValue.ToString.ToUpper.PadRight(40, " ")
            ' The carton number is appended as passed, without the upper-casing and padding used
            ' in S_Receipt.
            pCartonNo = CartonBox
            Input_Data = pCompany & pWarehouse & pLocation & pCartonNo

            Query_Sp = "[dbo].[SP_P01010]"
            pList.Add("@IN_TYPE")
            pList.Add("@IN_LANGUAGE")
            pList.Add("@iN_IP")
            pList.Add("@IN_USERID")
            pList.Add("@IN_DATA")

            vList.Add("S1")
            vList.Add(G_LANGUAGE)
            vList.Add(G_IP)
            vList.Add(G_USER_ID)
            vList.Add(Input_Data)

            rtnDs = WebClient.StoredProcedure(Query_Sp, pList, vList)
            If rtnDs.Code = "E0000" Then
                Return rtnDs.dtSet.Tables(0)
            Else
                clsMessageBox.ErrorMsg(rtnDs.Msg, rtnDs.Code)
                Return New DataTable
            End If
        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            Return New DataTable
        Finally
            treeViewList.Focus()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Function


    ''' <summary>
    ''' Deletes the carton of the selected root node on the server with "D1" after the user
    ''' confirms. The tree node is removed only when the server returns "E0000".
    ''' </summary>
    Private Sub S_CartonDelete()

        Dim pList, vList As New ArrayList
        Dim rtnDs As New GALSAVIA.PELVAVIO_WebService.clsResultStruct
        Dim pCompany, pWarehouse, pLocation, pCartonNo, pOccurDt, Input_Data As String
        Dim Query_Sp As String
        Dim treeStruct As New treeViewData

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            If treeViewList.Nodes.Count = 0 Then
                Exit Sub
            End If

            If treeViewList.SelectedNode Is Nothing = True Then
                clsMessageBox.ErrorMsg("Select carton box.", "")
                Exit Sub
            End If

            ' Only root carton nodes can be deleted; child part rows are refused.
            If treeViewList.SelectedNode.Parent Is Nothing = False Then
                clsMessageBox.ErrorMsg("Select carton box.", "")
                Exit Sub
            End If

            ' The Tag holds the treeViewData stored by S_Receipt, which supplies the carton number
            ' and occur date sent to the server.
            treeStruct = treeViewList.SelectedNode.Tag
            If clsMessageBox.QuestionMsg("[" & treeStruct.CartonBox & "]" & Chr(13) & Chr(10) & "Delete the carton box?") <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            pCompany = "" : pWarehouse = "" : pLocation = "" : pCartonNo = "" : pOccurDt = "" : Input_Data = ""

            pCompany = G_COMPANY.ToUpper.PadRight(40, " ")
            pWarehouse = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            ' The location field is sent as 40 spaces, so the request here does not depend on the
            ' combo's current selection.
            pLocation = String.Empty.ToUpper.PadRight(40, " ")
            pCartonNo = treeStruct.CartonBox.ToUpper.PadRight(40, " ")
            pOccurDt = treeStruct.OccurDt.ToUpper.PadRight(40, " ")
            ' Five 40-character fields make a 200-character string, with the occur date at offset
            ' 160 after the carton.
            Input_Data = pCompany & pWarehouse & pLocation & pCartonNo & pOccurDt

            Query_Sp = "[dbo].[SP_P01010]"
            pList.Add("@IN_TYPE")
            pList.Add("@IN_LANGUAGE")
            pList.Add("@iN_IP")
            pList.Add("@IN_USERID")
            pList.Add("@IN_DATA")

            vList.Add("D1")
            vList.Add(G_LANGUAGE)
            vList.Add(G_IP)
            vList.Add(G_USER_ID)
            vList.Add(Input_Data)

            rtnDs = WebClient.StoredProcedure(Query_Sp, pList, vList)
            If rtnDs.Code = "E0000" Then
                ' The removed node was the selection, so the selection is cleared explicitly
                ' before the message is shown.
                treeViewList.SelectedNode.Remove()
                treeViewList.SelectedNode = Nothing
                clsMessageBox.InfoMsg("Completed.")
                Exit Sub
            Else
                clsMessageBox.ErrorMsg(rtnDs.Msg, rtnDs.Code)
                Exit Sub
            End If

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            Exit Sub
        Finally
            treeViewList.Focus()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

#End Region

End Class
