' Stand-in for the outside checksum.dll, which cannot be had: the class PesComplete.CRC32 with the
' one member that the checksum form calls. The CRC-32 itself is computed by the package Crc32.NET.
Public Class CRC32

    ' The standard CRC-32 (as zlib computes it) of the stream's bytes from its position to its end.
    Public Function GetCrc32(ByVal stream As System.IO.Stream) As Integer
        Dim buffer(8191) As Byte
        Dim crc As UInteger = 0
        Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
        While count > 0
            crc = Force.Crc32.Crc32Algorithm.Append(crc, buffer, 0, count)
            count = stream.Read(buffer, 0, buffer.Length)
        End While
        Return System.BitConverter.ToInt32(System.BitConverter.GetBytes(crc), 0)
    End Function
End Class
