<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu = New System.Windows.Forms.MainMenu
        Me.mnuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuSubCarton = New System.Windows.Forms.MenuItem
        Me.mnuSubEmpt = New System.Windows.Forms.MenuItem
        Me.mnuItem2 = New System.Windows.Forms.MenuItem
        Me.tmrSignal = New System.Windows.Forms.Timer
        Me.SuspendLayout()
        '
        'mainMenu
        '
        Me.mainMenu.MenuItems.Add(Me.mnuItem1)
        Me.mainMenu.MenuItems.Add(Me.mnuItem2)
        '
        'mnuItem1
        '
        Me.mnuItem1.MenuItems.Add(Me.mnuSubCarton)
        Me.mnuItem1.MenuItems.Add(Me.mnuSubEmpt)
        Me.mnuItem1.Text = "Tools"
        '
        'mnuSubCarton
        '
        Me.mnuSubCarton.Text = "Carton disassembly"
        '
        'mnuSubEmpt
        '
        Me.mnuSubEmpt.Text = "Empty Location"
        '
        'mnuItem2
        '
        Me.mnuItem2.Text = "Main Menu"
        '
        'tmrSignal
        '
        Me.tmrSignal.Interval = 1000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Menu = Me.mainMenu
        Me.Name = "frmMain"
        Me.Text = "RENVOBEX"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents tmrSignal As System.Windows.Forms.Timer
    Friend WithEvents mnuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSubCarton As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSubEmpt As System.Windows.Forms.MenuItem
End Class
