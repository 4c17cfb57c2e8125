Imports System.Drawing
Imports System.Linq

<Collection("UI")>
Public Class ReceiptTests
    ''' <summary>
    ''' The CKD test receives this carton, deletes it, and then scans it again.
    ''' </summary>
    Private Const Carton16 As String = "3021560020100607-008016"

    ''' <summary>
    ''' Shared with the other test classes; it returns the captions of one level of nodes, without
    ''' their children.
    ''' </summary>
    Friend Shared Function Texts(ByVal nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode).Select(Function(node) node.Text).ToArray()
    End Function

    ''' <summary>
    ''' Messages shown while the receipt submenu picks its screen are collected and dropped.
    ''' Whichever screen ends up first in main's controls is returned for the caller to cast.
    ''' </summary>
    Private Shared Function OpenReceipt(ByVal main As frmMain, ByVal pick As Action(Of frmP01000)) As Control
        Screen(Of frmMainMenu)(main).btnReceipt.PerformClick()
        Boxes(Sub() pick(Screen(Of frmP01000)(main)))
        Return main.Controls(0)
    End Function

    <Fact>
    Public Sub CkdReceiptPutsTheCartonInStockAndDeleteTakesItOut()
        Using main As frmMain = MainMenu()
            Dim ckd As frmP01010 = CType(OpenReceipt(main, Sub(menu) menu.btnCkd.PerformClick()), frmP01010)
            ' A carton scanned before any location is set is refused.
            Assert.Equal({"Select the location."}, Scan(Carton16))
            Scan("A001")
            ' The CKD screen takes only cartons, so a part label is refused even after a location
            ' is set.
            Assert.Equal({"This barcode is not carton box."}, Scan("PN100100000010"))
            ' The carton becomes one row at A001 with its contents below it: 20 of PN1001 and 10
            ' of PN1002.
            Assert.Empty(Scan(Carton16))
            Assert.Equal({"[A001] " & Carton16}, Texts(ckd.treeViewList.Nodes))
            Assert.Equal({"[000020] PN1001", "[000010] PN1002"}, Texts(ckd.treeViewList.Nodes(0).Nodes))
            Assert.Equal({"Carton " & Carton16 & " is already in stock."}, Scan(Carton16))
            ckd.treeViewList.SelectedNode = ckd.treeViewList.Nodes(0)
            ' Delete asks with the carton number in brackets and a line break, then reports
            ' completion. Scanning the carton afterwards is accepted again, so the delete took it
            ' out of stock.
            Assert.Equal({"[" & Carton16 & "]" & vbCrLf & "Delete the carton box?", "Completed."}, Boxes(Sub() ckd.btnDelete.PerformClick()))
            Assert.Empty(ckd.treeViewList.Nodes)
            Assert.Empty(Scan(Carton16))
        End Using
    End Sub

    <Fact>
    Public Sub InvoiceReceiptReceivesLabelsCartonsAndManualEntries()
        Using main As frmMain = MainMenu()
            Dim receipt As frmP01020 = CType(OpenReceipt(main, Sub(menu) menu.btnMaterials.PerformClick()), frmP01020)
            ' MI0001 wants 100 of PN1001 and 30 of PN1003, and none has been received yet.
            Scan("%MI0001")
            Assert.Equal({"[000000/000100] PN1001", "[000000/000030] PN1003"}, Texts(receipt.treeViewList.Nodes))
            Scan("A002")
            ' A good label raises no message; the result appears in lblMsg instead, with the
            ' location and quantity.
            Assert.Empty(Scan("PN100100000010"))
            Assert.Equal("S : [A002|000010] PN1001", receipt.lblMsg.Text)
            receipt.btnAdd.PerformClick()
            ' A click sets CheckState; under Mono, setting Checked raises no CheckStateChanged.
            receipt.chkCarton.CheckState = CheckState.Checked
            ' Unchecking enables the part number field again. After checking, txtPartNo takes a
            ' carton number instead of a part.
            receipt.chkCarton.CheckState = CheckState.Unchecked
            Assert.True(receipt.txtPartNo.Enabled)
            receipt.chkCarton.CheckState = CheckState.Checked
            receipt.txtPartNo.Text = "3021560020100607-008018"
            ' The carton holds the whole 30 of PN1003, so that header reaches 30 of 30 and is
            ' drawn blue. Its location row carries the carton number in parentheses.
            Assert.Equal({"Completed."}, Boxes(Sub() receipt.btnSave.PerformClick()))
            Assert.Equal({"[000010/000100] PN1001", "[000030/000030] PN1003"}, Texts(receipt.treeViewList.Nodes))
            Assert.Equal({"[000010] A002"}, Texts(receipt.treeViewList.Nodes(0).Nodes))
            Assert.Equal({"[000030] A002  (3021560020100607-008018)"}, Texts(receipt.treeViewList.Nodes(1).Nodes))
            Assert.Equal(Color.Blue, receipt.treeViewList.Nodes(1).ForeColor)

            receipt.treeViewList.SelectedNode = receipt.treeViewList.Nodes(0).Nodes(0)
            receipt.btnChange.PerformClick()
            receipt.txtQty.Text = "x"
            ' A non-numeric quantity is refused before anything is saved.
            Assert.Equal({"Only numbers can be input."}, Boxes(Sub() receipt.btnSave.PerformClick()))
            receipt.txtQty.Text = "15"
            ' Changing the A002 row to 15 replaces its 10 rather than adding to it.
            Assert.Equal("Completed.", Boxes(Sub() receipt.btnSave.PerformClick()).Last())
            Assert.Equal("[000015] A002", receipt.treeViewList.Nodes(0).Nodes(0).Text)

            receipt.treeViewList.SelectedNode = Nothing
            ' With no row selected, Add makes a new entry. 5 more of PN1001 bring the header to 15
            ' + 5 = 20 of 100.
            receipt.btnAdd.PerformClick()
            receipt.txtPartNo.Text = "PN1001"
            receipt.txtQty.Text = "5"
            Assert.Equal({"Completed."}, Boxes(Sub() receipt.btnSave.PerformClick()))
            Assert.Equal("[000020/000100] PN1001", receipt.treeViewList.Nodes(0).Text)

            receipt.treeViewList.SelectedNode = receipt.treeViewList.Nodes(0).Nodes(0)
            ' Deleting the first location row, the one with 15, and reloading with btnSearch
            ' leaves 20 - 15 = 5 received.
            Assert.Equal("Completed.", Boxes(Sub() receipt.btnDelete.PerformClick()).Last())
            receipt.btnSearch.PerformClick()
            Assert.Equal("[000005/000100] PN1001", receipt.treeViewList.Nodes(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub InvoiceReceiptRefusesWrongLabelsAndPartsOffTheInvoice()
        Using main As frmMain = MainMenu()
            Dim receipt As frmP01020 = CType(OpenReceipt(main, Sub(menu) menu.btnReSales.PerformClick()), frmP01020)
            Scan("%SI0001")
            Scan("A001")
            ' A bare part number has no quantity and counts as a bad barcode.
            Assert.Equal({"Barcode is wrong."}, Scan("PN1002"))
            ' A label for a part that is not on SI0001 is refused, and the PN1002 header stays at
            ' zero.
            Assert.Equal({"Part PN1001 is not on invoice SI0001."}, Scan("PN100100000005"))
            Assert.Equal("[000000/000020] PN1002", receipt.treeViewList.Nodes(0).Text)
            ' Carton 008017 already lies in stock, so it can't be received again.
            Assert.Equal({"Carton 3021560020100607-008017 is already in stock."}, Scan("3021560020100607-008017"))
        End Using
    End Sub

    <Fact>
    Public Sub ReceiptCannotBeUndoneOnceItsStockMoved()
        Using main As frmMain = MainMenu()
            OpenReceipt(main, Sub(menu) menu.btnExternal.PerformClick())
            Scan("%EI0001")
            Scan("B002")
            ' Receives 5 of PN1003 at B002 on EI0001, then moves that row to B001 in the location
            ' move screen.
            Assert.Empty(Scan("PN100300000005"))
            main.mnuItem2.PerformClick()
            Screen(Of frmMainMenu)(main).btnLocationMove.PerformClick()
            Dim move As frmP03010 = Screen(Of frmP03010)(main)
            Scan("B002")
            move.treeViewList.SelectedNode = move.treeViewList.Nodes(0)
            move.cboMoveLoc.SelectedValue = "B001"
            Assert.Equal("Completed.", Boxes(Sub() move.btnMove.PerformClick()).Last())
            main.mnuItem2.PerformClick()
            Dim receipt As frmP01020 = CType(OpenReceipt(main, Sub(menu) menu.btnExternal.PerformClick()), frmP01020)
            Scan("%EI0001")
            ' Undoing the EI0001 receipt is refused once its stock has been moved.
            receipt.treeViewList.SelectedNode = receipt.treeViewList.Nodes(0).Nodes(0)
            Assert.Equal("The received stock was moved, issued or held since; it can't be undone.", Boxes(Sub() receipt.btnDelete.PerformClick()).Last())
        End Using
    End Sub

    <Fact>
    Public Sub WarehouseReceiptTakesWhatAnotherWarehouseSent()
        Using main As frmMain = MainMenu()
            Screen(Of frmMainMenu)(main).btnIssue.PerformClick()
            Screen(Of frmP02000)(main).btnWarehouse.PerformClick()
            Dim issue As frmP02060 = Screen(Of frmP02060)(main)
            ' The first session sends to W200 30 of PN1001 from A001 and the cartons 008017 and
            ' 008019. The second session signs in at W200 to receive them.
            issue.cboWarehouse.SelectedValue = "W200"
            Scan("A001")
            Assert.Empty(Scan("PN100100000030"))
            Scan("A002")
            Assert.Empty(Scan("3021560020100607-008017"))
            Scan("A003")
            Assert.Empty(Scan("3021560020100607-008019"))
        End Using
        Using main As frmMain = StartProgram()
            SignIn(main, "C100", "W200", "ADMIN", "1234")
            Dim receipt As frmP01060 = CType(OpenReceipt(main, Sub(menu) menu.btnWarehouse.PerformClick()), frmP01060)
            ' The part combo lists what is on its way, read from the MPART_NO column.
            Assert.Contains("PN1001", receipt.cboPartNo.Items.Cast(Of DataRowView).Select(Function(row) row("MPART_NO").ToString()))
            Scan("L002")
            ' 31 is more than the 30 sent and is refused; exactly 30 is taken.
            Assert.Equal({"Only 30 of PN1001 are on their way to warehouse W200."}, Scan("PN100100000031"))
            Assert.Empty(Scan("PN100100000030"))
            Assert.Empty(Scan("3021560020100607-008017"))
            ' Only the carton row is checked here, picked out by the dash in its number. After it
            ' is received, a second scan finds it no longer on its way.
            Assert.Equal({"[L002] 3021560020100607-008017"}, Texts(receipt.treeViewList.Nodes).Where(Function(text) text.Contains("-")).ToArray())
            Assert.Equal({"Carton 3021560020100607-008017 is not on its way to warehouse W200."}, Scan("3021560020100607-008017"))
            receipt.btnAdd.PerformClick()
            ' With chkCarton checked, a scan fills txtCarton instead of receiving at once, and
            ' Save then asks before receiving.
            receipt.chkCarton.CheckState = CheckState.Checked
            Scan("3021560020100607-008019")
            Assert.Equal("3021560020100607-008019", receipt.txtCarton.Text)
            Assert.Equal({"Would you like to save?", "Completed."}, Boxes(Sub() receipt.btnSave.PerformClick()))
            receipt.treeViewList.SelectedNode = receipt.treeViewList.Nodes.Cast(Of TreeNode).Last()
            Dim deleted As List(Of String) = Boxes(Sub() receipt.btnDelete.PerformClick())
            ' The last row is carton 008019 received at L002. Its 30 is the 15 of PN1002 plus the
            ' 15 of PN1003 it holds. After the delete the carton can be scanned and received
            ' again, so it went back to being on its way.
            Assert.Equal({"Carton  : 3021560020100607-008019" & vbNewLine & "Qty     : 30" & vbNewLine & "Location: L002" & vbNewLine & "Would you like delete?", "Completed."}, deleted)
            Assert.Empty(Scan("3021560020100607-008019"))

            main.mnuItem2.PerformClick()
            Dim client As clsWebClient = WebClient
            ' WebClient is shared by every screen. Pointing it at a port with no service makes
            ' opening the warehouse receipt report a failed connection twice, and Finally restores
            ' the real client for later tests.
            WebClient = New clsWebClient("http://127.0.0.1:9/Pelvavio_WebService.asmx")
            Try
                Screen(Of frmMainMenu)(main).btnReceipt.PerformClick()
                Assert.Equal({"Can not connect Server.", "Can not connect Server."}, Boxes(Sub() Screen(Of frmP01000)(main).btnWarehouse.PerformClick()))
            Finally
                WebClient = client
            End Try
        End Using
    End Sub
End Class
