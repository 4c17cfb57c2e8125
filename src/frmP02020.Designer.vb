<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP02020
    Inherits GALSAVIA.ScanBase

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmP02020))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[M|001000/000100] 89430-2L000WK")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[01-12-2010/000500] LOCATION-1")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[M|000600/000600] 87123-2RLOOA")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[12-01-2010/000600] LOCATION-11")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[G|000500/000500] 82123-223KAD")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[12-23-2010/000200] LOCATION-4")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[11-12-2010/000300] LOCATION-5")
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnInit = New System.Windows.Forms.Button
        Me.cboInvoice = New System.Windows.Forms.ComboBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.treeViewList = New System.Windows.Forms.TreeView
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.txtPartNo = New System.Windows.Forms.TextBox
        Me.cboLocation = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnManual = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblMsg = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.pnlSub = New System.Windows.Forms.Panel
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.cboSubType = New System.Windows.Forms.ComboBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.chkCarton = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblQty = New System.Windows.Forms.Label
        Me.lblPart = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel3.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlSub.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(242, 269)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnInit
        '
        Me.btnInit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnInit.Location = New System.Drawing.Point(12, 237)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(58, 21)
        Me.btnInit.TabIndex = 15
        Me.btnInit.Text = "S.Clean"
        '
        'cboInvoice
        '
        Me.cboInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboInvoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInvoice.Location = New System.Drawing.Point(10, 11)
        Me.cboInvoice.Name = "cboInvoice"
        Me.cboInvoice.Size = New System.Drawing.Size(170, 22)
        Me.cboInvoice.TabIndex = 63
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(184, 11)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(48, 21)
        Me.btnSearch.TabIndex = 62
        Me.btnSearch.Text = "Search"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(10, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 19)
        Me.Label12.Text = "Invoice"
        '
        'treeViewList
        '
        Me.treeViewList.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.treeViewList.ForeColor = System.Drawing.Color.Black
        Me.treeViewList.Location = New System.Drawing.Point(11, 61)
        Me.treeViewList.Name = "treeViewList"
        TreeNode2.Text = "[01-12-2010/000500] LOCATION-1"
        TreeNode1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2})
        TreeNode1.Text = "[M|001000/000100] 89430-2L000WK"
        TreeNode4.Text = "[12-01-2010/000600] LOCATION-11"
        TreeNode3.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4})
        TreeNode3.Text = "[M|000600/000600] 87123-2RLOOA"
        TreeNode6.Text = "[12-23-2010/000200] LOCATION-4"
        TreeNode7.Text = "[11-12-2010/000300] LOCATION-5"
        TreeNode5.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode6, TreeNode7})
        TreeNode5.Text = "[G|000500/000500] 82123-223KAD"
        Me.treeViewList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode3, TreeNode5})
        Me.treeViewList.Size = New System.Drawing.Size(222, 146)
        Me.treeViewList.TabIndex = 69
        '
        'txtQty
        '
        Me.txtQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtQty.Location = New System.Drawing.Point(61, 84)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(145, 21)
        Me.txtQty.TabIndex = 15
        '
        'txtPartNo
        '
        Me.txtPartNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPartNo.Location = New System.Drawing.Point(61, 61)
        Me.txtPartNo.Name = "txtPartNo"
        Me.txtPartNo.Size = New System.Drawing.Size(145, 21)
        Me.txtPartNo.TabIndex = 7
        '
        'cboLocation
        '
        Me.cboLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboLocation.Location = New System.Drawing.Point(69, 36)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(162, 22)
        Me.cboLocation.TabIndex = 74
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(7, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 19)
        Me.Label1.Text = "Location"
        '
        'btnManual
        '
        Me.btnManual.BackColor = System.Drawing.Color.SteelBlue
        Me.btnManual.Location = New System.Drawing.Point(174, 237)
        Me.btnManual.Name = "btnManual"
        Me.btnManual.Size = New System.Drawing.Size(58, 21)
        Me.btnManual.TabIndex = 76
        Me.btnManual.Text = "Manual"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lblMsg)
        Me.Panel3.Location = New System.Drawing.Point(12, 213)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(222, 20)
        '
        'lblMsg
        '
        Me.lblMsg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMsg.ForeColor = System.Drawing.Color.Blue
        Me.lblMsg.Location = New System.Drawing.Point(1, 2)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(218, 16)
        Me.lblMsg.Text = "Success : 89430-2L000WK "
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.cboType)
        Me.pnlMain.Controls.Add(Me.cboLocation)
        Me.pnlMain.Controls.Add(Me.cboInvoice)
        Me.pnlMain.Controls.Add(Me.treeViewList)
        Me.pnlMain.Controls.Add(Me.Panel3)
        Me.pnlMain.Controls.Add(Me.btnInit)
        Me.pnlMain.Controls.Add(Me.btnManual)
        Me.pnlMain.Controls.Add(Me.Label12)
        Me.pnlMain.Controls.Add(Me.btnSearch)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.PictureBox1)
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(242, 269)
        '
        'cboType
        '
        Me.cboType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboType.Location = New System.Drawing.Point(182, 36)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(49, 22)
        Me.cboType.TabIndex = 167
        Me.cboType.Visible = False
        '
        'pnlSub
        '
        Me.pnlSub.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlSub.Controls.Add(Me.txtLocation)
        Me.pnlSub.Controls.Add(Me.cboSubType)
        Me.pnlSub.Controls.Add(Me.lblLocation)
        Me.pnlSub.Controls.Add(Me.txtQty)
        Me.pnlSub.Controls.Add(Me.txtPartNo)
        Me.pnlSub.Controls.Add(Me.chkCarton)
        Me.pnlSub.Controls.Add(Me.Label6)
        Me.pnlSub.Controls.Add(Me.btnClose)
        Me.pnlSub.Controls.Add(Me.btnSave)
        Me.pnlSub.Controls.Add(Me.lblQty)
        Me.pnlSub.Controls.Add(Me.lblPart)
        Me.pnlSub.Controls.Add(Me.PictureBox2)
        Me.pnlSub.Location = New System.Drawing.Point(260, 64)
        Me.pnlSub.Name = "pnlSub"
        Me.pnlSub.Size = New System.Drawing.Size(213, 143)
        '
        'txtLocation
        '
        Me.txtLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLocation.Location = New System.Drawing.Point(61, 36)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.ReadOnly = True
        Me.txtLocation.Size = New System.Drawing.Size(145, 21)
        Me.txtLocation.TabIndex = 175
        '
        'cboSubType
        '
        Me.cboSubType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboSubType.Location = New System.Drawing.Point(170, 36)
        Me.cboSubType.Name = "cboSubType"
        Me.cboSubType.Size = New System.Drawing.Size(36, 22)
        Me.cboSubType.TabIndex = 169
        Me.cboSubType.Visible = False
        '
        'lblLocation
        '
        Me.lblLocation.BackColor = System.Drawing.Color.White
        Me.lblLocation.Location = New System.Drawing.Point(8, 39)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(67, 19)
        Me.lblLocation.Text = "Location"
        '
        'chkCarton
        '
        Me.chkCarton.BackColor = System.Drawing.Color.White
        Me.chkCarton.Location = New System.Drawing.Point(5, 110)
        Me.chkCarton.Name = "chkCarton"
        Me.chkCarton.Size = New System.Drawing.Size(70, 20)
        Me.chkCarton.TabIndex = 21
        Me.chkCarton.Text = "Carton"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(50, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 17)
        Me.Label6.Text = "Manual"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(148, 109)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(58, 21)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "Close"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(84, 109)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(58, 21)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Text = "Save"
        '
        'lblQty
        '
        Me.lblQty.BackColor = System.Drawing.Color.White
        Me.lblQty.Location = New System.Drawing.Point(8, 86)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(64, 19)
        Me.lblQty.Text = "Quantity"
        '
        'lblPart
        '
        Me.lblPart.BackColor = System.Drawing.Color.White
        Me.lblPart.Location = New System.Drawing.Point(8, 61)
        Me.lblPart.Name = "lblPart"
        Me.lblPart.Size = New System.Drawing.Size(67, 19)
        Me.lblPart.Text = "Part No."
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(213, 143)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'frmP02020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.pnlSub)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "frmP02020"
        Me.Size = New System.Drawing.Size(487, 270)
        Me.Panel3.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlSub.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents cboInvoice As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents treeViewList As System.Windows.Forms.TreeView
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents txtPartNo As System.Windows.Forms.TextBox
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnManual As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlSub As System.Windows.Forms.Panel
    Friend WithEvents chkCarton As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents lblPart As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents cboSubType As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox

End Class
