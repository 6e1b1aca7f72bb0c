' Stand-in for System.Management (WMI, a Windows service that Mono does not have). It answers the
' WMI class names the shipped tblSInformation rows hold from this machine.
Imports System.Collections.Generic

Namespace System.Management

    ''' <summary>
    ''' Carries only the WMI class name; ManagementObjectSearcher.Get picks the properties to return
    ''' by matching it exactly, case included.
    ''' </summary>
    Public Class SelectQuery
        Public ReadOnly ClassName As String

        Public Sub New(ByVal className As String)
            Me.ClassName = className
        End Sub
    End Class

    Public Class PropertyData
        Public ReadOnly Property Name() As String
        Public ReadOnly Property Value() As Object
        Public ReadOnly Property Type() As CimType

        Public Sub New(ByVal name As String, ByVal value As Object, ByVal type As CimType)
            Me.Name = name
            Me.Value = value
            Me.Type = type
        End Sub
    End Class

    ''' <summary>
    ''' Only the three types that Get hands out; every value is still a String, even those typed
    ''' UInt64 or DateTime.
    ''' </summary>
    Public Enum CimType
        [String]
        UInt64
        DateTime
    End Enum

    Public Class PropertyDataCollection
        Inherits List(Of PropertyData)
    End Class

    ' Nothing here holds a handle, so Dispose has nothing to release.
    Public Class ManagementObject
        Implements IDisposable
        ''' <summary>
        ''' Created with the object, so Get can fill it in place through the reference it takes from
        ''' obj.Properties.
        ''' </summary>
        Public ReadOnly Property Properties() As New PropertyDataCollection

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Keeps the query and builds new objects on every Get call; nothing is cached between calls.
    ''' </summary>
    Public Class ManagementObjectSearcher
        Implements IDisposable
        Private ReadOnly _query As SelectQuery

        Public Sub New(ByVal query As SelectQuery)
            _query = query
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>
        ''' Builds one object, adds properties for the three known class names and returns an empty
        ''' collection for any other name, so a caller's For Each over the result runs zero times.
        ''' </summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim obj As New ManagementObject
            Dim props As PropertyDataCollection = obj.Properties
            Select Case _query.ClassName
                Case "Win32_OperatingSystem"
                    props.Add(New PropertyData("Caption", ReadOsName(), CimType.String))
                    props.Add(New PropertyData("Version", Environment.OSVersion.Version.ToString(), CimType.String))
                    ' Boot time is now minus TickCount milliseconds: with TickCount 3,600,000 it
                    ' is one hour ago, written as 14 digits without fraction or offset.
                    props.Add(New PropertyData("LastBootUpTime", Date.Now.AddMilliseconds(-Environment.TickCount).ToString("yyyyMMddHHmmss"), CimType.DateTime))
                Case "Win32_Processor"
                    props.Add(New PropertyData("Name", ReadCpuInfo("model name"), CimType.String))
                    props.Add(New PropertyData("NumberOfLogicalProcessors", Environment.ProcessorCount.ToString(), CimType.String))
                Case "Win32_ComputerSystem"
                    props.Add(New PropertyData("Name", Environment.MachineName, CimType.String))
                    props.Add(New PropertyData("UserName", Environment.UserName, CimType.String))
                    props.Add(New PropertyData("TotalPhysicalMemory", ReadMemTotal(), CimType.UInt64))
            End Select
            Dim result As New ManagementObjectCollection
            ' An object is returned only if the Select Case matched and added properties.
            If props.Count > 0 Then result.Add(obj)
            Return result
        End Function

        Private Shared Function ReadOsName() As String
            For Each line As String In ReadLines("/etc/os-release")
                ' A line such as PRETTY_NAME="Example Linux 1.0" loses its 12-character prefix and
                ' its quotes, giving Example Linux 1.0; without the file or the line, the .NET OS
                ' string is used.
                If line.StartsWith("PRETTY_NAME=") Then Return line.Substring(12).Trim(""""c)
            Next
            Return Environment.OSVersion.ToString()
        End Function

        Private Shared Function ReadCpuInfo(ByVal key As String) As String
            For Each line As String In ReadLines("/proc/cpuinfo")
                ' Returns at the first line that starts with the key, so only the first
                ' processor's entry is read; "model name : X CPU" yields "X CPU", and no match
                ' yields "".
                If line.StartsWith(key) Then Return line.Substring(line.IndexOf(":"c) + 1).Trim()
            Next
            Return ""
        End Function

        ' Bytes, as WMI gives TotalPhysicalMemory; /proc/meminfo gives kB.
        Private Shared Function ReadMemTotal() As String
            For Each line As String In ReadLines("/proc/meminfo")
                If line.StartsWith("MemTotal:") Then
                    ' "MemTotal:  16318480 kB" becomes 16318480 after the prefix and unit are
                    ' removed, times 1024 gives 16710123520 bytes; CLng throws if the remainder is
                    ' not a number.
                    Return (CLng(line.Substring(9).Replace("kB", "").Trim()) * 1024).ToString()
                End If
            Next
            Return ""
        End Function

        Private Shared Function ReadLines(ByVal path As String) As String()
            ' A missing file reads as no lines, so each reader falls through to its default value.
            If IO.File.Exists(path) Then Return IO.File.ReadAllLines(path)
            Return New String() {}
        End Function
    End Class

End Namespace
