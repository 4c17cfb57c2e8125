Imports GALSAVIA.PELVAVIO_WebService


Partial Public Class frmEmptyLoc


    ''' <summary>
    ''' Builds the designer controls first, then fills the quantity list; S_INIT_FORM depends on
    ''' cboQty already existing.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '該呼叫是 Windows Form 設計工具所需的。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定。
        Call S_INIT_FORM()
    End Sub
    ' end new


    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Each click clears the tree and reloads it from the server with the currently selected
        ' quantity filter.
        Call S_EmptyLoc()
    End Sub
    ' end btnSearch_Click

    'close Form
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub
    ' end mnuClose_Click

    Private Sub S_INIT_FORM()
        ' Any exception here is silently ignored, so the form still opens if filling the list
        ' fails.
        Try
            treeViewList.Nodes.Clear()

            ' The list position is what gets sent later, not the text: "Empty" becomes status 0,
            ' and "1" to "4" become 1 to 4.
            cboQty.Items.Add("Empty")
            cboQty.Items.Add("1")
            cboQty.Items.Add("2")
            cboQty.Items.Add("3")
            cboQty.Items.Add("4")
            cboQty.SelectedIndex = 0

        Catch ex As Exception

        End Try

    End Sub

    Public Sub S_EmptyLoc()
        Dim pColumn As New ArrayList

        ' value 
        Dim pValue As New ArrayList

        Dim vstrProcessName As String

        Dim strDATA As String

        Dim extResult As New PELVAVIO_WebService.clsResultStruct

        Try
            '''''''''''''''''''''''''''''''''''''''
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            treeViewList.Nodes.Clear()

            Dim vstrCOMPANY As String = ""
            Dim vstrWarehouse As String = ""
            Dim vstrStatus As String = ""



            ' Each field is padded to 40 characters, so three fields form a 120-character
            ' fixed-width record; PadRight never shortens, so a longer value would shift the later
            ' fields.
            vstrCOMPANY = modVariable.G_COMPANY.ToUpper().PadRight(40, " "c)
            vstrWarehouse = modVariable.G_WAREHOUSE.ToUpper().PadRight(40, " "c)
            ' For example, choosing "Empty" sends "0" followed by 39 spaces.
            vstrStatus = cboQty.SelectedIndex.ToString().Trim().ToUpper().PadRight(40, " "c)
            strDATA = vstrCOMPANY & vstrWarehouse & vstrStatus

            '''''''''''
            vstrProcessName = "[dbo].[SP_P07030]"
            ''''''''''''''''''''''''''''''''''''''''''''''
            pColumn.Add("@IN_TYPE")
            ' Names pair with the values added below by position, so both lists must keep the same
            ' order and length.
            pColumn.Add("@IN_LANGUAGE")
            pColumn.Add("@iN_IP")
            pColumn.Add("@IN_USERID")
            pColumn.Add("@IN_DATA")

            ''''''''''
            '   value 
            pValue.Add("S1")
            pValue.Add(modVariable.G_LANGUAGE)
            pValue.Add(modVariable.G_IP)
            pValue.Add(modVariable.G_USER_ID)
            pValue.Add(strDATA)


            extResult = modVariable.WebClient.StoredProcedure(vstrProcessName, pColumn, pValue)

            ''''''''''''''''''''''''''''
            ' save DataTable to array
            Dim dt As New DataTable

            ' Only code "E0000" counts as success; any other code shows the server message and
            ' leaves the tree empty.
            If extResult.Code = "E0000" Then

                dt = extResult.dtSet.Tables(0)

            Else

                clsMessageBox.ErrorMsg(extResult.Msg, extResult.Code)
                Exit Sub

            End If
            ' end extResult.Code = "E0000"


            If dt.Rows.Count = 0 Then
                ' An empty result ends quietly with an empty tree and no message.
                Exit Sub
            End If


            Dim i As Integer
            Dim strNode As String
            Dim root1 As System.Windows.Forms.TreeNode
            For i = 0 To dt.Rows.Count - 1

                ' Each row becomes a top-level node such as "A01 [3]", showing the location and
                ' its box count.
                strNode = dt.Rows(i)("LOCATION").ToString.Trim & " [" & dt.Rows(i)("BOXQTY").ToString.Trim & "]"
                root1 = New System.Windows.Forms.TreeNode(strNode)
                treeViewList.Nodes.Add(root1)

            Next
            ' end dt.rows

        Catch exp As Exception

            clsMessageBox.ErrorMsg(exp)
            treeViewList.Focus()

        Finally
            ' This also runs on the Exit Sub paths, so the wait cursor is always reset.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
    ' end 


End Class
