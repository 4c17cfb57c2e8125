' The stand-in's SQLite database: made from schema.sql and seed.sql when it is missing or reset.
' Every value comes back as text, as the client reads it.
Imports System.Data
Imports System.IO
Imports Microsoft.Data.Sqlite

Public Module Database
    Private Connection As SqliteConnection
    Private Current As SqliteTransaction

    Public Sub Open(ByVal dbPath As String, ByVal reset As Boolean)
        If reset AndAlso File.Exists(dbPath) Then
            File.Delete(dbPath)
        End If
        Dim fresh As Boolean = Not File.Exists(dbPath)
        Connection = New SqliteConnection("Data Source=" & dbPath)
        Connection.Open()
        Connection.CreateFunction("GETDATE", Function() DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"))
        If fresh Then
            For Each script As String In {"schema.sql", "seed.sql"}
                Execute(File.ReadAllText(Path.Combine(AppContext.BaseDirectory, script)))
            Next
        End If
    End Sub

    ''' <summary>Runs SQL whose values are passed as @p0, @p1, ... and returns its rows as text.</summary>
    Public Function Query(ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
        Dim table As New DataTable("Table")
        Using reader As SqliteDataReader = Command(sql, values).ExecuteReader()
            For i As Integer = 0 To reader.FieldCount - 1
                table.Columns.Add(reader.GetName(i), GetType(String))
            Next
            While reader.Read()
                Dim row As DataRow = table.NewRow()
                For i As Integer = 0 To reader.FieldCount - 1
                    row(i) = Convert.ToString(reader.GetValue(i))
                Next
                table.Rows.Add(row)
            End While
        End Using
        Return table
    End Function

    Public Function Execute(ByVal sql As String, ByVal ParamArray values As Object()) As Integer
        Return Command(sql, values).ExecuteNonQuery()
    End Function

    ''' <summary>Starts the transaction that one procedure call runs in.</summary>
    Public Sub Begin()
        Current = Connection.BeginTransaction()
    End Sub

    Public Sub Finish(ByVal commit As Boolean)
        If commit Then
            Current.Commit()
        Else
            Current.Rollback()
        End If
        Current = Nothing
    End Sub

    Private Function Command(ByVal sql As String, ByVal values As Object()) As SqliteCommand
        Dim cmd As SqliteCommand = Connection.CreateCommand()
        cmd.CommandText = sql
        cmd.Transaction = Current
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
        Next
        Return cmd
    End Function
End Module
