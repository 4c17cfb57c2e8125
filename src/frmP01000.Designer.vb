<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP01000
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmP01000))
        Me.btnCkd = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnDepartment = New System.Windows.Forms.Button
        Me.btnWarehouse = New System.Windows.Forms.Button
        Me.btnReSales = New System.Windows.Forms.Button
        Me.btnMaterials = New System.Windows.Forms.Button
        Me.RECEIPT = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnExternal = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCkd
        '
        Me.btnCkd.BackColor = System.Drawing.Color.SteelBlue
        Me.btnCkd.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCkd.ForeColor = System.Drawing.Color.White
        Me.btnCkd.Location = New System.Drawing.Point(29, 42)
        Me.btnCkd.Name = "btnCkd"
        Me.btnCkd.Size = New System.Drawing.Size(180, 32)
        Me.btnCkd.TabIndex = 40
        Me.btnCkd.TabStop = False
        Me.btnCkd.Text = "CKD "
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(240, 268)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnDepartment
        '
        Me.btnDepartment.BackColor = System.Drawing.Color.SteelBlue
        Me.btnDepartment.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnDepartment.ForeColor = System.Drawing.Color.White
        Me.btnDepartment.Location = New System.Drawing.Point(29, 150)
        Me.btnDepartment.Name = "btnDepartment"
        Me.btnDepartment.Size = New System.Drawing.Size(180, 32)
        Me.btnDepartment.TabIndex = 51
        Me.btnDepartment.TabStop = False
        Me.btnDepartment.Text = "Department"
        '
        'btnWarehouse
        '
        Me.btnWarehouse.BackColor = System.Drawing.Color.SteelBlue
        Me.btnWarehouse.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnWarehouse.ForeColor = System.Drawing.Color.White
        Me.btnWarehouse.Location = New System.Drawing.Point(29, 222)
        Me.btnWarehouse.Name = "btnWarehouse"
        Me.btnWarehouse.Size = New System.Drawing.Size(180, 32)
        Me.btnWarehouse.TabIndex = 50
        Me.btnWarehouse.TabStop = False
        Me.btnWarehouse.Text = "Warehouse"
        '
        'btnReSales
        '
        Me.btnReSales.BackColor = System.Drawing.Color.SteelBlue
        Me.btnReSales.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnReSales.ForeColor = System.Drawing.Color.White
        Me.btnReSales.Location = New System.Drawing.Point(29, 114)
        Me.btnReSales.Name = "btnReSales"
        Me.btnReSales.Size = New System.Drawing.Size(180, 32)
        Me.btnReSales.TabIndex = 48
        Me.btnReSales.TabStop = False
        Me.btnReSales.Text = "Resale"
        '
        'btnMaterials
        '
        Me.btnMaterials.BackColor = System.Drawing.Color.SteelBlue
        Me.btnMaterials.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnMaterials.ForeColor = System.Drawing.Color.White
        Me.btnMaterials.Location = New System.Drawing.Point(29, 78)
        Me.btnMaterials.Name = "btnMaterials"
        Me.btnMaterials.Size = New System.Drawing.Size(180, 32)
        Me.btnMaterials.TabIndex = 47
        Me.btnMaterials.TabStop = False
        Me.btnMaterials.Text = "Materials"
        '
        'RECEIPT
        '
        Me.RECEIPT.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.RECEIPT.Location = New System.Drawing.Point(55, 3)
        Me.RECEIPT.Name = "RECEIPT"
        Me.RECEIPT.Size = New System.Drawing.Size(110, 25)
        Me.RECEIPT.Text = "Receipt"
        Me.RECEIPT.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gold
        Me.Panel1.Controls.Add(Me.RECEIPT)
        Me.Panel1.Location = New System.Drawing.Point(4, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 30)
        '
        'btnExternal
        '
        Me.btnExternal.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExternal.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnExternal.ForeColor = System.Drawing.Color.White
        Me.btnExternal.Location = New System.Drawing.Point(29, 186)
        Me.btnExternal.Name = "btnExternal"
        Me.btnExternal.Size = New System.Drawing.Size(180, 32)
        Me.btnExternal.TabIndex = 53
        Me.btnExternal.TabStop = False
        Me.btnExternal.Text = "External Process"
        '
        'frmP01000
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.Controls.Add(Me.btnExternal)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnDepartment)
        Me.Controls.Add(Me.btnWarehouse)
        Me.Controls.Add(Me.btnReSales)
        Me.Controls.Add(Me.btnMaterials)
        Me.Controls.Add(Me.btnCkd)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmP01000"
        Me.Size = New System.Drawing.Size(240, 268)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCkd As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnDepartment As System.Windows.Forms.Button
    Friend WithEvents btnWarehouse As System.Windows.Forms.Button
    Friend WithEvents btnReSales As System.Windows.Forms.Button
    Friend WithEvents btnMaterials As System.Windows.Forms.Button
    Friend WithEvents RECEIPT As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnExternal As System.Windows.Forms.Button

End Class
