' Stand-in: the maker's decoder for the embedded payload is not part of these sources and is not
' rebuilt. It decodes nothing, so every read of EmbeddedPayload stops here.
Namespace AssemblyMetadata
    Friend Class ResourceDecoder
        Friend Shared Function DecodeWithFallback(value As Long, stream As System.IO.Stream) As Byte()
            Throw New System.NotSupportedException("The embedded payload and its decoder are not included in these sources.")
        End Function
    End Class
End Namespace
