Public Class frmLogin
    '-------------------------------------------------------------------------------------------------------------
    ' 함수명	:frmLogin
    ' 내  용	: Login Form
    '-------------------------------------------------------------------------------------------------------------
    Public Sub New()

        'Windows Form 디자이너 지원에 필요합니다.
        InitializeComponent()
        S_INIT_FORM()

    End Sub

#Region " Event Setup "
    '-------------------------------------------------------------------------------------------------------------
    ' 함수명	:btnLogin_Click
    ' 내  용	: Button Event (Login 버튼)
    '			 로그인 처리
    '-------------------------------------------------------------------------------------------------------------
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If cboWarehouse.SelectedIndex = -1 Then
            clsMessageBox.ErrorMsg("Please select warehouse", "")
            cboWarehouse.Focus()
            Exit Sub
        End If
        If txtUserId.Text.Length = 0 Then
            clsMessageBox.ErrorMsg("Please enter your User ID", "")
            txtUserId.Focus()
            Exit Sub
        End If
        If txtPW.Text.Length = 0 Then
            clsMessageBox.ErrorMsg("Please enter your password", "")
            txtPW.Focus()
            Exit Sub
        End If
        If F_LogIn() = True Then
            G_USER_ID = txtUserId.Text.ToUpper()
            '작업자 설정 => Xml에 저장해준다.
            AppXml.SetAppSetting("USER_ID", G_USER_ID, True)
            G_COMPANY = cboCompany.SelectedValue.ToString
            '작업자 설정 => Xml에 저장해준다.
            AppXml.SetAppSetting("COMPANY", G_COMPANY, True)
            G_WAREHOUSE = cboWarehouse.SelectedValue.ToString
            '작업자 설정 => Xml에 저장해준다.
            AppXml.SetAppSetting("WAREHOUSE", G_WAREHOUSE, True)

            '메인메뉴로 이동
            clsControlManager.SetChildChangeControls(Me.Parent, New frmMainMenu(), "Main Menu")
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------------------
    ' 함수명	:btnEnd_Click
    ' 내  용	: Button Event (Exit 버튼)
    '			: Program Exit
    '-------------------------------------------------------------------------------------------------------------
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.FindForm.Close()
    End Sub
    Private Sub cboCompany_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCompany.SelectedIndexChanged
        If cboCompany.SelectedIndex > -1 Then
            S_GET_WAREHOUSE(cboCompany.SelectedValue.ToString)
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------------------
    ' 함수명	:txtUserId_TextChanged
    ' 내  용	: TextBox Event (User Id)
    '			: 대문자 변환
    '-------------------------------------------------------------------------------------------------------------
    Private Sub txtUserId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserId.TextChanged
        Dim Sindex As Integer = txtUserId.SelectionStart
        txtUserId.Text = txtUserId.Text.ToUpper
        txtUserId.Select(Sindex, 0)
    End Sub

    '-------------------------------------------------------------------------------------------------------------
    ' 함수명	:txtUserId_KeyDown
    ' 내  용	: Keydown Event
    '			: Enter => 
    '-------------------------------------------------------------------------------------------------------------
    Private Sub txtUserId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUserId.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            txtPW.SelectAll()
            txtPW.Focus()
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------------------
    ' 함수명	:txtPW_KeyDown
    ' 내  용	: Keydown Event
    '			: Enter => 
    '-------------------------------------------------------------------------------------------------------------
    Private Sub txtPW_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPW.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Call btnLogin_Click(Nothing, Nothing)
        End If
    End Sub
#End Region

#Region "Private Function Setup"
    '-------------------------------------------------------------------------------------------------------------
    ' 함수명	:S_INIT_FORM
    ' 내  용	: Form Load
    '			: Control 초기화
    '-------------------------------------------------------------------------------------------------------------
    Private Sub S_INIT_FORM()

        '버전정보 표시
        Dim objAsm As System.Reflection.Assembly
        objAsm = System.Reflection.Assembly.GetExecutingAssembly()
        lblVer.Text = objAsm.FullName.Split(","c)(1).Replace(" Version=", "")


        Call S_GET_Company()

        G_USER_ID = AppXml.GetAppSetting("USER_ID")
        G_COMPANY = AppXml.GetAppSetting("COMPANY")
        G_WAREHOUSE = AppXml.GetAppSetting("WAREHOUSE")

        Try
            cboCompany.SelectedValue = G_COMPANY
            cboWarehouse.SelectedValue = G_WAREHOUSE
        Catch ex As Exception

        End Try

        txtUserId.Text = G_USER_ID

        If txtUserId.Text.Length > 0 Then
            txtPW.TabIndex = 0
            txtPW.Focus()
        Else
            txtUserId.TabIndex = 0
            txtUserId.Focus()
        End If
        Call CurrentTimeSet()
    End Sub
    
    Private Sub S_GET_Company()

        Dim arrParm As New ArrayList
        Dim arrParmValue As New ArrayList

        Dim prcName As String
        Dim rsltCode As New PELVAVIO_WebService.clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            prcName = "[dbo].[SP_RS_COMPANY]"

            '해더 부분
            arrParm.Add("@IN_TYPE")
            arrParm.Add("@IN_LANGUAGE")
            arrParm.Add("@iN_IP")
            arrParm.Add("@IN_USERID")
            arrParm.Add("@IN_DATA")

            arrParmValue.Add("S1")
            arrParmValue.Add(G_LANGUAGE)
            arrParmValue.Add(G_IP)
            arrParmValue.Add("")
            arrParmValue.Add("")

            rsltCode = WebClient.StoredProcedure(prcName, arrParm, arrParmValue)

            If rsltCode.Code = "E0000" Then
                RemoveHandler cboCompany.SelectedIndexChanged, AddressOf cboCompany_SelectedIndexChanged
                cboCompany.Items.Clear()
                cboCompany.DataSource = rsltCode.dtSet.Tables(0)
                cboCompany.DisplayMember = "COMP_NM"
                cboCompany.ValueMember = "COMP_CD"
                cboCompany.SelectedIndex = -1
                AddHandler cboCompany.SelectedIndexChanged, AddressOf cboCompany_SelectedIndexChanged
            Else
                clsMessageBox.ErrorMsg(rsltCode.Msg, rsltCode.Code)
                Exit Sub
            End If
        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub
    Private Sub S_GET_WAREHOUSE(ByVal CompanyCode As String)

        Dim arrParm As New ArrayList
        Dim arrParmValue As New ArrayList

        Dim prcName As String
        Dim rsltCode As New PELVAVIO_WebService.clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            prcName = "[dbo].[SP_RS_WAREHOUSE]"

            '해더 부분
            arrParm.Add("@IN_TYPE")
            arrParm.Add("@IN_LANGUAGE")
            arrParm.Add("@iN_IP")
            arrParm.Add("@IN_USERID")
            arrParm.Add("@IN_DATA")

            arrParmValue.Add("S1")
            arrParmValue.Add(G_LANGUAGE)
            arrParmValue.Add(G_IP)
            arrParmValue.Add("")
            arrParmValue.Add(CompanyCode.ToUpper.PadRight(40, " "c))

            rsltCode = WebClient.StoredProcedure(prcName, arrParm, arrParmValue)

            If rsltCode.Code = "E0000" Then
                cboWarehouse.DataSource = Nothing
                cboWarehouse.DataSource = rsltCode.dtSet.Tables(0)
                cboWarehouse.DisplayMember = "WHOUSE_NM"
                cboWarehouse.ValueMember = "WHOUSE_CD"
                cboWarehouse.SelectedIndex = -1
            Else
                clsMessageBox.ErrorMsg(rsltCode.Msg, rsltCode.Code)
                Exit Sub
            End If
        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub


    '-------------------------------------------------------------------------------------------------------------
    ' 함수명	:F_LogIn
    ' 내  용	: Login 처리
    '			: DataBase 로그인 인증
    '-------------------------------------------------------------------------------------------------------------
    Private Function F_LogIn() As Boolean
        Dim arrParm As New ArrayList
        Dim arrParmValue As New ArrayList

        Dim prcName As String
        Dim rsltCode As New PELVAVIO_WebService.clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim COMPANY = cboCompany.SelectedValue.ToString.ToUpper.PadRight(40, " "c)
            Dim USER_ID = txtUserId.Text.ToUpper.PadRight(40, " "c)
            Dim PW = txtPW.Text.ToUpper.PadRight(40, " "c)

            prcName = "[dbo].[SP_PLOGIN]"

            '해더 부분
            arrParm.Add("@IN_TYPE")
            arrParm.Add("@IN_LANGUAGE")
            arrParm.Add("@iN_IP")
            arrParm.Add("@IN_USERID")
            arrParm.Add("@IN_DATA")

            arrParmValue.Add("C1")
            arrParmValue.Add(G_LANGUAGE) 'Language
            arrParmValue.Add(G_IP) 'IP
            arrParmValue.Add(txtUserId.Text)
            arrParmValue.Add(COMPANY + USER_ID + PW)

            rsltCode = WebClient.StoredProcedure(prcName, arrParm, arrParmValue)


            If rsltCode.Code = "E0000" Then
                Return True
            Else
                clsMessageBox.ErrorMsg(rsltCode.Msg, rsltCode.Code)
                Return False
            End If
        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Function

    Public Sub CurrentTimeSet()
        Dim arrParm As New ArrayList
        Dim arrParmValue As New ArrayList

        Dim prcName As String
        Dim rsltCode As New PELVAVIO_WebService.clsResultStruct

        Try
            Cursor.Current = Cursors.WaitCursor

            prcName = "SELECT GETDATE()"

            rsltCode = WebClient.ExcuteQeury(prcName)

            If rsltCode.Code = "E0000" Then
                If rsltCode.dtSet.Tables(0).Rows.Count > 0 Then
                    PdaTime.SetSystemTime(2, CDate(rsltCode.dtSet.Tables(0).Rows(0).Item(0)))
                End If
            End If
        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

#End Region

End Class
