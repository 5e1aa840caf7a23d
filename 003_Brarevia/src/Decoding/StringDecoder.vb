Namespace Decoding
''' <summary>
''' Turns Base64 text back into a string by reading the decoded bytes as UTF-16 little-endian
''' (Encoding.Unicode).
''' </summary>
Friend Class StringDecoder

    Friend Shared Function DecodeBase64Unicode(ByVal encodedText As String) As String
        Dim bytes As Byte() = Convert.FromBase64String(encodedText)
        Dim decodedText As String = System.Text.Encoding.Unicode.GetString(bytes, 0, bytes.Length)
        Return decodedText
    End Function

End Class
End Namespace
