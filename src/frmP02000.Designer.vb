<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP02000
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmP02000))
        Me.btnMaterials = New System.Windows.Forms.Button
        Me.btnResales = New System.Windows.Forms.Button
        Me.btnWarehouse = New System.Windows.Forms.Button
        Me.btnDepartment = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ISSUE = New System.Windows.Forms.Label
        Me.btnExternal = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnMaterials
        '
        Me.btnMaterials.BackColor = System.Drawing.Color.SteelBlue
        Me.btnMaterials.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnMaterials.ForeColor = System.Drawing.Color.White
        Me.btnMaterials.Location = New System.Drawing.Point(28, 49)
        Me.btnMaterials.Name = "btnMaterials"
        Me.btnMaterials.Size = New System.Drawing.Size(180, 32)
        Me.btnMaterials.TabIndex = 42
        Me.btnMaterials.TabStop = False
        Me.btnMaterials.Text = "Materials"
        '
        'btnResales
        '
        Me.btnResales.BackColor = System.Drawing.Color.SteelBlue
        Me.btnResales.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnResales.ForeColor = System.Drawing.Color.White
        Me.btnResales.Location = New System.Drawing.Point(28, 91)
        Me.btnResales.Name = "btnResales"
        Me.btnResales.Size = New System.Drawing.Size(180, 32)
        Me.btnResales.TabIndex = 43
        Me.btnResales.TabStop = False
        Me.btnResales.Text = "Resale"
        '
        'btnWarehouse
        '
        Me.btnWarehouse.BackColor = System.Drawing.Color.SteelBlue
        Me.btnWarehouse.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnWarehouse.ForeColor = System.Drawing.Color.White
        Me.btnWarehouse.Location = New System.Drawing.Point(28, 217)
        Me.btnWarehouse.Name = "btnWarehouse"
        Me.btnWarehouse.Size = New System.Drawing.Size(180, 32)
        Me.btnWarehouse.TabIndex = 45
        Me.btnWarehouse.TabStop = False
        Me.btnWarehouse.Text = "Warehouse"
        '
        'btnDepartment
        '
        Me.btnDepartment.BackColor = System.Drawing.Color.SteelBlue
        Me.btnDepartment.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnDepartment.ForeColor = System.Drawing.Color.White
        Me.btnDepartment.Location = New System.Drawing.Point(28, 133)
        Me.btnDepartment.Name = "btnDepartment"
        Me.btnDepartment.Size = New System.Drawing.Size(180, 32)
        Me.btnDepartment.TabIndex = 46
        Me.btnDepartment.TabStop = False
        Me.btnDepartment.Text = "Department"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(240, 294)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gold
        Me.Panel1.Controls.Add(Me.ISSUE)
        Me.Panel1.Location = New System.Drawing.Point(4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 30)
        '
        'ISSUE
        '
        Me.ISSUE.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.ISSUE.Location = New System.Drawing.Point(60, 2)
        Me.ISSUE.Name = "ISSUE"
        Me.ISSUE.Size = New System.Drawing.Size(110, 25)
        Me.ISSUE.Text = "Issue"
        Me.ISSUE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnExternal
        '
        Me.btnExternal.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExternal.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnExternal.ForeColor = System.Drawing.Color.White
        Me.btnExternal.Location = New System.Drawing.Point(28, 175)
        Me.btnExternal.Name = "btnExternal"
        Me.btnExternal.Size = New System.Drawing.Size(180, 32)
        Me.btnExternal.TabIndex = 54
        Me.btnExternal.TabStop = False
        Me.btnExternal.Text = "External Process"
        '
        'frmP02000
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.Controls.Add(Me.btnExternal)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnDepartment)
        Me.Controls.Add(Me.btnWarehouse)
        Me.Controls.Add(Me.btnResales)
        Me.Controls.Add(Me.btnMaterials)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmP02000"
        Me.Size = New System.Drawing.Size(240, 294)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnMaterials As System.Windows.Forms.Button
    Friend WithEvents btnResales As System.Windows.Forms.Button
    Friend WithEvents btnWarehouse As System.Windows.Forms.Button
    Friend WithEvents btnDepartment As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ISSUE As System.Windows.Forms.Label
    Friend WithEvents btnExternal As System.Windows.Forms.Button

End Class
