' The warehouse's stored procedures, as the stand-in runs them: each takes the client's @IN_TYPE,
' @IN_USERID and @IN_DATA (40-character slots) and answers Code E0000 with its rows, or another
' Code with a message when it refuses.
Imports System.Collections.Generic
Imports System.Data

Public Class Request
    Public Type As String = ""
    Public UserId As String = ""
    Public Data As String = ""

    ''' <summary>Slot n (from 1) of @IN_DATA, trimmed and upper-cased; "" where the data ends.</summary>
    Public Function Slot(ByVal n As Integer) As String
        Dim start As Integer = 40 * (n - 1)
        If start >= Data.Length Then
            Return ""
        End If
        Return Data.Substring(start, Math.Min(40, Data.Length - start)).Trim().ToUpper()
    End Function
End Class

Public Class Refusal
    Inherits Exception
    Public ReadOnly Code As String

    Public Sub New(ByVal code As String, ByVal message As String)
        MyBase.New(message)
        Me.Code = code
    End Sub
End Class

Public Module Procedures
    Private ReadOnly Handlers As New Dictionary(Of String, Func(Of Request, ResultStruct))(StringComparer.OrdinalIgnoreCase) From {
        {"SP_RS_COMPANY S1", AddressOf Companies},
        {"SP_RS_WAREHOUSE S1", AddressOf Warehouses},
        {"SP_PLOGIN C1", AddressOf Login},
        {"SP_RS_LOCATION S1", AddressOf Locations},
        {"SP_RS_INVOICE S1", AddressOf Invoices}
    }

    Public Function RunQuery(ByVal sql As String) As ResultStruct
        Try
            Return Rows(Query(sql))
        Catch ex As Exception
            Return New ResultStruct With {.Code = "E9003", .Msg = ex.Message}
        End Try
    End Function

    Public Function Run(ByVal procName As String, ByVal parameters As DataTable) As ResultStruct
        Dim name As String = procName.Substring(procName.LastIndexOf("."c) + 1).Trim("["c, "]"c)
        Dim request As New Request
        For Each row As DataRow In parameters.Rows
            Select Case row("Param").ToString().ToUpper()
                Case "@IN_TYPE" : request.Type = row("Value").ToString()
                Case "@IN_USERID" : request.UserId = row("Value").ToString().ToUpper()
                Case "@IN_DATA" : request.Data = row("Value").ToString()
            End Select
        Next
        Dim handler As Func(Of Request, ResultStruct) = Nothing
        If Not Handlers.TryGetValue(name & " " & request.Type, handler) Then
            Return New ResultStruct With {.Code = "E9001", .Msg = "The service has no procedure " & name & " " & request.Type & "."}
        End If
        Database.Begin()
        Try
            Dim result As ResultStruct = handler(request)
            Database.Finish(True)
            Return result
        Catch ex As Exception
            Database.Finish(False)
            If TypeOf ex Is Refusal Then
                Return New ResultStruct With {.Code = CType(ex, Refusal).Code, .Msg = ex.Message}
            End If
            Return New ResultStruct With {.Code = "E9999", .Msg = ex.Message}
        End Try
    End Function

    Private Function Rows(ByVal table As DataTable) As ResultStruct
        Dim data As New DataSet("NewDataSet")
        data.Tables.Add(table)
        Return New ResultStruct With {.Code = "E0000", .Msg = "", .dtSet = data}
    End Function

    Private Function Done() As ResultStruct
        Return Rows(New DataTable("Table"))
    End Function

#Region "Login and lookup lists"

    Private Function Companies(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT COMP_CD, COMP_NM FROM company ORDER BY COMP_CD"))
    End Function

    Private Function Warehouses(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT WHOUSE_CD, WHOUSE_NM FROM warehouse WHERE COMP_CD = @p0 ORDER BY WHOUSE_CD", r.Slot(1)))
    End Function

    Private Function Login(ByVal r As Request) As ResultStruct
        Dim user As DataTable = Query("SELECT PASSWORD FROM users WHERE COMP_CD = @p0 AND UPPER(USER_ID) = @p1", r.Slot(1), r.Slot(2))
        If user.Rows.Count = 0 OrElse user.Rows(0)(0).ToString().ToUpper() <> r.Slot(3) Then
            Throw New Refusal("E1001", "Invalid user ID or password")
        End If
        Return Done()
    End Function

    Private Function Locations(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT LOCATION FROM location WHERE COMP_CD = @p0 AND WHOUSE_CD = @p1 ORDER BY LOCATION", r.Slot(1), r.Slot(2)))
    End Function

    Private Function Invoices(ByVal r As Request) As ResultStruct
        Return Rows(Query("SELECT INVOICE_NO FROM invoice WHERE COMP_CD = @p0 AND INV_TYPE = @p1 ORDER BY INVOICE_NO", r.Slot(1), r.Slot(2)))
    End Function

#End Region
End Module
