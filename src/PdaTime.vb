Imports System.Runtime.InteropServices

Public Class PdaTime

    ''' <summary>
    ''' Sequential layout keeps the eight 16-bit fields in declaration order, so the structure can
    ''' be passed to the native time call field by field.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure SYSTEMTIME
        Public wYear As UInt16
        Public wMonth As UInt16
        Public wDayOfWeek As UInt16
        Public wDay As UInt16
        Public wHour As UInt16
        Public wMinute As UInt16
        Public wSecond As UInt16
        Public wMillisecond As UInt16
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure TIME_ZONE_INFORMATION
        Public Bias As Integer
        ''' <summary>
        ''' ByValTStr with SizeConst 32 marshals the name inline as a fixed 32-character buffer
        ''' rather than a pointer, which keeps StandardDate and the fields after it at fixed
        ''' offsets; DaylightName below uses the same rule.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> _
        Public StandardName As String
        Public StandardDate As SYSTEMTIME
        Public StandardBias As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> _
        Public DaylightName As String
        Public DaylightDate As SYSTEMTIME
        Public DaylightBias As Integer
    End Structure

    Private Shared Sub SetDateTime(ByVal GMT As Integer, ByVal SDate As System.DateTime)
        Dim time As New SYSTEMTIME()
        ' SDate is read as local time at an offset of GMT hours, so subtracting the offset yields
        ' UTC; for example, 14:00 with GMT 8 becomes 06:00, and 03:00 with GMT 8 rolls back to
        ' 19:00 on the previous day.
        SDate = SDate.AddHours(-GMT)
        time.wYear = Convert.ToUInt16(SDate.Year)
        time.wMonth = Convert.ToUInt16(SDate.Month)
        time.wDay = Convert.ToUInt16(SDate.Day)
        ' DayOfWeek counts from Sunday as 0, so the enum value converts directly.
        time.wDayOfWeek = Convert.ToUInt16(SDate.DayOfWeek)
        time.wHour = Convert.ToUInt16(SDate.Hour)
        time.wMinute = Convert.ToUInt16(SDate.Minute)
        time.wSecond = Convert.ToUInt16(SDate.Second)
        time.wMillisecond = Convert.ToUInt16(SDate.Millisecond)
        WinCESetSystemTime(time)
    End Sub

    Public Shared Sub SetSystemTime(ByVal GMT As Integer, ByVal SetTime As System.DateTime)
        Dim TimeZoneInfo As New TIME_ZONE_INFORMATION()
        ' Bias is in minutes and has the opposite sign to the hour offset, so GMT 8 gives -480 and
        ' GMT -5 gives 300.
        TimeZoneInfo.Bias = -60 * GMT
        TimeZoneInfo.DaylightBias = 0
        SetTimeZoneInformation(TimeZoneInfo)
        SetDateTime(GMT, SetTime)
    End Sub

End Class
