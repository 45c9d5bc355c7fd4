Option Explicit On
Option Strict On

''' <summary>
''' Base64 decoding for the custom logo that the customization cookie carries (modCstmPrmtrs).
''' </summary>
Friend Class CBase64
    ''' <summary>The bytes the Base64 text stands for; text that is not Base64 raises FormatException.</summary>
    Friend Function Decode(ByVal Base64Txt As String) As Byte()
        Decode = Convert.FromBase64String(Base64Txt)
    End Function
End Class
