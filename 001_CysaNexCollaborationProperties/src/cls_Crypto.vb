Option Strict On
Option Explicit On 

Class cls_Crypto

#Region "Module Definitions"

    Private Const cls_Crypto_marker As String = "^*|cls_Crypto.cls,$Revision: 1 $,$Date: 4/27/13 6:09p $|"

#End Region

    Friend Function Decrypt(ByVal Value As String) As String
        'Local Declarations
        Dim SeedCtr, CalcSeed As Int32
        Dim strTestSeed, NewString As String

        strTestSeed = ""
        Decrypt = ""
        If Len(Value) < 20 Then Exit Function
        On Error GoTo ParseError
        'Parse out the seed
        SeedCtr = 1
        Do
            strTestSeed = Chr(CShort("&H" & Mid(Value, SeedCtr, 2)))
            If IsNumeric(strTestSeed) Then Exit Do
            SeedCtr = SeedCtr + 2
            If SeedCtr > 19 Then Exit Do
        Loop
        If Not IsNumeric(strTestSeed) Then
            'If seed not found do a quick exit
        Else
            CalcSeed = CInt(strTestSeed)
            NewString = ""
            For SeedCtr = 21 To Len(Value) Step 2
                NewString += Chr(CShort("&H" & Mid(Value, SeedCtr, 2)) + CalcSeed)
                If CalcSeed = 0 Then CalcSeed = CInt(strTestSeed) Else CalcSeed = CalcSeed - 1
            Next
            Return Trim(NewString)
        End If
        Exit Function
ParseError:
        Exit Function

    End Function

    Friend Function Crypt(ByVal Value As String, Optional ByVal Seed As Integer = 10) As String
        Dim TempStr1, TempStr2, SendStr As String
        Dim TempInt1, CalcSeed As Integer

        If Seed <> 10 Then
            CalcSeed = Seed Mod 10          'Adjust seed to 0 thru 9
        Else
            CalcSeed = CInt(Rnd() * 10)     'Select random encryptor value
        End If
        If CalcSeed = 10 Then CalcSeed = 9  'Round off to 9
        If IsNumeric(Value) Then Value = Value
        Dim TempInt2 As Integer
        TempStr1 = ""
        'Step thru each character from 1 (left) to length
        '  of string. For each character, apply CalcSeed
        '  to original ASCII value then convert to hex string.
        '  Pad hex string with zero as needed then add to
        '  temporary string.
        TempInt2 = CalcSeed
        For TempInt1 = 1 To Len(Value)
            TempStr2 = Hex(Asc(Mid(Value, TempInt1, 1)) - TempInt2)
            If Len(TempStr2) = 1 Then TempStr2 = "0" & TempStr2
            TempStr1 = TempStr1 & TempStr2
            If TempInt2 = 0 Then TempInt2 = CalcSeed Else TempInt2 = TempInt2 - 1
        Next
        'Now add 9 random hex values to start of string
        '  These values also created using CalcSeed. Number
        '  is derived by applying CalcSeed to ASCII value
        '  of colon and resulting value converted to hex string.
        '  Add to temporary string.
        For TempInt1 = 1 To 9
            TempStr1 = Hex(58 + (TempInt2 * TempInt2)) & TempStr1
            If TempInt2 = 0 Then TempInt2 = CalcSeed Else TempInt2 = TempInt2 - 1
        Next
        ' Insert 3 digit seed value (calculated by
        '   applying CalcSeed to ASCII value of 0 then covert
        '   to hex string) into temporary string (as second and
        '   third characters.
        SendStr = Left(TempStr1, (CalcSeed * 2)) & _
        Hex(Asc(CStr(CalcSeed))) & Mid(TempStr1, (CalcSeed * 2) + 1)
        Crypt = SendStr
        Exit Function

    End Function

End Class
