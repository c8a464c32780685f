' Stand-in for WMI (System.Management), which is a Windows service: Mono's searcher throws
' NotImplementedException. It answers the one query the forms make, Win32_DiskDrive, from this
' machine's disks under /sys/block, each with its MBR disk signature where the device can be read.
Namespace Global.System.Management
    Public Class ManagementObjectSearcher
        Private ReadOnly mstr_query As String

        Public Sub New(ByVal queryString As String)
            mstr_query = queryString
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            If Not mstr_query.Trim.Equals("SELECT * FROM Win32_DiskDrive", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException(mstr_query)
            End If
            Dim disks As New List(Of ManagementObject)
            If Not IO.Directory.Exists("/sys/block") Then Return disks
            Dim names As New List(Of String)
            For Each lstr_dir As String In IO.Directory.GetDirectories("/sys/block")
                Dim lstr_name As String = IO.Path.GetFileName(lstr_dir)
                If Not (lstr_name.StartsWith("loop") Or lstr_name.StartsWith("ram") Or lstr_name.StartsWith("zram")) Then names.Add(lstr_name)
            Next
            names.Sort()
            For Each lstr_name As String In names
                disks.Add(New ManagementObject("signature", Signature("/dev/" & lstr_name)))
            Next
            Return disks
        End Function

        ''' <summary>The four bytes at offset 440 of the device, or Nothing where it cannot be read.</summary>
        Private Shared Function Signature(ByVal device As String) As Object
            Try
                Using fs As New IO.FileStream(device, IO.FileMode.Open, IO.FileAccess.Read)
                    Dim bytes(3) As Byte
                    fs.Seek(440, IO.SeekOrigin.Begin)
                    If fs.Read(bytes, 0, 4) < 4 Then Return Nothing
                    Return BitConverter.ToUInt32(bytes, 0)
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly mdic_properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal propertyName As String, ByVal value As Object)
            mdic_properties(propertyName) = value
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return mdic_properties(propertyName)
            End Get
        End Property
    End Class
End Namespace
