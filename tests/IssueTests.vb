Imports System.Linq

''' <summary>
''' xUnit runs the classes of one named collection one after another, so these window tests never
''' drive the shared main form and scanner at the same time.
''' </summary>
<Collection("UI")>
Public Class IssueTests
    <Fact>
    Public Sub InvoiceIssueTakesStockByLabelCartonAndManualEntry()
        Using main As frmMain = MainMenu()
            Screen(Of frmMainMenu)(main).btnIssue.PerformClick()
            Screen(Of frmP02000)(main).btnMaterials.PerformClick()
            Dim issue As frmP02020 = Screen(Of frmP02020)(main)
            ' Scanning the invoice barcode loads MO0001, which wants 30 of PN1001 and 10 of
            ' PN1002; each header reads issued/wanted.
            Scan("%MO0001")
            Assert.Equal({"[000000/000030] PN1001", "[000000/000010] PN1002"}, ReceiptTests.Texts(issue.treeViewList.Nodes))
            Assert.Equal({"[01-12-2026|000100] A001", "[01-12-2026|000020] A002 (3021560020100607-008017)"}, ReceiptTests.Texts(issue.treeViewList.Nodes(0).Nodes))
            Scan("A001")
            ' A label holds the part number followed by an eight-digit quantity. PN100100000010
            ' therefore issues 10 of PN1001 from A001: the header goes to 10 of 30 and A001 falls
            ' from 100 to 90.
            Assert.Empty(Scan("PN100100000010"))
            Assert.Equal("[000010/000030] PN1001", issue.treeViewList.Nodes(0).Text)
            Assert.Equal("[01-12-2026|000090] A001", issue.treeViewList.Nodes(0).Nodes(0).Text)

            ' Manual entry works on the selected location row. 91 is refused because A001 now
            ' holds 90, while 5 brings the header to 15.
            issue.treeViewList.SelectedNode = issue.treeViewList.Nodes(0).Nodes(0)
            issue.btnManual.PerformClick()
            issue.txtQty.Text = "91"
            Assert.Equal({"Can not exceed the quantity in stock."}, Boxes(Sub() issue.btnSave.PerformClick()))
            issue.txtQty.Text = "5"
            Assert.Equal({"Completed."}, Boxes(Sub() issue.btnSave.PerformClick()))
            Assert.Equal("[000015/000030] PN1001", issue.treeViewList.Nodes(0).Text)

            ' Another 20 would make 35 against the 30 wanted, so the screen asks first. No leaves
            ' the header at 15, and Yes issues anyway and shows 35 of 30.
            Assert.Equal({"Exceeds the balance of invoice MO0001 for PN1001 (15 left). Issue anyway?"}, Scan("PN100100000020", DialogResult.No))
            Assert.Equal("[000015/000030] PN1001", issue.treeViewList.Nodes(0).Text)
            Assert.Single(Scan("PN100100000020", DialogResult.Yes))
            Assert.Equal("[000035/000030] PN1001", issue.treeViewList.Nodes(0).Text)
            ' The stock check still applies after the over-balance question. A001 holds 50 of
            ' PN1002, so 60 is refused in the last message.
            Assert.Equal("Not enough stock of PN1002 at A001: 50 free, 60 wanted.", Scan("PN100200000060", DialogResult.Yes).Last())

            ' The A002 carton holds 20 of PN1001, which raises the header from 35 to 55 and drops
            ' the A002 row. A001 keeps 100 - 10 - 5 - 20 = 65.
            Scan("A002")
            Assert.Single(Scan("3021560020100607-008017", DialogResult.Yes))
            Assert.Equal("[000055/000030] PN1001", issue.treeViewList.Nodes(0).Text)
            Assert.Equal({"[01-12-2026|000065] A001"}, ReceiptTests.Texts(issue.treeViewList.Nodes(0).Nodes))
        End Using
    End Sub

    <Fact>
    Public Sub WarehouseIssueSendsStockAndTheSearchDialogPicksARow()
        Using main As frmMain = MainMenu()
            Screen(Of frmMainMenu)(main).btnIssue.PerformClick()
            Screen(Of frmP02000)(main).btnWarehouse.PerformClick()
            Dim issue As frmP02060 = Screen(Of frmP02060)(main)
            ' Stock goes to warehouse W200, and each location scan selects where the next label or
            ' carton is taken from.
            issue.cboWarehouse.SelectedValue = "W200"
            Scan("A003")
            ' A carton becomes one row under its location with its parts beneath it, here 15 each
            ' of PN1002 and PN1003.
            Assert.Empty(Scan("3021560020100607-008019"))
            Assert.Equal("[A003] 3021560020100607-008019", issue.treeViewList.Nodes(0).Text)
            Assert.Equal({"[000015] PN1002", "[000015] PN1003"}, ReceiptTests.Texts(issue.treeViewList.Nodes(0).Nodes))
            Scan("A001")
            Assert.Equal({"Not enough stock of PN1002 at A001: 50 free, 51 wanted."}, Scan("PN100200000051"))

            Dim found As String() = Nothing
            ' The search dialog is modal, so its steps run inside WithDialog while it is open.
            ' Boxes collects every message raised in between, from both the refused save and the
            ' accepted one.
            Dim texts As List(Of String) = Boxes(
                Sub() WithDialog(Of frmSearch)(Sub() issue.btnStock.PerformClick(),
                                               Sub(search)
                                                   search.txtPartNo.Text = "PN1002"
                                                   search.btnSearch.PerformClick()
                                                   found = ReceiptTests.Texts(search.treeViewList.Nodes)
                                                   search.treeViewList.SelectedNode = search.treeViewList.Nodes(0)
                                                   ' 51 is more than the 50 at A001 and is refused; 20
                                                   ' is asked about and then issued.
                                                   search.txtQty.Text = "51"
                                                   search.btnSave.PerformClick()
                                                   search.txtQty.Text = "20"
                                                   search.btnSave.PerformClick()
                                               End Sub))
            Assert.Single(found)
            Assert.Contains("A001", found(0))
            Assert.Equal({"Can not exceed the quantity in stock.", "Would you like to issue?", "Completed."}, texts)
            Assert.Equal("[A001|000020] PN1002", issue.treeViewList.Nodes(1).Text)
            ' A second issue of the same part at the same location gets its own row rather than
            ' adding to the row of 20.
            Assert.Empty(Scan("PN100200000005"))
            Assert.Equal("[A001|000005] PN1002", issue.treeViewList.Nodes(2).Text)
        End Using
    End Sub
End Class
