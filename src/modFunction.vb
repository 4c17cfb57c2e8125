' Fetches lookup tables from the web service by calling stored procedures with a fixed
' five-parameter list, and scales sizes for a 640-pixel-high screen. Both query functions read the
' shared login globals, show any error themselves and return an empty DataTable on failure, so
' callers get an empty table instead of an exception.
Imports System.Net.Sockets
Imports GALSAVIA.PELVAVIO_WebService

Module modFunction


    Public Function GF_GET_LOCATION() As DataTable

        'Init Parameter
        Dim ArrayName As New ArrayList
        Dim ArrayValue As New ArrayList
        Dim Result As New PELVAVIO_WebService.clsResultStruct
        Dim dtTemp As DataTable

        Try

            Cursor.Current = Cursors.WaitCursor

            'Set stored procedure
            Dim spName As String = "[dbo].[SP_RS_LOCATION]"

            'Set array name
            ArrayName.Add("@IN_TYPE")
            ArrayName.Add("@IN_LANGUAGE")
            ArrayName.Add("@iN_IP")
            ArrayName.Add("@IN_USERID")
            ArrayName.Add("@IN_DATA")

            'Set array value
            ArrayValue.Add("S1")
            ArrayValue.Add(G_LANGUAGE)
            ArrayValue.Add(G_IP)
            ArrayValue.Add(G_USER_ID)
            ' Packs company and warehouse into one fixed-width field: each is upper-cased and
            ' padded to 40 characters, so "abc" and "w1" give "ABC" plus 37 spaces followed by
            ' "W1" plus 38 spaces, 80 characters in all; PadRight does not shorten longer values.
            ArrayValue.Add(G_COMPANY.ToUpper.PadRight(40, " "c) & G_WAREHOUSE.ToUpper.PadRight(40, " "c))

            'Call web service
            Result = WebClient.StoredProcedure(spName, ArrayName, ArrayValue)

            ' Only the code E0000 counts as success; any other code shows the service message with
            ' its code and yields an empty table.
            If Result.Code = "E0000" Then
                'SUCCESS
                dtTemp = Result.dtSet.Tables(0)
                Return dtTemp
            Else
                'Fail
                Call clsMessageBox.ErrorMsg(Result.Msg, Result.Code)
                Return New DataTable
            End If

        Catch ex As Exception
            'Error
            Call clsMessageBox.ErrorMsg(ex)
            Return New DataTable
        Finally
            ' Runs on every return path, so the wait cursor set above is always restored.
            Cursor.Current = Cursors.Default
        End Try


    End Function

    Public Function GF_GET_INVOICE(ByVal InvoiceType As String) As DataTable

        'Init Parameter
        Dim ArrayName As New ArrayList
        Dim ArrayValue As New ArrayList
        Dim Result As New PELVAVIO_WebService.clsResultStruct
        Dim dtTemp As DataTable

        Try

            Cursor.Current = Cursors.WaitCursor

            'Set stored procedure
            Dim spName As String = "[dbo].[SP_RS_INVOICE]"

            'Set array name
            ArrayName.Add("@IN_TYPE")
            ArrayName.Add("@IN_LANGUAGE")
            ArrayName.Add("@iN_IP")
            ArrayName.Add("@IN_USERID")
            ArrayName.Add("@IN_DATA")

            'Set array value
            ArrayValue.Add("S1")
            ArrayValue.Add(G_LANGUAGE)
            ArrayValue.Add(G_IP)
            ArrayValue.Add(G_USER_ID)
            ' Same 40-plus-40 layout as the location query, with the invoice type in the second
            ' slot instead of the warehouse.
            ArrayValue.Add(G_COMPANY.ToUpper.PadRight(40, " "c) & InvoiceType.ToUpper.PadRight(40, " "c))

            'Call web service
            Result = WebClient.StoredProcedure(spName, ArrayName, ArrayValue)

            If Result.Code = "E0000" Then
                'SUCCESS
                dtTemp = Result.dtSet.Tables(0)
                Return dtTemp
            Else
                'Fail
                Call clsMessageBox.ErrorMsg(Result.Msg, Result.Code)
                Return New DataTable
            End If

        Catch ex As Exception
            'Error
            Call clsMessageBox.ErrorMsg(ex)
            Return New DataTable
        Finally
            Cursor.Current = Cursors.Default
        End Try


    End Function

    Public Function GetDpiRatio(ByVal Size As Integer) As Integer
        ' A primary screen exactly 640 pixels high doubles the size, so 12 becomes 24; any other
        ' height returns it unchanged.
        If System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 640 Then
            Return Size * 2
        Else
            Return Size
        End If

    End Function

End Module
