Imports GALSAVIA.PELVAVIO_WebService

Public Class clsWebClient
    Public ResultStruct As clsResultStruct
    Private _WebService As Pelvavio_WebSer = Nothing
    Private _WebUrl As String
    ''' <summary>
    ''' Shared means every instance uses one session id, so the id from the latest OpenWebService on
    ''' any instance is the one that later calls and closes pass.
    ''' </summary>
    Private Shared uid As Integer

    Public ReadOnly Property WebUrl() As String
        Get
            Return _WebUrl
        End Get
    End Property

    ''' <summary>
    ''' Only the address is stored here; no proxy or session exists until OpenWebService runs.
    ''' </summary>
    Public Sub New(ByVal WebServiceAddr As String)
        '创建WebService连接
        _WebUrl = WebServiceAddr
    End Sub

    ''' <summary>
    ''' Each call builds a new proxy with a 10,000 ms timeout and opens a session whose id goes into
    ''' uid. Any failure is reduced to False, and the exception's detail is dropped.
    ''' </summary>
    Public Function OpenWebService() As Boolean
        Try
            _WebService = New Pelvavio_WebSer
            _WebService.Timeout = 10000
            _WebService.Url = _WebUrl
            uid = _WebService.OpenWebService(G_IP)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' If no proxy was ever created, _WebService is Nothing; the resulting exception is caught and
    ''' False is returned.
    ''' </summary>
    Public Function CloseWebService() As Boolean
        Try
            _WebService.CloseWebService(uid)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '新加本机IP获取
    Public Shared Function LocalIP() As String
        Dim strLocalIP As String = String.Empty
        Dim ipEntry As System.Net.IPHostEntry
        ipEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
        Dim iCnt As Int32
        ' Each IPv4 match overwrites the previous one, so the result is the last IPv4 address in
        ' the list, or an empty string if there is none; IPv6 entries are skipped.
        For iCnt = 0 To ipEntry.AddressList.Length - 1
            If ipEntry.AddressList(iCnt).AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then
                'get the loacl IP address
                strLocalIP = ipEntry.AddressList(iCnt).ToString()
            End If
        Next
        Return strLocalIP
    End Function
    '执行查询语句
    Public Function ExcuteQeury(ByVal Query As String) As clsResultStruct
        ' Every call is a full open, run and close round trip. Failures come back as code "99"
        ' with a message instead of an exception. The Finally block closes the session even after
        ' a successful Return.
        Dim R_Rs As New clsResultStruct
        Try
            If OpenWebService() Then
                R_Rs = _WebService.ExcuteQeury(uid, Query)
                Return R_Rs
            Else
                R_Rs.Code = "99"
                R_Rs.Msg = "Can not connect Server."
                Return R_Rs
            End If
        Catch ex As Exception
            R_Rs.Code = "99"
            R_Rs.Msg = ex.Message
            Return R_Rs
        Finally
            CloseWebService()
        End Try

    End Function
    '执行非查询语句
    Public Function NonExcuteQeury(ByVal Query As String) As clsResultStruct
        Dim R_Rs As New clsResultStruct
        Try
            If OpenWebService() Then
                R_Rs = _WebService.NonExcuteQeury(uid, Query)
                Return R_Rs
            Else
                R_Rs.Code = "99"
                R_Rs.Msg = "Can not connect Server."
                Return R_Rs
            End If
        Catch ex As Exception
            R_Rs.Code = "99"
            R_Rs.Msg = ex.Message
            Return R_Rs
        Finally
            CloseWebService()
        End Try
    End Function
    '执行存储过程
    Public Function StoredProcedure(ByVal ProcName As String, ByVal ParamName As ArrayList, ByVal ParamValue As ArrayList) As clsResultStruct
        Dim R_Rs As New clsResultStruct
        Try
            If OpenWebService() Then
                ' The parameter lists are packed into a DataSet inside the Try, so errors from
                ' that conversion also return code "99".
                R_Rs = _WebService.StoredProcedure(uid, ProcName, ArrayToDataSet(ParamName, ParamValue))
                Return R_Rs
            Else
                R_Rs.Code = "99"
                R_Rs.Msg = "Can not connect Server."
                Return R_Rs
            End If
        Catch ex As Exception
            R_Rs.Code = "99"
            R_Rs.Msg = ex.Message
            Return R_Rs
        Finally
            CloseWebService()
        End Try
    End Function
    '执行存储过程并返回一个结果
    Public Function StoredFunction(ByVal ProcName As String, ByVal ParamName As ArrayList, ByVal ParamValue As ArrayList, ByVal Return_Type As Integer, ByVal Data_Size As Integer) As clsResultStruct
        Dim R_Rs As New clsResultStruct
        Try
            If OpenWebService() Then
                ' Return_Type and Data_Size are passed through to the service unchanged.
                R_Rs = _WebService.StoredFunction(uid, ProcName, ArrayToDataSet(ParamName, ParamValue), Return_Type, Data_Size)
                Return R_Rs
            Else
                R_Rs.Code = "99"
                R_Rs.Msg = "Can not connect Server."
                Return R_Rs
            End If
        Catch ex As Exception
            R_Rs.Code = "99"
            R_Rs.Msg = ex.Message
            Return R_Rs
        Finally
            CloseWebService()
        End Try
    End Function

    Private Function ArrayToDataSet(ByVal ParamName As ArrayList, ByVal ParamValue As ArrayList) As System.Data.DataSet
        Dim R_Ds As New System.Data.DataSet
        Dim RowNo As Integer
        Dim R_Dt As New System.Data.DataTable
        Dim R_Dr As System.Data.DataRow
        Dim R_StrType As Type
        R_StrType = Type.GetType("System.String")
        R_Dt.Columns.Add(New System.Data.DataColumn("Param", R_StrType))
        R_Dt.Columns.Add(New System.Data.DataColumn("Value", R_StrType))

        ' Rows are driven by ParamName.Count, and ParamValue is indexed by the same position. A
        ' shorter value list throws, any extra values are ignored, and a Nothing element fails at
        ' ToString.
        For RowNo = 0 To ParamName.Count - 1
            R_Dr = R_Dt.NewRow
            R_Dr(0) = ParamName(RowNo).ToString()
            R_Dr(1) = ParamValue(RowNo).ToString()
            R_Dt.Rows.Add(R_Dr)
        Next

        R_Ds.Tables.Add(R_Dt)
        Return R_Ds
    End Function

End Class
