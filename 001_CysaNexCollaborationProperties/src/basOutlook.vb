' Shared support code for an Outlook collaboration add-in: global settings, message text and
' wrapper collections used across the add-in, flag enums, and small helpers for keystroke
' filtering, numeric parsing, COM release, reading the build number and showing a modal message
' form. Option Compare Text makes every string comparison in this module case-insensitive.
Option Compare Text
Option Strict On
Option Explicit On 

Imports System.Runtime.InteropServices

Module basOutlook

#Region "Module Definitions"

    Private Const basOutlook_marker As String = "^*|basOutlook.bas,$Revision: 1 $,$Date: 4/27/13 6:09p $|"

#End Region
#Region "Global Variable Declarations/Definitions"

    Public g_strProgID, g_BrndNM, g_HstNm, g_SrvcPrvdr, g_OutlookUserName As String
    Public g_WrapperID, g_OutlookVersion As Integer
    ''' <summary>
    ''' Created once when the module is first used, so every caller shares these same collections.
    ''' </summary>
    Public g_colExplWrap As Collection = New Collection
    Public g_colInspWrap As Collection = New Collection

    Public Const g_MsgTtl As String = "Collaboration Addin for Outlook"
    Public Const g_DtSvd As String = "Message ID 7004 - Data has been saved. " & _
                                        "You must restart Outlook before these changes will take effect."

    Public Const g_DtNtSvd As String = "Message ID 7005 - Unable to save Collaboration Addin parameters."

    Public g_LogoImg, g_LogoLink, g_LogoTxt As String
    Public g_Cancel As Boolean
    Public g_ShowBtnTypGrp As Boolean
    Public g_ShowBtnAprncGrp As Boolean
    Public g_ShowCSPBtnGrp As Boolean
    Public g_ShowTextHyperLink1Grp As Boolean
    Public g_ShowTextHyperLink2Grp As Boolean

    Public Const vbChecked As Integer = 1
    Public Const vbUnchecked As Integer = 0

#End Region
    ''' <summary>
    ''' Apart from None, each value is a distinct power of two, so values can be combined with Or
    ''' and tested with And.
    ''' </summary>
    Public Enum Show
        None = 0
        Email = 1
        Appointment = 2
        Custom = 4
        ExplCstmMail = 16
        ExplCstmMeeting = 32
        ExplCstmNone = 64
        ExplCstm = 128
        ExplCstmAdmin = 256
    End Enum

    Public Enum OlVrsn
        OL2003 = 11
        OL2007 = 12
        OL2010 = 14
    End Enum
    Friend Enum enmIncludeGroup
        Group1 = 1
        Group2 = 2
        Group3 = 4
    End Enum

    ''' <summary>
    ''' Order matters: backspace (8) and tab (9) fall below 32 and are rejected first, then the last
    ''' rule allows them again; the double quote (34) stays rejected.
    ''' </summary>
    Public Function ValidChar(ByVal KeyAscii As Integer) As Boolean

        ValidChar = True
        If KeyAscii < 32 Or KeyAscii > 126 Then ValidChar = False 'ignore non-printable characters
        If KeyAscii = 34 Then ValidChar = False 'ignore double quote
        'allow ctrl-c, ctrl-v, ctrl-x, backspace, tab and ctrl-z
        If KeyAscii = 8 Or KeyAscii = 9 Or KeyAscii = 3 Or KeyAscii = 22 Or KeyAscii = 24 Or KeyAscii = 26 Then ValidChar = True
    End Function

    Public Function ComputerName() As String
        'Local Declarations
        Dim strComputerName As String

        strComputerName = SystemInformation.ComputerName 'get NetBIOS name
        Return strComputerName 'get Computer name
    End Function

    ''' <summary>
    ''' IsNumeric guards CInt, so "12" gives 12 and "abc" gives 0; "3.7" passes and CInt rounds it
    ''' to 4.
    ''' </summary>
    Public Function NumericOnly(ByVal ThisVariable As String) As Integer
        If IsNumeric(ThisVariable) Then
            NumericOnly = CInt(ThisVariable)
        Else
            NumericOnly = 0
        End If
    End Function

    Friend Sub ShwMsgMdl(ByVal ThsFrm As frmStUp)
        ThsFrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Nothing and non-COM objects are ignored; for a COM object, one reference on its runtime
    ''' wrapper is released.
    ''' </summary>
    Friend Sub ReleaseComObject(ByVal obj As Object)

        If obj IsNot Nothing Then
            If Marshal.IsComObject(obj) Then
                Marshal.ReleaseComObject(obj)
            End If
        End If
    End Sub

    Friend Function GetExecutingFileBuildVersion(Optional ByRef strVersion As String = "") As String
        'Local Declarations
        Dim asmCurrent As Reflection.Assembly
        Dim fvi As FileVersionInfo
        Dim strBuild As String
        Dim strArray() As String

        asmCurrent = Reflection.Assembly.GetExecutingAssembly
        fvi = FileVersionInfo.GetVersionInfo(asmCurrent.Location)
        strVersion = fvi.FileVersion
        strArray = strVersion.Split(CChar("."))
        strBuild = strArray(2)
        GetExecutingFileBuildVersion = strBuild

    End Function

    Public Sub MsgBoxMsg(ByVal Msg As String, ByVal MsgBoxStyle As Integer)

        Dim frm As New frmMsg

        frm.lblMsg.Text = Msg

        ' Only Critical selects the critical icon; any other style shows the information icon.
        If MsgBoxStyle = Microsoft.VisualBasic.MsgBoxStyle.Critical Then
            frm.pctrCrtcl.Visible = True
        Else
            frm.pctrInfrmtn.Visible = True
        End If

        frm.ShowDialog()
        frm.Close()
        frm.Dispose()
        'ShowDialog will block until the child form is unloaded.

    End Sub

#Region "Non-framework code..."

    'SetForegroundWindow copied from Windows 32-Bit API Declarations.txt
    'This text file is copied to TypeLib folder when "Visual Studio Tools for Microsft Office" is
    'installed to a PC
    Private Declare Function SetForegroundWindow Lib "USER32" (ByVal hwnd As Integer) As Integer
    Private Declare Function SetActiveWindow Lib "USER32" (ByRef hwnd As Integer) As Integer

    Friend Enum BtnTyp
        TextHyperlink
        Schedule
        WebDialogs
        CSP
        Setup
    End Enum

#End Region


End Module
