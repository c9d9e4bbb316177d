' Stand-in for WMI's System.Management, which Mono lacks, with just the members that Main.vb
' calls. A query on Win32_PnPEntity lists one device per line of the text file named by the
' environment variable PNP_DEVICES, that line being its Caption; none when it is unset or missing.
Imports System.Collections.Generic
Imports System.IO

Namespace System.Management
    Public Class ManagementObjectSearcher
        Implements IDisposable
        Private ReadOnly query As String

        Public Sub New(ByVal queryString As String)
            query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim devices As New ManagementObjectCollection
            Dim listFile As String = Environment.GetEnvironmentVariable("PNP_DEVICES")
            If query.IndexOf("Win32_PnPEntity", StringComparison.OrdinalIgnoreCase) >= 0 AndAlso File.Exists(listFile) Then
                For Each caption As String In File.ReadAllLines(listFile)
                    devices.Add(New ManagementObject(caption))
                Next
            End If
            Return devices
        End Function

        ' Holds nothing to release; WMI's searcher is disposable.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
        Implements IDisposable

        ' Holds nothing to release; WMI's result collection is disposable.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly caption As String

        Friend Sub New(ByVal caption As String)
            Me.caption = caption
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                If propertyName = "Caption" Then Return caption
                Return Nothing
            End Get
        End Property
    End Class
End Namespace
