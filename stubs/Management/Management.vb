' Stand-in for System.Management (WMI), which Mono leaves unimplemented. It answers the one query
' ZenvozoAttiv.VerifAttiv makes, SELECT VolumeSerialNumber FROM Win32_LogicalDisk WHERE DeviceID='<drive>',
' with the id of the file system holding that drive (statvfs f_fsid, folded to 32 bits), as the
' eight hexadecimal digits Windows gives for a volume serial number.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace System.Management
    Public Class ManagementObjectSearcher
        Implements IDisposable
        Private ReadOnly query As String

        Public Sub New(queryString As String)
            query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim risultato As New ManagementObjectCollection
            Dim m As Match = Regex.Match(query, "^\s*SELECT\s+VolumeSerialNumber\s+FROM\s+Win32_LogicalDisk\s+WHERE\s+DeviceID\s*=\s*'([^']*)'\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New NotSupportedException("Query not supported by the stand-in: " & query)
            Dim drive As String = If(m.Groups(1).Value = "", "/", m.Groups(1).Value)
            Dim buf As IntPtr = Marshal.AllocHGlobal(512)
            Try
                If statvfs(drive, buf) = 0 Then
                    ' f_fsid follows eight unsigned longs (f_bsize … f_favail) in glibc's struct statvfs.
                    Dim fsid As Long = If(IntPtr.Size = 8, Marshal.ReadInt64(buf, 64), Marshal.ReadInt32(buf, 32))
                    Dim serial As UInteger = CUInt((fsid And &HFFFFFFFFL) Xor ((fsid >> 32) And &HFFFFFFFFL))
                    risultato.oggetti.Add(New ManagementObject("VolumeSerialNumber", serial.ToString("X8")))
                End If
            Finally
                Marshal.FreeHGlobal(buf)
            End Try
            Return risultato
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function statvfs(path As String, buf As IntPtr) As Integer
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements Collections.IEnumerable
        Friend ReadOnly oggetti As New Collections.Generic.List(Of ManagementObject)

        Public Function GetEnumerator() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return oggetti.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly nome As String
        Private ReadOnly valore As Object

        Friend Sub New(propertyName As String, value As Object)
            nome = propertyName
            valore = value
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                If Not String.Equals(propertyName, nome, StringComparison.OrdinalIgnoreCase) Then Throw New ArgumentException("Not found: " & propertyName)
                Return valore
            End Get
        End Property
    End Class
End Namespace
