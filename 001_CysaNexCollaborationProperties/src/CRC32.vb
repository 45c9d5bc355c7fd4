Option Strict On
Option Explicit On
''' <summary>
''' Standard CRC-32 (IEEE 802.3, reflected polynomial EDB88320, initial value and final XOR
''' FFFFFFFF) of a stream, read from its current position to the end. The callers keep the last
''' eight hex digits of the result, e.g. the bytes of "123456789" give CBF43926.
''' </summary>
Public Class CRC32
    Private ReadOnly crc32Table(255) As UInteger

    Public Sub New()
        Dim dwCrc As UInteger
        For i As Integer = 0 To 255
            dwCrc = CUInt(i)
            For j As Integer = 8 To 1 Step -1
                If (dwCrc And 1UI) = 1UI Then
                    dwCrc = (dwCrc >> 1) Xor &HEDB88320UI
                Else
                    dwCrc >>= 1
                End If
            Next
            crc32Table(i) = dwCrc
        Next
    End Sub

    Public Function GetCrc32(ByVal stream As System.IO.Stream) As Long
        Dim crc As UInteger = &HFFFFFFFFUI
        Dim buffer(4095) As Byte
        Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
        While count > 0
            For i As Integer = 0 To count - 1
                crc = (crc >> 8) Xor crc32Table(CInt((crc And &HFFUI) Xor buffer(i)))
            Next
            count = stream.Read(buffer, 0, buffer.Length)
        End While
        Return Not crc
    End Function
End Class
