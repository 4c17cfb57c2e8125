<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainMenu
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainMenu))
        Me.btnReceipt = New System.Windows.Forms.Button
        Me.btnIssue = New System.Windows.Forms.Button
        Me.btnLocationMove = New System.Windows.Forms.Button
        Me.btnInventory = New System.Windows.Forms.Button
        Me.btnDefect = New System.Windows.Forms.Button
        Me.btnPartChange = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'btnReceipt
        '
        Me.btnReceipt.BackColor = System.Drawing.Color.SteelBlue
        Me.btnReceipt.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnReceipt.ForeColor = System.Drawing.Color.White
        Me.btnReceipt.Location = New System.Drawing.Point(32, 24)
        Me.btnReceipt.Name = "btnReceipt"
        Me.btnReceipt.Size = New System.Drawing.Size(180, 32)
        Me.btnReceipt.TabIndex = 41
        Me.btnReceipt.TabStop = False
        Me.btnReceipt.Text = "Receipt"
        '
        'btnIssue
        '
        Me.btnIssue.BackColor = System.Drawing.Color.SteelBlue
        Me.btnIssue.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnIssue.ForeColor = System.Drawing.Color.White
        Me.btnIssue.Location = New System.Drawing.Point(32, 71)
        Me.btnIssue.Name = "btnIssue"
        Me.btnIssue.Size = New System.Drawing.Size(180, 32)
        Me.btnIssue.TabIndex = 42
        Me.btnIssue.TabStop = False
        Me.btnIssue.Text = "Issue"
        '
        'btnLocationMove
        '
        Me.btnLocationMove.BackColor = System.Drawing.Color.SteelBlue
        Me.btnLocationMove.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnLocationMove.ForeColor = System.Drawing.Color.White
        Me.btnLocationMove.Location = New System.Drawing.Point(32, 118)
        Me.btnLocationMove.Name = "btnLocationMove"
        Me.btnLocationMove.Size = New System.Drawing.Size(180, 32)
        Me.btnLocationMove.TabIndex = 44
        Me.btnLocationMove.TabStop = False
        Me.btnLocationMove.Text = "Location Move"
        '
        'btnInventory
        '
        Me.btnInventory.BackColor = System.Drawing.Color.SteelBlue
        Me.btnInventory.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnInventory.ForeColor = System.Drawing.Color.White
        Me.btnInventory.Location = New System.Drawing.Point(32, 212)
        Me.btnInventory.Name = "btnInventory"
        Me.btnInventory.Size = New System.Drawing.Size(180, 32)
        Me.btnInventory.TabIndex = 47
        Me.btnInventory.TabStop = False
        Me.btnInventory.Text = "Inventory"
        '
        'btnDefect
        '
        Me.btnDefect.BackColor = System.Drawing.Color.SteelBlue
        Me.btnDefect.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnDefect.ForeColor = System.Drawing.Color.White
        Me.btnDefect.Location = New System.Drawing.Point(32, 165)
        Me.btnDefect.Name = "btnDefect"
        Me.btnDefect.Size = New System.Drawing.Size(180, 32)
        Me.btnDefect.TabIndex = 46
        Me.btnDefect.TabStop = False
        Me.btnDefect.Text = "Defect Hold"
        '
        'btnPartChange
        '
        Me.btnPartChange.BackColor = System.Drawing.Color.SteelBlue
        Me.btnPartChange.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnPartChange.ForeColor = System.Drawing.Color.White
        Me.btnPartChange.Location = New System.Drawing.Point(32, 259)
        Me.btnPartChange.Name = "btnPartChange"
        Me.btnPartChange.Size = New System.Drawing.Size(180, 32)
        Me.btnPartChange.TabIndex = 48
        Me.btnPartChange.TabStop = False
        Me.btnPartChange.Text = "PartNo.Change"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(240, 269)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'frmMainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.Controls.Add(Me.btnPartChange)
        Me.Controls.Add(Me.btnInventory)
        Me.Controls.Add(Me.btnDefect)
        Me.Controls.Add(Me.btnLocationMove)
        Me.Controls.Add(Me.btnIssue)
        Me.Controls.Add(Me.btnReceipt)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmMainMenu"
        Me.Size = New System.Drawing.Size(240, 269)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnReceipt As System.Windows.Forms.Button
    Friend WithEvents btnIssue As System.Windows.Forms.Button
    Friend WithEvents btnLocationMove As System.Windows.Forms.Button
    Friend WithEvents btnInventory As System.Windows.Forms.Button
    Friend WithEvents btnDefect As System.Windows.Forms.Button
    Friend WithEvents btnPartChange As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
