' The string table that these numbered lookups read is not part of this source. Each call raises
' an error saying so: no value is returned and nothing is decoded.
Public Module HiddenStringTable
    Friend Const HiddenStringTableMissing = "The string table is not part of this source."
    Public Function Sytavex_Net_Const(n)
        Throw New NotSupportedException(HiddenStringTableMissing)
    End Function
End Module
Public Class Base64Char
    Public Shared Function Chars(n)
        Throw New NotSupportedException(HiddenStringTableMissing)
    End Function
End Class
Namespace PnMKGULA0q94ZkrS0P
    Public Class APTJWwZjeTMNcYEseN
        Public Shared Function tHI38J5O5Q(n)
            Throw New NotSupportedException(HiddenStringTableMissing)
        End Function
        Public Shared Function Wir3A8vRSm(n)
            Throw New NotSupportedException(HiddenStringTableMissing)
        End Function
    End Class
End Namespace
