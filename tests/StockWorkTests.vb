Imports System.Drawing
Imports System.Linq

<Collection("UI")>
Public Class StockWorkTests
    ''' <summary>
    ''' Shorthand for the top-level captions of a tree.
    ''' </summary>
    Private Shared Function Texts(ByVal tree As TreeView) As String()
        Return ReceiptTests.Texts(tree.Nodes)
    End Function

    <Fact>
    Public Sub LocationMoveMovesQuantitiesAndCartons()
        Using main As frmMain = MainMenu()
            Screen(Of frmMainMenu)(main).btnLocationMove.PerformClick()
            Dim move As frmP03010 = Screen(Of frmP03010)(main)
            Scan("A001")
            ' A001 starts with 100 of PN1001 and 50 of PN1002.
            Assert.Equal({"[01-12-26|000100] PN1001", "[01-12-26|000050] PN1002"}, Texts(move.treeViewList))
            move.treeViewList.SelectedNode = move.treeViewList.Nodes(0)
            move.txtMoveQty.Text = "40"
            ' With a row selected, scanning a location picks the destination. Moving 40 leaves 60
            ' in the row.
            Scan("B002")
            Assert.Equal({"Change the location?", "Completed."}, Boxes(Sub() move.btnMove.PerformClick()))
            Assert.Equal({"[01-12-26|000060] PN1001", "[01-12-26|000050] PN1002"}, Texts(move.treeViewList))
            move.treeViewList.SelectedNode = move.treeViewList.Nodes(0)
            move.txtMoveQty.Text = "61"
            move.cboMoveLoc.SelectedValue = "B002"
            ' 61 is one more than the 60 left, so the move is refused.
            Assert.Equal("Only 60 of PN1001 are in this row.", Boxes(Sub() move.btnMove.PerformClick()).Last())

            move.txtMoveQty.Text = ""
            Scan("A002")
            move.treeViewList.SelectedNode = move.treeViewList.Nodes(0)
            ' Selecting a row while the quantity is empty fills in the whole row, here the 20 held
            ' at A002, so the move empties A002.
            Assert.Equal("20", move.txtMoveQty.Text)
            Scan("B002")
            Assert.Equal("Completed.", Boxes(Sub() move.btnMove.PerformClick()).Last())
            Assert.Empty(move.treeViewList.Nodes)
            Scan("B002")
            ' B002 now holds the 40 moved from A001 and the carton from A002. The rows are sorted
            ' by length because their order is not fixed.
            Assert.Equal({"[01-12-26|000040] PN1001", "[01-12-26] 3021560020100607-008017"}, Texts(move.treeViewList).OrderBy(Function(text) text.Length).ToArray())

            Scan("A001")
            move.treeViewList.SelectedNode = move.treeViewList.Nodes(1)
            move.txtMoveQty.Text = "15"
            ' The destination can also come from the combo: 15 of PN1002 go from A001 to A003.
            move.cboMoveLoc.SelectedValue = "A003"
            Assert.Equal("Completed.", Boxes(Sub() move.btnMove.PerformClick()).Last())
            move.txtMoveQty.Text = ""
            Scan("A003")
            ' On a listed location, scanning a label selects the matching row instead of adding
            ' one.
            Scan("PN100200000015")
            Assert.Same(move.treeViewList.Nodes(0), move.treeViewList.SelectedNode)
            Assert.EndsWith("|000015] PN1002", move.treeViewList.SelectedNode.Text)

            ' Each scan leaves one handler on the reader, so no label is reported twice.
            Dim reader As Object = GetType(clsSymbolScan).GetField("MyReader", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main_Reader)
            Dim notify As [Delegate] = CType(reader.GetType().GetField("ReadNotifyEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(reader), [Delegate])
            Assert.Single(notify.GetInvocationList())
        End Using
    End Sub

    <Fact>
    Public Sub PartChangeRewritesAndDeletesRows()
        Using main As frmMain = MainMenu()
            Dim menu As frmMainMenu = Screen(Of frmMainMenu)(main)
            Assert.Equal("PartNo.Change", menu.btnPartChange.Text)
            menu.btnPartChange.PerformClick()
            Dim change As frmP04010 = Screen(Of frmP04010)(main)
            Scan("A001")
            ' Nodes(1) is PN1002 with 50. The change rewrites the row as PN1003 with 45, not 50.
            change.treeViewList.SelectedNode = change.treeViewList.Nodes(1)
            change.txtChangePartNo.Text = "PN1003"
            change.txtChangeQty.Text = "45"
            Assert.Equal("Completed.", Boxes(Sub() change.btnChange.PerformClick()).Last())
            Assert.Equal({"[01-12-26|000100] PN1001", "[01-12-26|000045] PN1003"}, Texts(change.treeViewList))
            change.treeViewList.SelectedNode = change.treeViewList.Nodes(0)
            ' Deleting the PN1001 row leaves only the rewritten one.
            Assert.Equal("Completed.", Boxes(Sub() change.btnDelete.PerformClick()).Last())
            Assert.Equal({"[01-12-26|000045] PN1003"}, Texts(change.treeViewList))
        End Using
    End Sub

    <Fact>
    Public Sub DefectHoldHoldsAndReleasesStockThatIssuesThenCannotTake()
        Using main As frmMain = MainMenu()
            Screen(Of frmMainMenu)(main).btnDefect.PerformClick()
            Dim hold As frmP05010 = Screen(Of frmP05010)(main)
            Scan("A001")
            hold.treeViewList.SelectedNode = hold.treeViewList.Nodes(0)
            ' Holding a row turns it red.
            Assert.Equal({"Completed."}, Boxes(Sub() hold.btnHold.PerformClick()))
            Assert.Equal(Color.Red, hold.treeViewList.Nodes(0).ForeColor)
            ' A label holds 10 of PN1002 as a row of its own, giving three rows with two of them
            ' red.
            Assert.Equal({"Completed."}, Scan("PN100200000010"))
            Assert.Equal(3, hold.treeViewList.Nodes.Count)
            Assert.Equal(2, hold.treeViewList.Nodes.Cast(Of TreeNode).Count(Function(node) node.ForeColor = Color.Red))
            Scan("A003")
            ' A carton can be held by scanning it at its location, and btnCancel then releases the
            ' selected row.
            Assert.Equal({"Completed."}, Scan("3021560020100607-008019"))
            Assert.Equal(Color.Red, hold.treeViewList.Nodes(0).ForeColor)
            hold.treeViewList.SelectedNode = hold.treeViewList.Nodes(0)
            Assert.Equal({"Completed."}, Boxes(Sub() hold.btnCancel.PerformClick()))
            Assert.NotEqual(Color.Red, hold.treeViewList.Nodes(0).ForeColor)

            main.mnuItem2.PerformClick()
            Screen(Of frmMainMenu)(main).btnIssue.PerformClick()
            Screen(Of frmP02000)(main).btnMaterials.PerformClick()
            Scan("%MO0001")
            Scan("A001")
            ' All 100 of PN1001 at A001 are still held, so the issue screen sees 0 free against 5
            ' wanted.
            Assert.Equal("Not enough stock of PN1001 at A001: 0 free, 5 wanted.", Scan("PN100100000005").Last())
        End Using
    End Sub

    <Fact>
    Public Sub InventoryRecordsCountsAndResets()
        Using main As frmMain = MainMenu()
            Screen(Of frmMainMenu)(main).btnInventory.PerformClick()
            Dim count As frmP06010 = Screen(Of frmP06010)(main)
            Scan("A001")
            ' The first flag shows whether the row has been counted. The quantity becomes the
            ' counted one once it is set.
            Assert.Equal({"[N] [N|000100] PN1001", "[N] [N|000050] PN1002"}, Texts(count.treeViewList))
            ' Counting 90 of PN1001 marks the row counted and blue, with 90 in place of 100.
            Assert.Empty(Scan("PN100100000090"))
            Assert.Equal("[Y] [N|000090] PN1001", count.treeViewList.Nodes(0).Text)
            Assert.Equal(Color.Blue, count.treeViewList.Nodes(0).ForeColor)
            count.treeViewList.SelectedNode = count.treeViewList.Nodes(1)
            ' Confirm marks the row counted with its stock quantity of 50, and a second confirm is
            ' refused.
            Assert.Equal({"Would you like to confirm?"}, Boxes(Sub() count.btnConfirm.PerformClick()))
            Assert.Equal("[Y] [N|000050] PN1002", count.treeViewList.Nodes(1).Text)
            count.treeViewList.SelectedNode = count.treeViewList.Nodes(1)
            Assert.Equal("This item is already confirm.", Boxes(Sub() count.btnConfirm.PerformClick()).Last())

            ' Counting a part with no stock at A001 asks first. No adds nothing, and Yes adds a
            ' third row with 5.
            Assert.Equal({"Part PN2001 is not in stock at A001. Register anyway?"}, Scan("PN200100000005", DialogResult.No))
            Assert.Equal(2, count.treeViewList.Nodes.Count)
            Scan("PN200100000005", DialogResult.Yes)
            Assert.Equal("[Y] [N|000005] PN2001", count.treeViewList.Nodes(2).Text)
            count.treeViewList.SelectedNode = count.treeViewList.Nodes(2)
            Assert.Equal({"Would you like to delete?", "Completed."}, Boxes(Sub() count.btnDelete.PerformClick()))
            Assert.Equal(2, count.treeViewList.Nodes.Count)

            count.btnManual.PerformClick()
            count.cboPartNo.Text = "PN1003"
            count.txtQty.Text = "7"
            ' A manual count asks to save, then asks the same question for a part with no stock at
            ' A001 before adding the row with 7.
            Assert.Equal({"Would you like to save?", "Part PN1003 is not in stock at A001. Register anyway?", "Completed."}, Boxes(Sub() count.btnSave.PerformClick()))
            Assert.Equal("[Y] [N|000007] PN1003", count.treeViewList.Nodes(2).Text)

            ' Reset clears every count: the rows return to uncounted with their stock quantities,
            ' and the added PN1003 row is gone.
            Assert.Equal({"Would you like to reset?", "Completed."}, Boxes(Sub() count.btnReset.PerformClick()))
            Assert.Equal({"[N] [N|000100] PN1001", "[N] [N|000050] PN1002"}, Texts(count.treeViewList))

            Scan("A003")
            Assert.Empty(Scan("3021560020100607-008019"))
            Assert.Equal("[Y] 3021560020100607-008019", count.treeViewList.Nodes(0).Text)
            ' A carton counted once at A003 can't be counted again, whether by scan or by manual
            ' entry.
            Assert.Equal({"This item is already counted at A003."}, Scan("3021560020100607-008019"))
            count.btnManual.PerformClick()
            count.chkCarton.CheckState = CheckState.Checked
            ' With chkCarton checked, a scan only fills txtCarton, so the duplicate is caught at
            ' Save.
            Scan("3021560020100607-008019")
            Assert.Equal("3021560020100607-008019", count.txtCarton.Text)
            Assert.Equal({"Would you like to save?", "This item is already counted at A003."}, Boxes(Sub() count.btnSave.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub CartonDisassemblyLeavesLooseParts()
        Using main As frmMain = MainMenu()
            Dim before As String() = Nothing
            Dim after As String() = Nothing
            Dim shown As List(Of String) = Boxes(
                Sub() WithDialog(Of frmCarton)(Sub() main.mnuSubCarton.PerformClick(),
                                               Sub(carton)
                                                   carton.Activate()
                                                   Scan("3021560020100607-008019")
                                                   ' Before disassembly, carton 008019 holds 15 each of
                                                   ' PN1002 and PN1003 at A003.
                                                   before = Texts(carton.treeViewList)
                                                   carton.btnDisassem.PerformClick()
                                                   carton.btnSearch.PerformClick()
                                                   after = Texts(carton.treeViewList)
                                               End Sub))
            Assert.Equal({"[A003|000015] PN1002", "[A003|000015] PN1003"}, before)
            ' The completion message follows the first message shown by the disassembly.
            Assert.Equal("Completed.", shown(1))
            Assert.Empty(after)
            Screen(Of frmMainMenu)(main).btnLocationMove.PerformClick()
            Scan("A003")
            ' After disassembly both parts stay at A003 as loose rows, and the carton lists
            ' nothing.
            Assert.Equal({"[01-12-26|000015] PN1002", "[01-12-26|000015] PN1003"}, Texts(Screen(Of frmP03010)(main).treeViewList))
        End Using
    End Sub

    <Fact>
    Public Sub EmptyLocationListsLocationsByBoxCount()
        Using main As frmMain = MainMenu()
            Dim found As New List(Of String())
            WithDialog(Of frmEmptyLoc)(Sub() main.mnuSubEmpt.PerformClick(),
                                       Sub(empty)
                                           ' cboQty indexes 0, 1 and 2 filter locations by their
                                           ' box count, and each result is captured while the
                                           ' dialog is still open.
                                           For Each index In {0, 1, 2}
                                               empty.cboQty.SelectedIndex = index
                                               empty.btnSearch.PerformClick()
                                               found.Add(Texts(empty.treeViewList))
                                           Next
                                       End Sub)
            ' B002 has no boxes, and A001 is the only location with two.
            Assert.Equal({"B002 [0]"}, found(0))
            Assert.Equal({"A002 [1]", "A003 [1]", "B001 [1]"}, found(1))
            Assert.Equal({"A001 [2]"}, found(2))
        End Using
    End Sub
End Class
