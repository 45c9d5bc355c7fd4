Option Compare Text
Option Explicit On

Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Windows.Forms

'''<remarks>This module updates the system registry</remarks>
Module modCollabReg
    Private Const modCollabReg_marker As String = _
        "^*|modCollabReg.bas,$Revision: 5 $,$Date: 1/01/12 3:16p $|"

    Public Enum Rtn
        KeyIndx = 0
        CspNmIndx = 1
        StmIDIndx = 2
        LogoCRCIndx = 3
        RsltIndx = 4
        AltLogoLcns = 5
    End Enum

    ''' <summary>
    ''' Returns 2 when the two logo checksum parameters match and 0 otherwise. All values are read
    ''' by name through Parameters.GetPrmtr, and only LogoCRC and LcnsdLogoCRC decide the result.
    ''' </summary>
    Public Function IsRegistered(Optional ByVal RgstrBtn As Boolean = False) As Integer
        Dim AnlLcns As String
        Dim sRtn As String
        Dim vOut() As String
        Dim LogoCRC As String = ""
        Dim iRet As Integer
        Dim SystemId As String = ""
        Dim LcnsExprtDt As String
        Dim AltLogoLcns As String
        Dim CspNm As String
        Dim CrntLogoCRC As String
        Dim LcnsdLogoCRC As String

        AnlLcns = ""
        LcnsExprtDt = ""
        AltLogoLcns = ""
        CspNm = ""
        iRet = 0

        Call Parameters.GetPrmtr("SystemId", SystemId)
        Call Parameters.GetPrmtr("LcnsExprtnDt", LcnsExprtDt)
        Call Parameters.GetPrmtr("AnlLcns", AnlLcns)
        Call Parameters.GetPrmtr("CSPName", CspNm)

        ' Both variables get a definite string before the lookups, so the comparison below has two
        ' strings to compare.
        CrntLogoCRC = ""
        LcnsdLogoCRC = ""

        Call Parameters.GetPrmtr("LogoCRC", CrntLogoCRC)
        Call Parameters.GetPrmtr("LcnsdLogoCRC", LcnsdLogoCRC)

        ' Under Option Compare Text this = ignores case, so values that differ only in letter case
        ' count as a match. The function then returns 2 without any message.
        If CrntLogoCRC = LcnsdLogoCRC Then
            iRet = 2

            Return iRet

        End If

        ' Reached only on a mismatch: a warning with MsgBoxStyle.Critical goes to MsgBoxMsg, and
        ' then 0 is returned.
        MsgBoxMsg("The logo is not registered with RENRAVEL Technologies." & vbNewLine & _
            "The addin will run in Unregistered mode", MsgBoxStyle.Critical)

        Return iRet
    End Function

    Public Function Register() As Boolean
        Dim iRet As Boolean = False

        Return iRet

    End Function
End Module
