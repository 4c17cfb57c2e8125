Imports System.IO
Imports System.Linq

<Collection("UI")>
Public Class LoginTests
    ''' <summary>
    ''' Reads one column from every item of a data-bound combo. Each item must be a DataRowView, so
    ''' a combo filled with plain strings would make Cast throw.
    ''' </summary>
    Private Shared Function Values(ByVal combo As ComboBox, ByVal column As String) As String()
        Return combo.Items.Cast(Of DataRowView).Select(Function(row) row(column).ToString()).ToArray()
    End Function

    <Fact>
    Public Sub LoginOpensTheMainMenuAndIsRememberedAtTheNextStart()
        FreshService()
        Using main As frmMain = StartProgram()
            Dim login As frmLogin = LoginScreen(main)
            ' The warehouse list depends on the company and is filled only once C100 is selected.
            Assert.Equal({"C100", "C200"}, Values(login.cboCompany, "COMP_CD"))
            login.cboCompany.SelectedValue = "C100"
            Assert.Equal({"W100", "W200"}, Values(login.cboWarehouse, "WHOUSE_CD"))
            ' A refused sign-in leaves the same login control in place. A good one replaces main's
            ' first control with the main menu.
            Assert.Equal({"Invalid user ID or password"}, SignIn(main, "C100", "W200", "kim", "wrong"))
            Assert.Same(login, main.Controls(0))
            Assert.Empty(SignIn(main, "C100", "W200", "kim", "5678"))
            Assert.IsType(Of frmMainMenu)(main.Controls(0))
        End Using
        ' A second start shows the last user, company and warehouse. The user ID comes back
        ' upper-cased as KIM, though it was typed as kim.
        Using main As frmMain = StartProgram()
            Dim login As frmLogin = LoginScreen(main)
            Assert.Equal("KIM", login.txtUserId.Text)
            Assert.Equal("C100", login.cboCompany.SelectedValue)
            Assert.Equal("W200", login.cboWarehouse.SelectedValue)
        End Using
    End Sub

    <Fact>
    Public Sub LoginAsksForWarehouseUserAndPassword()
        FreshService()
        Using main As frmMain = StartProgram()
            Dim login As frmLogin = LoginScreen(main)
            ' With C200 selected and no warehouse chosen, login stops at the warehouse check
            ' before looking at the user ID. The next two calls show that the user ID is checked
            ' before the password.
            login.txtUserId.Text = ""
            login.cboCompany.SelectedValue = "C200"
            Assert.Equal({"Please select warehouse"}, Boxes(Sub() login.btnLogin.PerformClick()))
            Assert.Equal({"Please enter your User ID"}, SignIn(main, "C100", "W100", "", "1234"))
            Assert.Equal({"Please enter your password"}, SignIn(main, "C100", "W100", "ADMIN", ""))
        End Using
    End Sub

    <Fact>
    Public Sub LoginScreenSetsTheClockFromTheServer()
        FreshService()
        ' Start-up writes the clock line to the console, so output is redirected into a
        ' StringWriter. It is restored in Finally so later tests keep their console.
        Dim printed As New StringWriter
        Dim console As TextWriter = System.Console.Out
        System.Console.SetOut(printed)
        Try
            StartProgram().Dispose()
        Finally
            System.Console.SetOut(console)
        End Try
        ' The expected text is the local time two hours back, cut at the hour, and it is matched
        ' as a substring of everything printed.
        Assert.Contains("SetSystemTime: " & Date.Now.AddHours(-2).ToString("yyyy-MM-dd HH:"), printed.ToString())
    End Sub

    <Fact>
    Public Sub MainMenuOpensEachScreenAndExits()
        Dim main As frmMain = MainMenu()
        Dim buttons As New Dictionary(Of String, Type) From {
            {"btnReceipt", GetType(frmP01000)}, {"btnIssue", GetType(frmP02000)}, {"btnLocationMove", GetType(frmP03010)},
            {"btnDefect", GetType(frmP05010)}, {"btnInventory", GetType(frmP06010)}}
        ' mnuItem2 leads back from each screen to the main menu. Pump lets that switch finish
        ' before the next button is looked up by name.
        For Each button In buttons
            Dim menu As frmMainMenu = Screen(Of frmMainMenu)(main)
            ' Boxes wraps the click so any message a screen shows on opening is collected rather
            ' than left waiting.
            Boxes(Sub() CType(menu.Controls(button.Key), Button).PerformClick())
            Assert.IsType(button.Value, main.Controls(0))
            main.mnuItem2.PerformClick()
            Pump()
        Next
        Assert.IsType(Of frmMainMenu)(main.Controls(0))
        ' On the main menu the same menu item asks to exit, and Yes closes main or at least hides
        ' it.
        Assert.Equal({"Program exit?"}, Boxes(Sub() main.mnuItem2.PerformClick(), DialogResult.Yes))
        Assert.True(main.IsDisposed OrElse Not main.Visible)
    End Sub

    <Fact>
    Public Sub ScreensListTheWarehouseLocationsAndEachTypesInvoices()
        Dim main As frmMain = MainMenu()
        Screen(Of frmMainMenu)(main).btnLocationMove.PerformClick()
        Assert.Equal({"A001", "A002", "A003", "B001", "B002"}, Values(Screen(Of frmP03010)(main).cboLocation, "LOCATION"))
        For Each kind In {"MI", "SI", "DI", "EI"}
            main.mnuItem2.PerformClick()
            Screen(Of frmMainMenu)(main).btnReceipt.PerformClick()
            Dim submenu As frmP01000 = Screen(Of frmP01000)(main)
            ' The receipt button is searched in Panel1 first and then on the form itself. Each
            ' invoice kind's combo must list only its one invoice, such as MI0001.
            Boxes(Sub() CType(submenu.Panel1.Controls.Cast(Of Control).Concat(submenu.Controls.Cast(Of Control)).First(Function(c) c.Name = ButtonFor(kind)), Button).PerformClick())
            Assert.Equal({kind & "0001"}, Values(Screen(Of frmP01020)(main).cboInvoice, "INVOICE_NO"))
        Next
        For Each kind In {"MO", "SO", "DO", "EO"}
            main.mnuItem2.PerformClick()
            Screen(Of frmMainMenu)(main).btnIssue.PerformClick()
            Dim submenu As frmP02000 = Screen(Of frmP02000)(main)
            ' Issue button names are compared upper-cased, so a name that differs only in case
            ' still matches.
            Boxes(Sub() CType(submenu.Panel1.Controls.Cast(Of Control).Concat(submenu.Controls.Cast(Of Control)).First(Function(c) c.Name.ToUpper() = ButtonFor(kind).ToUpper()), Button).PerformClick())
            Assert.Equal({kind & "0001"}, Values(Screen(Of frmP02020)(main).cboInvoice, "INVOICE_NO"))
        Next
        main.Dispose()
    End Sub

    Private Shared Function ButtonFor(ByVal kind As String) As String
        ' Only the first letter of the kind is used, so MI and MO both give btnMaterials, and any
        ' other letter throws KeyNotFoundException. A new dictionary is built on each call.
        Return New Dictionary(Of Char, String) From {{"M"c, "btnMaterials"}, {"S"c, "btnReSales"}, {"D"c, "btnDepartment"}, {"E"c, "btnExternal"}}(kind(0))
    End Function
End Class
