Namespace AssemblyMetadata
    Friend Class EmbeddedPayload
        Friend Shared ReadOnly Payload As Byte()
        Friend ReadOnly Offset As Integer

        ''' <summary>
        ''' Runs before any read, so the payload is decoded only once.
        ''' </summary>
        Shared Sub New()
            If Payload Is Nothing Then
                Dim resourceName As String = "RVpFRmlMRSU="
                Dim nameBytes As Byte() = System.Convert.FromBase64String(resourceName)
                resourceName = System.Text.Encoding.UTF8.GetString(nameBytes, 0, nameBytes.Length)
                Dim resourceStream As System.IO.Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName)
                Payload = ResourceDecoder.DecodeWithFallback(97L, resourceStream)
            End If
        End Sub

        ''' <summary>
        ''' Uses machine byte order, and the index must leave room for the whole value.
        ''' </summary>
        Friend Shared Function ReadInt32(index As Integer) As Integer
            Return System.BitConverter.ToInt32(Payload, index)
        End Function

        Friend Shared Function ReadInt64(index As Integer) As Long
            Return System.BitConverter.ToInt64(Payload, index)
        End Function

        Friend Shared Function ReadSingle(index As Integer) As Single
            Return System.BitConverter.ToSingle(Payload, index)
        End Function

        Friend Shared Function ReadDouble(index As Integer) As Double
            Return System.BitConverter.ToDouble(Payload, index)
        End Function

        Friend Shared Sub CopyPrefixedBlock(target As System.Array, index As Integer)
            Dim length As Integer = 0
            ' High bit clear means a one-byte length from 0 to 127.
            If (CInt(Payload(index)) And 128) = 0 Then
                length = Payload(index)
                index += 1
            ElseIf (CInt(Payload(index)) And 64) = 0 Then
                length = (CInt(Payload(index)) And -129) << 8
                length = length Or CInt(Payload(index + 1))
                index += 2
            Else
                ' Top bits 11 give a 29-bit length over four bytes.
                length = (CInt(Payload(index)) And -193) << 24
                length = length Or (CInt(Payload(index + 1)) << 16)
                length = length Or (CInt(Payload(index + 2)) << 8)
                length = length Or CInt(Payload(index + 3))
                index += 4
            End If
            If length < 1 Then
                Return
            End If
            ' The length is in bytes, so the target must be a primitive array holding at least
            ' that many.
            System.Buffer.BlockCopy(Payload, index, target, 0, length)
        End Sub
    End Class
End Namespace
