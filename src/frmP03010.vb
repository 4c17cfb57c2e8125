''' <summary>
''' Lists the stock at one scanned or chosen location in a tree and moves a selected entry to
''' another location. S_StockSelect calls SP_P03010 with type "S1" and builds the tree. Rows of the
''' same carton are grouped under one root, and loose rows each become one root. Each node carries a
''' treeViewData value in its Tag. Selecting a node, by click or through S_MaterialFind after a part
''' or carton scan, fills txtMoveQty. S_StockMove then sends that node's data, the quantity and
''' cboMoveLoc to SP_P03010 with type "I1" and reloads the list.
''' </summary>
Public Class frmP03010
    Inherits ScanBase

    ''' <summary>
    ''' S_INIT_FORM binds the combo boxes, so it must run after InitializeComponent has created
    ''' them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        '여기에서 초기화 코드를 추가합니다.
        S_INIT_FORM()

    End Sub

#Region " Define Data Class "
    ''' <summary>
    ''' Payload stored in each TreeNode.Tag. Every field is text, so quantities are compared and
    ''' sent as the strings the procedure returned.
    ''' </summary>
    Private Structure treeViewData
        ''' <summary>
        ''' "ROOT" for top-level nodes and "SUB" for the per-row children of a carton root;
        ''' AfterSelect redirects any "SUB" selection to its parent.
        ''' </summary>
        Dim NodeType As String
        Dim Location As String
        Dim CartonBox As String
        Dim PartNo As String
        Dim StockQty As String
        ''' <summary>
        ''' Filled only on carton roots, with the sum of their child quantities; empty on every
        ''' other node.
        ''' </summary>
        Dim CartonQty As String
        Dim OccurDt As String
        ''' <summary>
        ''' "C" marks a carton row. Only those are grouped, and for them the move quantity is locked
        ''' to CartonQty.
        ''' </summary>
        Dim BarGbn As String
        ''' <summary>
        ''' "Y" paints the node red, both on loose roots and on carton children.
        ''' </summary>
        Dim Def_Yn As String
        Dim MG_Gbn As String
    End Structure
#End Region

#Region " Button Group "
    ''' <summary>
    ''' Resetting cboLocation also fires cboLocation_SelectedIndexChanged when a location was
    ''' selected, which repeats the clearing below.
    ''' </summary>
    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click

        cboLocation.SelectedIndex = -1
        cboMoveLoc.SelectedIndex = -1
        txtMoveQty.Text = ""
        treeViewList.Nodes.Clear()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        If cboLocation.SelectedIndex = -1 Then
            clsMessageBox.ErrorMsg("Select the location.", "")
            Exit Sub
        End If

        ' S_StockSelect rebuilds the tree from scratch, so any selection and typed quantity are
        ' discarded.
        S_StockSelect(CStr(cboLocation.SelectedValue))
    End Sub

    ''' <summary>
    ''' All validation and the confirmation prompt happen inside S_StockMove.
    ''' </summary>
    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMove.Click

        S_StockMove()
    End Sub

#End Region

#Region " ComboBox Group "

    Private Sub cboMoveLoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMoveLoc.SelectedIndexChanged

        Try
            If cboMoveLoc.SelectedIndex = -1 Then
                Exit Sub
            End If

            ' Stops the target from equalling the source. Setting -1 re-enters this handler, which
            ' then leaves at the -1 check above.
            If cboLocation.SelectedValue.ToString = cboMoveLoc.SelectedValue.ToString Then
                cboMoveLoc.SelectedIndex = -1
            End If

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        End Try

    End Sub

    ''' <summary>
    ''' A new source location invalidates the tree and quantity, so both are cleared until the next
    ''' search.
    ''' </summary>
    Private Sub cboLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLocation.SelectedIndexChanged

        Try
            cboMoveLoc.SelectedIndex = -1
            txtMoveQty.Text = ""
            treeViewList.Nodes.Clear()
        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        End Try

    End Sub

#End Region

#Region " TextBox Group "
#End Region

#Region " DataGrid Group "
    ''' <summary>
    ''' Keeps the highlighted node and txtMoveQty in step. Only top-level nodes ever stay selected,
    ''' so S_StockMove always works on a root's data.
    ''' </summary>
    Private Sub treeViewList_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeViewList.AfterSelect
        Dim ldvList As treeViewData
        Dim lnodeCurrent As TreeNode

        Try
            ldvList = DirectCast(e.Node.Tag, treeViewData)
            If ldvList.NodeType = "SUB" Then
                ' Re-selecting the parent would raise AfterSelect again. With the handler
                ' detached, this run carries on with the parent as SelectedNode.
                RemoveHandler treeViewList.AfterSelect, AddressOf treeViewList_AfterSelect
                treeViewList.SelectedNode = e.Node.Parent
                AddHandler treeViewList.AfterSelect, AddressOf treeViewList_AfterSelect
            End If

            ' Only top-level nodes are reset to white. Child nodes are never highlighted, because
            ' their selection moves to the parent.
            For Each lnodeCurrent In treeViewList.Nodes
                lnodeCurrent.BackColor = Color.White
            Next

            treeViewList.SelectedNode.BackColor = Color.Yellow

            ' Read again from SelectedNode rather than e.Node, because a child click has just been
            ' redirected to the parent.
            ldvList = CType(treeViewList.SelectedNode.Tag, treeViewData)
            ' A carton moves whole: its summed CartonQty is shown and cannot be edited. A loose
            ' row defaults to its full StockQty but may be reduced by hand.
            If ldvList.BarGbn = "C" Then    '박스
                txtMoveQty.Text = ldvList.CartonQty
                txtMoveQty.ReadOnly = True
            Else
                txtMoveQty.Text = ldvList.StockQty
                txtMoveQty.ReadOnly = False
            End If

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            treeViewList.Focus()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region " Screen Control Function "
    ''' <summary>
    ''' Both combos are filled from one location list, and both start with no selection.
    ''' </summary>
    Private Sub S_INIT_FORM()

        Try

            cboMoveLoc.SelectedIndex = -1
            txtMoveQty.Text = ""
            treeViewList.Nodes.Clear()


            Dim ldtbTemp As New System.Data.DataTable
            ldtbTemp = GF_GET_LOCATION()

            ' Binding and resetting SelectedIndex raise SelectedIndexChanged; with the handlers
            ' detached, the clearing and the source/target check do not run against half-bound
            ' combos.
            RemoveHandler cboLocation.SelectedIndexChanged, AddressOf cboLocation_SelectedIndexChanged
            RemoveHandler cboMoveLoc.SelectedIndexChanged, AddressOf cboMoveLoc_SelectedIndexChanged

            cboLocation.DataSource = ldtbTemp
            cboLocation.DisplayMember = "LOCATION"
            cboLocation.ValueMember = "LOCATION"
            cboLocation.SelectedIndex = -1

            ' A separate copy gives the second combo its own binding position, so choosing in one
            ' combo does not move the other. This needs the location table to be the first table
            ' of a DataSet.
            cboMoveLoc.DataSource = ldtbTemp.DataSet.Copy.Tables(0)
            cboMoveLoc.DisplayMember = "LOCATION"
            cboMoveLoc.ValueMember = "LOCATION"
            cboMoveLoc.SelectedIndex = -1

            AddHandler cboLocation.SelectedIndexChanged, AddressOf cboLocation_SelectedIndexChanged
            AddHandler cboMoveLoc.SelectedIndexChanged, AddressOf cboMoveLoc_SelectedIndexChanged

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " Barcode Scan Event Handler"
    ''' <summary>
    ''' One scanner feed drives the whole screen. A 4-character code picks a location; anything else
    ''' is looked up in the current tree as a carton or a part label.
    ''' </summary>
    Public Overrides Sub ScanEvent(ByVal ScanData As String)
        Dim lsCarton As String
        Dim lsPartNo As String
        Dim lsQty As String

        Try
            ' Scans are ignored unless ActiveForm equals "frmMain".
            If ActiveForm <> "frmMain" Then Exit Sub

            If ScanData.Length = 4 Then     'Bin_Cd
                ' An empty quantity means nothing is selected yet, so the bin becomes the source
                ' and is searched. Once a node has filled the quantity, the next bin scan sets the
                ' move target.
                If txtMoveQty.Text.Trim.Length = 0 Then
                    S_SetLocation(ScanData)
                    btnSearch_Click(Nothing, Nothing)
                Else
                    S_MoveLocation(ScanData)
                End If

            Else
                ' Carton labels are 23 or 24 characters with "-" at index 16. AndAlso keeps
                ' Substring from running on shorter strings.
                If (ScanData.Length = 23 Or ScanData.Length = 24) AndAlso ScanData.Substring(16, 1) = "-" Then
                    lsCarton = ScanData
                    lsPartNo = ""
                    lsQty = ""
                Else
                    ' A part label ends in an 8-digit quantity, so at least one part character
                    ' must precede it.
                    If ScanData.Length < 9 OrElse Not IsNumeric(ScanData.Substring(ScanData.Length - 8).Trim) Then
                        clsMessageBox.ErrorMsg("Barcode is wrong.", "")
                        Exit Sub
                    End If

                    lsCarton = ""
                    ' Example: "ABC12300000015" (14 characters) gives part "ABC123".
                    ' Val("00000015") gives 15, sent as "15", to match the trimmed StockQty text.
                    lsPartNo = ScanData.Substring(0, ScanData.Length - 8).ToUpper
                    lsQty = Val(ScanData.Substring(ScanData.Length - 8)).ToString.Trim
                End If

                S_MaterialFind(lsCarton, lsPartNo, lsQty)
            End If


        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region " User Define Function "
    ''' <summary>
    ''' Source-location scans are routed through the combo, so its change handler clears the old
    ''' tree before btnSearch_Click searches.
    ''' </summary>
    Private Sub S_SetLocation(ByVal Location As String)

        Try
            ' When a location was selected, clearing first fires cboLocation_SelectedIndexChanged
            ' before the scanned value is looked up among the bound LOCATION values.
            cboLocation.SelectedIndex = -1
            cboLocation.SelectedValue = Location


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets only the move target; cboMoveLoc_SelectedIndexChanged drops it again if it equals the
    ''' source location.
    ''' </summary>
    Private Sub S_MoveLocation(ByVal Location As String)
        Try
            cboMoveLoc.SelectedIndex = -1
            cboMoveLoc.SelectedValue = Location

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Selects the tree node a scan refers to. Selecting it raises AfterSelect, which highlights it
    ''' and fills txtMoveQty.
    ''' </summary>
    Private Sub S_MaterialFind(ByVal asCartonBox As String, ByVal asPartNo As String, ByVal asQty As String)
        Dim liIdx As Integer
        Dim liPos As Integer
        Dim Last_idx As Integer
        Dim ldvList As treeViewData

        Try
            liPos = -1

            Last_idx = treeViewList.Nodes.Count - 1
            ' Only top-level nodes are searched, from the last node back, so the last match wins.
            ' A part label matches loose rows only, comparing part and quantity as text with
            ' StockQty; a carton root carries its first row's part and quantity.
            For liIdx = Last_idx To 0 Step -1
                ldvList = CType(treeViewList.Nodes(liIdx).Tag, treeViewData)
                ' A carton scan is decided entirely here. It never reaches the part check below,
                ' and it matches any root whose trimmed CartonBox equals the raw scanned text.
                If asCartonBox.Trim.Length > 0 Then
                    If ldvList.CartonBox <> asCartonBox Then
                        Continue For
                    End If

                    liPos = liIdx
                    Exit For
                End If

                If ldvList.BarGbn <> "C" And ldvList.PartNo = asPartNo And ldvList.StockQty = asQty Then
                    liPos = liIdx
                    Exit For
                End If
            Next liIdx

            If liPos = -1 Then
                clsMessageBox.ErrorMsg("The same Part Number, quantity does not exist.", "")
                Exit Sub
            End If

            ' Expanding shows a carton's children; on a loose root it has no visible effect.
            treeViewList.SelectedNode = treeViewList.Nodes(liPos)
            treeViewList.Nodes(liPos).EnsureVisible()
            treeViewList.Nodes(liPos).Expand()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the tree for one location. Besides the initial search, it runs after every
    ''' successful move so the moved stock disappears.
    ''' </summary>
    Private Sub S_StockSelect(ByVal asLocation As String)

        Dim lArrParamName As ArrayList = New ArrayList
        Dim lArrParamValue As ArrayList = New ArrayList
        Dim lsProc_Name As String

        Dim lser As New PELVAVIO_WebService.clsResultStruct       'clsResult.Structure

        Try
            Cursor.Current = Cursors.WaitCursor

            'treeView Clear
            treeViewList.Nodes.Clear()
            ' Move quantity and target belong to the old selection, so they are cleared together
            ' with the tree.
            txtMoveQty.Text = ""
            cboMoveLoc.SelectedIndex = -1

            Dim lsCompany As String
            Dim lsPlant As String
            Dim lsLocation As String
            Dim lsData As String

            lsCompany = ""
            lsPlant = ""
            lsLocation = ""
            lsData = ""

            lsCompany = G_COMPANY.ToUpper.PadRight(40, " ")
            lsPlant = G_WAREHOUSE.ToUpper.PadRight(40, " ")
            lsLocation = asLocation.ToUpper.PadRight(40, " ")
            ' IN_DATA is three fixed 40-character fields, 120 characters in all: company,
            ' warehouse, location, each upper-cased and right-padded with spaces.
            lsData = lsCompany & lsPlant & lsLocation

            '--------------------------------------------------------

            lsProc_Name = "[dbo].[SP_P03010]"
            lArrParamName.Add("@IN_TYPE")           'DB Procedure에 Mapping 되는횟수만큼 생성['[]조건]
            lArrParamName.Add("@IN_LANGUAGE")
            lArrParamName.Add("@iN_IP")
            lArrParamName.Add("@IN_USERID")
            lArrParamName.Add("@IN_DATA")

            lArrParamValue.Add("S1")
            lArrParamValue.Add(G_LANGUAGE)
            lArrParamValue.Add(G_IP)
            lArrParamValue.Add(G_USER_ID)
            lArrParamValue.Add(lsData)

            lser = WebClient.StoredProcedure(lsProc_Name, lArrParamName, lArrParamValue)
            Dim dt As DataTable = New DataTable
            ' "E0000" is the only success code; any other code is shown with its message and
            ' leaves the tree empty.
            If lser.Code = "E0000" Then
                dt = lser.dtSet.Tables(0)
            Else
                clsMessageBox.ErrorMsg(lser.Msg, lser.Code)
                Exit Sub
            End If

            If dt.Rows.Count = 0 Then
                Exit Sub
            End If


            Dim lsBar_gbn As String
            Dim lsCartonBox As String = ""
            Dim lsCarton_Box As String
            Dim liPackQty As Integer

            Dim ldvIn As treeViewData
            Dim ldvCarton As treeViewData
            Dim lnode1D As TreeNode
            Dim lnodeSUB As TreeNode

            ' liIDX is also moved forward inside a carton group, so each row is placed in the tree
            ' only once.
            For liIDX = 0 To dt.Rows.Count - 1
                lsBar_gbn = dt.Rows(liIDX).Item("BAR_GBN").ToString

                With ldvIn
                    .NodeType = "ROOT"
                    .Location = dt.Rows(liIDX).Item("LOCATION").ToString.Trim
                    .CartonBox = dt.Rows(liIDX).Item("CARTONBOX").ToString.Trim
                    .PartNo = dt.Rows(liIDX).Item("MPART_NO").ToString.Trim
                    .StockQty = dt.Rows(liIDX).Item("TOTQTY").ToString.Trim
                    .CartonQty = ""
                    .OccurDt = dt.Rows(liIDX).Item("OCCUR_DT").ToString.Trim
                    .BarGbn = dt.Rows(liIDX).Item("BAR_GBN").ToString.Trim
                    .Def_Yn = dt.Rows(liIDX).Item("DEF_YN").ToString.Trim
                    .MG_Gbn = dt.Rows(liIDX).Item("MGGBN").ToString.Trim
                End With

                ' lsBar_gbn is the raw column text, while ldvIn.BarGbn is trimmed.
                If lsBar_gbn = "C" Then
                    lnode1D = New TreeNode
                    lnode1D.ForeColor = Color.Brown

                    lsCartonBox = ldvIn.CartonBox

                    'set qty
                    liPackQty = 0

                    ' Starts at the root's own row, so the first row of a carton is also its first
                    ' child. Grouping relies on rows of one carton arriving next to each other.
                    For liSubIdx As Integer = liIDX To dt.Rows.Count - 1
                        ldvCarton = New treeViewData
                        With ldvCarton
                            .NodeType = "SUB"
                            .Location = dt.Rows(liSubIdx).Item("LOCATION").ToString.Trim
                            .CartonBox = dt.Rows(liSubIdx).Item("CARTONBOX").ToString.Trim
                            .CartonQty = ""
                            .PartNo = dt.Rows(liSubIdx).Item("MPART_NO").ToString.Trim
                            .StockQty = dt.Rows(liSubIdx).Item("TOTQTY").ToString.Trim
                            .OccurDt = dt.Rows(liSubIdx).Item("OCCUR_DT").ToString.Trim
                            .BarGbn = dt.Rows(liSubIdx).Item("BAR_GBN").ToString.Trim
                            .Def_Yn = dt.Rows(liSubIdx).Item("DEF_YN").ToString.Trim
                            .MG_Gbn = dt.Rows(liSubIdx).Item("MGGBN").ToString.Trim
                        End With

                        ' Grouping compares CARTONBOX alone; any adjacent row with the same box
                        ' joins the group whatever its BAR_GBN.
                        If lsCartonBox = ldvCarton.CartonBox Then
                            lsCarton_Box = "[" & ldvCarton.StockQty.PadLeft(6, "0") & "] " & ldvCarton.PartNo
                            lnodeSUB = New TreeNode(lsCarton_Box)
                            lnodeSUB.Tag = ldvCarton
                            If ldvCarton.Def_Yn = "Y" Then
                                lnodeSUB.ForeColor = Color.Red
                            End If

                            'add qty
                            liPackQty = liPackQty + Val(ldvCarton.StockQty)

                            lnode1D.Nodes.Add(lnodeSUB)
                        Else
                            '이전 idx로 돌린다.
                            liIDX = liSubIdx - 1
                            ' Example: rows 0–2 share a box and row 3 differs. liIDX becomes 2,
                            ' and the outer Next moves it to 3, the first row of the next root.
                            Exit For
                        End If

                        ' When a carton runs to the last row, the outer loop ends after this root.
                        If liSubIdx = dt.Rows.Count - 1 Then
                            liIDX = liSubIdx
                        End If

                    Next liSubIdx

                    ' Shows characters 7–8, 5–6 and 3–4 of OCCUR_DT, so the value must be at least
                    ' 8 characters; "abcdefgh" shows "gh-ef-cd".
                    lsCarton_Box = "[" & ldvIn.OccurDt.Substring(6, 2) & "-" & ldvIn.OccurDt.Substring(4, 2) & "-" & ldvIn.OccurDt.Substring(2, 2) & "] " & ldvIn.CartonBox
                    lnode1D.Text = lsCarton_Box

                    'set InnerQty
                    ldvIn.CartonQty = liPackQty.ToString
                    ' The root keeps the first row's part and StockQty, plus the group total in
                    ' CartonQty. Child quantities 10 and 15 give CartonQty "25".
                    lnode1D.Tag = ldvIn

                Else

                    ' Same date slice as a carton root, plus the quantity padded to six digits:
                    ' StockQty "15" shows as "000015".
                    lsCarton_Box = "[" & ldvIn.OccurDt.Substring(6, 2) & "-" & ldvIn.OccurDt.Substring(4, 2) & "-" & ldvIn.OccurDt.Substring(2, 2) & "|" & ldvIn.StockQty.PadLeft(6, "0") & "] " & ldvIn.PartNo
                    lnode1D = New TreeNode(lsCarton_Box)
                    lnode1D.ForeColor = Color.Black

                    lnode1D.Tag = ldvIn

                    If ldvIn.Def_Yn = "Y" Then
                        lnode1D.ForeColor = Color.Red
                    End If
                End If
                treeViewList.Nodes.Add(lnode1D)

            Next liIDX
            ' Leaves nothing selected, so a move needs an explicit click or scan first.
            treeViewList.SelectedNode = Nothing

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            treeViewList.Focus()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Checks run in order: a selected node, a numeric quantity, a target location, then a Yes to
    ''' the prompt. The first failed check exits without calling the procedure.
    ''' </summary>
    Private Sub S_StockMove()

        Dim lArrParamName As ArrayList = New ArrayList
        Dim lArrParamValue As ArrayList = New ArrayList
        Dim lsProc_Name As String

        Dim lser As New PELVAVIO_WebService.clsResultStruct
        Dim dt As System.Data.DataTable

        Dim lsCompany As String
        Dim lsPlant As String
        Dim lsLocation As String
        Dim lsMove_Location As String
        Dim lsCartonBox As String
        Dim lsPartNo As String
        Dim lsInspectionQty As String
        Dim lsOccurDt As String
        Dim lsQty As String
        Dim lsAllData As String
        Dim ldvList As treeViewData

        Try
            Cursor.Current = Cursors.WaitCursor
            ldvList = New treeViewData

            If treeViewList.SelectedNode Is Nothing Then
                Exit Sub
            End If

            If txtMoveQty.Text.Trim.Length = 0 Then

                clsMessageBox.ErrorMsg("Please enter the quantity.", "")
                Exit Sub
            Else
                If Not IsNumeric(txtMoveQty.Text.Trim) Then
                    clsMessageBox.ErrorMsg("Only numbers can be input.", "")
                    Exit Sub
                End If
            End If

            If cboMoveLoc.SelectedIndex = -1 Then
                'New move location is not selected.
                clsMessageBox.ErrorMsg("Select the new location", "")
                Exit Sub
            End If

            If clsMessageBox.QuestionMsg("Change the location?") = DialogResult.Yes Then
            Else
                Exit Sub
            End If


            ' Always a root's Tag, since AfterSelect never leaves a child selected.
            ldvList = CType(treeViewList.SelectedNode.Tag, treeViewData)

            lsCompany = ""
            lsPlant = ""
            lsLocation = ""
            lsOccurDt = ""
            lsCartonBox = ""
            lsPartNo = ""
            lsQty = ""
            lsInspectionQty = ""
            lsMove_Location = ""
            lsAllData = ""

            lsCompany = G_COMPANY.ToUpper.PadRight(40, " ")
            lsPlant = G_WAREHOUSE.ToUpper.PadRight(40, " ")

            lsLocation = ldvList.Location.ToUpper.PadRight(40, " ")
            lsOccurDt = ldvList.OccurDt.ToUpper.PadRight(40, " ")
            lsCartonBox = ldvList.CartonBox.ToUpper.PadRight(40, " ")
            lsPartNo = ldvList.PartNo.ToUpper.PadRight(40, " ")
            ' For a carton root this is its first row's quantity, not the carton total; the total
            ' goes in the next field.
            lsQty = ldvList.StockQty.ToUpper.PadRight(40, " ")
            lsInspectionQty = txtMoveQty.Text.Trim.ToUpper.PadRight(40, " ")

            lsMove_Location = (cboMoveLoc.SelectedValue).ToString.ToUpper.PadRight(40, " ")

            ' Nine 40-character fields make 360 characters. PadRight never shortens text, so a
            ' longer value would shift every field after it.
            lsAllData = lsCompany & lsPlant & lsLocation & lsOccurDt & lsCartonBox & lsPartNo & lsQty & lsInspectionQty & lsMove_Location

            '--------------------------------------------------------

            lsProc_Name = "[dbo].[SP_P03010]"
            lArrParamName.Add("@IN_TYPE")           'DB Procedure에 Mapping 되는횟수만큼 생성['[]조건]
            lArrParamName.Add("@IN_LANGUAGE")
            lArrParamName.Add("@iN_IP")
            lArrParamName.Add("@IN_USERID")
            lArrParamName.Add("@IN_DATA")

            lArrParamValue.Add("I1")
            lArrParamValue.Add(G_LANGUAGE)
            lArrParamValue.Add(G_IP)
            lArrParamValue.Add(G_USER_ID)
            lArrParamValue.Add(lsAllData)

            lser = WebClient.StoredProcedure(lsProc_Name, lArrParamName, lArrParamValue)
            dt = New DataTable

            If lser.Code = "E0000" Then
                clsMessageBox.InfoMsg("Completed.")
                txtMoveQty.Text = ""
                cboMoveLoc.SelectedIndex = -1
                ' After a successful move, the cleared quantity and target plus the reload leave
                ' the screen ready for the next scan at the same source location.
                S_StockSelect(cboLocation.SelectedValue.ToString)
            Else
                clsMessageBox.ErrorMsg(lser.Msg, lser.Code)
                Exit Sub
            End If


        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            treeViewList.Focus()
        Finally
            Cursor.Current = Cursors.Default

        End Try
    End Sub
#End Region
End Class
