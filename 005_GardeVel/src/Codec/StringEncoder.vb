' Codec.StringEncoder: the library hides its own strings behind DecodeBase64Unicode. This body
' does NOT decode: the hidden strings stay hidden, so every call raises and the statement that
' needs the string stops there (under On Error Resume Next it is skipped).

Namespace Codec
Public Class StringEncoder

    ''' <summary>
    ''' Does not decode. Raises for every string it is given.
    ''' </summary>
    Public Shared Function DecodeBase64Unicode(ByVal Text As String) As String

        Throw New NotSupportedException("Hidden string not decoded.")

    End Function

End Class
End Namespace
