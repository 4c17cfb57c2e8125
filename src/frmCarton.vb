' Looks up a carton box by barcode and disassembles it by calling one stored procedure through the
' web client. A barcode arrives either by typing plus the search button, or from the shared
' reader's scan event; the constructor subscribes to that event and closing the form unsubscribes.
' Scans are acted on only while the recorded active form name is "frmCarton", which the Activated
' handler sets. Search and disassemble build the same fixed-width data string and differ only in
' the type code they send, "S1" or "I1". Each lookup result row becomes one node in the tree view.
Imports System.Data
Imports System.Windows.Forms
Imports GALSAVIA.modVariable

Public Class frmCarton

#Region "Initial Method"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        S_INIT_FORM()
    End Sub

#End Region

#Region "Common Controller Methods"

    Private Sub frmCarton_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Records this form as active so that ScanEvent, which checks this name, handles scans
        ' only while the form is in front.
        modVariable.ActiveForm = Me.Name
    End Sub

    Private Sub frmCarton_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Removes the handler added in S_INIT_FORM, so the closed form no longer receives scans
        ' from the shared reader.
        RemoveHandler Main_Reader.MyScanEvent, AddressOf ScanEvent
    End Sub

#End Region

#Region "Control Event"

    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        treeViewList.Nodes.Clear()
        txtCartonbox.Text = ""
        txtCartonbox.Focus()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        S_CartonSelect(txtCartonbox.Text.Trim)
    End Sub
    Private Sub btnDisassem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisassem.Click
        S_Disassemble()
    End Sub

    Private Sub txtCartonbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCartonbox.TextChanged
        Dim iSelectionStart As Integer
        ' Replacing Text moves the caret, so its position is saved here and restored after
        ' upper-casing to keep the typing point.
        iSelectionStart = txtCartonbox.SelectionStart
        txtCartonbox.Text = txtCartonbox.Text.ToUpper
        txtCartonbox.Select(iSelectionStart, 0)
    End Sub

#End Region

#Region "Perform Action Methods"

    Private Sub S_INIT_FORM()
        Try
            ' An exception here is swallowed, so the form still opens and works by typing even if
            ' the subscription fails.
            AddHandler Main_Reader.MyScanEvent, AddressOf ScanEvent
            txtCartonbox.Text = ""
            treeViewList.Nodes.Clear()
        Catch ex As Exception

        End Try
    End Sub

    Sub ScanEvent(ByVal ScanData As String)
        ' The reader event is shared with other forms, so scans are ignored while another form is
        ' active.
        If modVariable.ActiveForm <> "frmCarton" Then
            Exit Sub
        End If
        txtCartonbox.Text = ScanData.Trim
        S_CartonSelect(ScanData.Trim)
    End Sub

    Public Sub S_CartonSelect(ByVal asCartonBox As String)
        Dim asProcName As String
        Dim alParameters As New ArrayList
        Dim alParameterVals As New ArrayList
        Dim loDt As DataTable
        Dim loRes As New PELVAVIO_WebService.clsResultStruct
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Writes the barcode into the text box so a scanned value is shown and S_Disassemble
            ' later reads it.
            txtCartonbox.Text = asCartonBox

            If asCartonBox.Trim.Length = 0 Then
                clsMessageBox.ErrorMsg("Enter barcode of cartonbox.")
                Exit Sub
            End If
            treeViewList.Nodes.Clear()
            Dim company As String = ""
            Dim warehouse As String = ""
            Dim cartonbox As String = ""
            Dim data As String = ""
            ' Each field is upper-cased and right-padded with spaces to 40 characters. For
            ' example, carton "ab12" becomes "AB12" plus 36 spaces, giving 120 characters in all.
            ' PadRight never truncates, so a value over 40 characters lengthens the string.
            company = modVariable.G_COMPANY.ToUpper.PadRight(40, " ")
            warehouse = modVariable.G_WAREHOUSE.ToUpper.PadRight(40, " ")
            cartonbox = asCartonBox.Trim.ToUpper.PadRight(40, " ")

            data = company & warehouse & cartonbox

            asProcName = "[dbo].[SP_P07010]"
            ' Names and values are paired by position, so both lists must be kept in the same
            ' order.
            alParameters.Add("@IN_TYPE")
            alParameters.Add("@IN_LANGUAGE")
            alParameters.Add("@iN_IP")
            alParameters.Add("@IN_USERID")
            alParameters.Add("@IN_DATA")

            alParameterVals.Add("S1")
            alParameterVals.Add(modVariable.G_LANGUAGE)
            alParameterVals.Add(modVariable.G_IP)
            alParameterVals.Add(modVariable.G_USER_ID)
            alParameterVals.Add(data)

            loRes = webClient.StoredProcedure(asProcName, alParameters, alParameterVals)

            loDt = New DataTable()

            ' Only "E0000" is treated as success, and only the first table of the returned set is
            ' read. Any other code shows the returned message and code.
            If loRes.Code = "E0000" Then
                loDt = loRes.dtSet.Tables(0)
            Else
                clsMessageBox.ErrorMsg(loRes.Msg, loRes.Code)
                Exit Sub
            End If

            ' With no rows, the tree stays empty because it was cleared above.
            If loDt.Rows.Count = 0 Then
                Exit Sub
            End If
            For i As Integer = 0 To loDt.Rows.Count - 1
                Dim tnNode As String
                ' For example, LOCATION "A-01", TOTQTY "25" and MPART_NO "P100" give
                ' "[A-01|000025] P100". Quantities longer than six digits are shown in full.
                tnNode = "[" & loDt.Rows(i).Item("LOCATION").ToString.Trim & "|" & loDt.Rows(i).Item("TOTQTY").ToString.Trim.PadLeft(6, "0"c) & "] " & loDt.Rows(i).Item("MPART_NO").ToString.Trim
                Dim childNode As New TreeNode(tnNode)
                treeViewList.Nodes.Add(childNode)
            Next
        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
            treeViewList.Focus()
        Finally
            ' Runs on every path, including the early Exit Sub returns, so the wait cursor is
            ' always reset.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub S_Disassemble()
        Dim asProcName As String
        Dim alParameters As New ArrayList
        Dim alParameterVals As New ArrayList
        Dim loRes As New PELVAVIO_WebService.clsResultStruct
        Try
            Cursor.Current = Cursors.WaitCursor

            ' Acts on whatever is currently in the text box, which may differ from the barcode
            ' whose contents the tree shows.
            If txtCartonbox.Text.Trim.Length = 0 Then
                clsMessageBox.ErrorMsg("Enter barcode of cartonbox.")
                Exit Sub
            End If

            ' Nothing is sent unless the user answers Yes.
            If clsMessageBox.QuestionMsg("Disassemble a carton box?") <> vbYes Then
                Exit Sub
            End If
            Dim company As String = ""
            Dim warehouse As String = ""
            Dim cartonbox As String = ""
            Dim data As String = ""
            company = modVariable.G_COMPANY.ToUpper.PadRight(40, " ")
            warehouse = modVariable.G_WAREHOUSE.ToUpper.PadRight(40, " ")
            cartonbox = txtCartonbox.Text.Trim.ToUpper.PadRight(40, " ")

            data = company & warehouse & cartonbox

            asProcName = "[dbo].[SP_P07010]"
            alParameters.Add("@IN_TYPE")
            alParameters.Add("@IN_LANGUAGE")
            alParameters.Add("@iN_IP")
            alParameters.Add("@IN_USERID")
            alParameters.Add("@IN_DATA")

            ' "I1" is the only difference from the lookup call's parameters.
            alParameterVals.Add("I1")
            alParameterVals.Add(modVariable.G_LANGUAGE)
            alParameterVals.Add(modVariable.G_IP)
            alParameterVals.Add(modVariable.G_USER_ID)
            alParameterVals.Add(data)

            loRes = webClient.StoredProcedure(asProcName, alParameters, alParameterVals)

            If loRes.Code = "E0000" Then
                clsMessageBox.InfoMsg("Completed.")
            Else
                clsMessageBox.ErrorMsg(loRes.Msg, loRes.Code)
            End If
        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

End Class
