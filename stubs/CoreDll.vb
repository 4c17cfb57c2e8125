' Stand-in for the Windows CE kernel calls (CoreDll.dll) that modStart and PdaTime use, compiled
' into the client. CreateMutex takes a named lock file that a second running copy sees; the clock
' calls print the time they were given and leave this machine's clock alone.
Imports System.Collections.Generic
Imports System.IO

Module CoreDll
    Private LastError As Integer
    Private ReadOnly HeldLocks As New List(Of FileStream)

    Public Function CreateMutex(ByVal lpMutexAttributes As IntPtr, ByVal InitialOwner As Boolean, ByVal MutexName As String) As Integer
        Dim lockFile As New FileStream(Path.Combine(Path.GetTempPath(), MutexName & ".mutex"), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
        Try
            lockFile.Lock(0, 1)
            LastError = 0
        Catch ex As IOException
            ' ERROR_ALREADY_EXISTS: another process holds the name.
            LastError = 183
        End Try
        HeldLocks.Add(lockFile)
        Return HeldLocks.Count
    End Function

    Public Function GetLastError() As Integer
        Return LastError
    End Function
End Module

Partial Public Class PdaTime
    Private Shared Function SetTimeZoneInformation(ByRef lpTZI As TIME_ZONE_INFORMATION) As UInteger
        Console.WriteLine("SetTimeZoneInformation: bias {0} minutes", lpTZI.Bias)
        Return 1
    End Function

    Private Shared Function WinCESetSystemTime(ByRef lpSystemTime As SYSTEMTIME) As Boolean
        With lpSystemTime
            Console.WriteLine("SetSystemTime: {0:0000}-{1:00}-{2:00} {3:00}:{4:00}:{5:00} UTC", .wYear, .wMonth, .wDay, .wHour, .wMinute, .wSecond)
        End With
        Return True
    End Function
End Class
