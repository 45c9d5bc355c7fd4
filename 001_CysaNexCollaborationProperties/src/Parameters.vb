Option Compare Text
#Const Parameters_bas = -1
Module Parameters

#If Parameters_bas Then
    Private Const Parameters_marker As String = "^*|mdlParameters.bas,$Revision: 1 $,$Date: 4/27/13 6:10p $|"
#End If

    ''' <summary>
    ''' Looks the text up with GetPrmtr, so a missing name passes a blank string to NumericOnly, and
    ''' the result is converted to Integer on return.
    ''' </summary>
    Function GetPrmtrInt(ByVal Prmtr As String) As Integer
        GetPrmtrInt = NumericOnly(GetPrmtr(Prmtr))
    End Function
    Function GetPrmtr(ByVal Prmtr As String, Optional ByRef MyStrng As String = "") As String 'Returns the Parameter in text

        'INPUTS: Prmtr = PARAMETER TO LOOK UP AND RETURN THE VALUE
        'RETURNS:  MyStrng = VALUE OF THE PARAMETER
        '                     BLANK IF NOT FOUND

        MyStrng = ""  'REINITIALIZE
        Dim intLoop As Integer
        ' Each column of PrmtrArray is one setting, with the name in row 1 and the value in row 2.
        ' The = test ignores case because of Option Compare Text, so "Port" matches "PORT". If a
        ' name repeats, the first matching column wins.
        For intLoop = 0 To UBound(ParametersINI.PrmtrArray, 2)
            If ParametersINI.PrmtrArray(1, intLoop) = Prmtr Then
                MyStrng = ParametersINI.PrmtrArray(2, intLoop)
                Exit For
            End If
        Next
        ' The caller also gets the value through the ByRef MyStrng argument, which stays blank
        ' when no name matched.
        Return MyStrng
    End Function
    Public Sub SetPrmtr(ByVal PrmNm As String, ByVal MyString As String) 'Sets the Parameter in text

        'INPUTS: PrmNm = PARAMETER TO LOOK UP
        '        MyString = VALUE TO STORE FOR THE PARAMETER
        Dim intLoop As Integer
        For intLoop = 0 To UBound(ParametersINI.PrmtrArray, 2)
            ' Only an existing name is updated, so an unknown name changes nothing and raises no
            ' error. The stored value is trimmed, so " 5 " becomes "5".
            If ParametersINI.PrmtrArray(1, intLoop) = PrmNm Then
                ParametersINI.PrmtrArray(2, intLoop) = Trim(MyString)
                Exit For
            End If
        Next
        Exit Sub
    End Sub
    Friend Function DeCryptButtons() As String 'Used for ParametersINI.CBButtonArray
        Dim intLoop2 As Integer
        Dim intLoop1 As Integer
        Dim decryStr1 As String
        Dim DeCryptLine As String
        Dim oCrypto As New cls_Crypto
        DeCryptLine = "" 'ini INIT
        ' Decrypts every cell of CBButtonArray in place, from index 0 in both dimensions. The
        ' returned string is never assigned after its initial blank.
        For intLoop2 = 0 To UBound(ParametersINI.CBButtonArray, 2)   'Used for lines
            For intLoop1 = 0 To UBound(ParametersINI.CBButtonArray, 1) 'Used for from right to left section
                decryStr1 = ParametersINI.CBButtonArray(intLoop1, intLoop2)
                ParametersINI.CBButtonArray(intLoop1, intLoop2) = oCrypto.Decrypt(decryStr1)
            Next
        Next
        oCrypto = Nothing
        Return DeCryptLine
    End Function
    Friend Sub DeCryptPrmtrs() 'Used for ParametersINI.PrmtrArray
        Dim intLoop2 As Integer
        Dim intLoop1 As Integer
        Dim decryStr1 As String
        Dim oCrypto As New cls_Crypto
        For intLoop2 = 0 To UBound(ParametersINI.PrmtrArray, 2) 'Used for lines
            ' The loop starts at index 1, so row 0 of each column is left as it is while names and
            ' values are decrypted. Names must be plain text for GetPrmtr's comparison to match.
            For intLoop1 = 1 To UBound(ParametersINI.PrmtrArray, 1) 'Used for from right to left section
                decryStr1 = ParametersINI.PrmtrArray(intLoop1, intLoop2)
                ParametersINI.PrmtrArray(intLoop1, intLoop2) = oCrypto.Decrypt(decryStr1)
            Next
        Next
        oCrypto = Nothing
    End Sub
    Friend Sub CryptButtons()
        Dim intLoop2 As Integer
        Dim intLoop1 As Integer
        Dim encryStr1 As String
        Dim oCrypto As New cls_Crypto
        For intLoop2 = 0 To UBound(ParametersINI.CBButtonArray, 2)   'Used for lines
            For intLoop1 = 0 To UBound(ParametersINI.CBButtonArray, 1) 'Used for from right to left section
                encryStr1 = ParametersINI.CBButtonArray(intLoop1, intLoop2)
                ' Replaces each cell with its encrypted form, passing 10 to Crypt, over the same
                ' cells that DeCryptButtons reverses.
                ParametersINI.CBButtonArray(intLoop1, intLoop2) = oCrypto.Crypt(encryStr1, 10)
            Next
        Next
        oCrypto = Nothing
    End Sub
    Friend Sub CryptPrmtrs()
        Dim intLoop2 As Integer
        Dim intLoop1 As Integer
        Dim encryStr1 As String
        Dim oCrypto As New cls_Crypto
        For intLoop2 = 0 To UBound(ParametersINI.PrmtrArray, 2) 'Used for lines
            ' Skips row 0 just as DeCryptPrmtrs does, so both cover the same cells. Changing one
            ' range without the other would leave cells mismatched.
            For intLoop1 = 1 To UBound(ParametersINI.PrmtrArray, 1) 'Used for from right to left section
                encryStr1 = ParametersINI.PrmtrArray(intLoop1, intLoop2)
                ParametersINI.PrmtrArray(intLoop1, intLoop2) = oCrypto.Crypt(encryStr1, 10)
            Next
        Next
        oCrypto = Nothing
    End Sub
End Module
