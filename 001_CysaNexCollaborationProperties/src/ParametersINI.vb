Option Compare Text
Option Explicit On
Option Strict On

Imports System.IO
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem

Module ParametersINI
    Private Const ParametersINI_marker As String = "^*|mdlParametersINI.bas,$Revision: 1 $,$Date: 4/27/13 6:10p $|"

    ''' <summary>
    ''' Button layouts: the first index is the field (rows 0 to 23, named by the CBB_INDX_ and
    ''' CBBIndx constants) and the second is the button (columns 0 to 4). Each column is saved as
    ''' one "|"-joined string under the keys "Button 1" to "Button 5".
    ''' </summary>
    Public CBButtonArray(23, 4) As String ' configuration button array
    ''' <summary>
    ''' Named parameters: the first index picks Id, name or memo (PrmIndxId, PrmIndxNm, PrmIndxMemo)
    ''' and the second is the parameter number from 0 to g_MxmPrmtr. All 126 columns are saved
    ''' together as one "|"-joined string under the key "Parameters".
    ''' </summary>
    Public PrmtrArray(2, 125) As String
    Private Enum PrflBtnSelection
        Standard = 0
        Profile = 1
        UserChoice = 2
    End Enum
    ''' <summary>
    ''' UpdateNewVersion stores BtnStyle.Standard as "0" in a button's CBB_INDX_STYLE field when
    ''' that field is empty.
    ''' </summary>
    Public Enum BtnStyle
        Standard = 0
        Profile = 1
    End Enum
    Public Enum ShowProfileChkBx
        DontShow = 0
        Show = 1
    End Enum
    ''' <summary>
    ''' Row numbers into CBButtonArray. Their order also fixes each field's position in the saved
    ''' "|"-separated button string, so renumbering them misreads button data that has already been
    ''' saved.
    ''' </summary>
    Public Const CBB_INDX_CPTN As Integer = 0
    Public Const CBB_INDX_TLTP As Integer = 1
    Public Const CBB_INDX_L1_TXT_BFR As Integer = 2
    Public Const CBB_INDX_L1_DO_URL As Integer = 3
    Public Const CBB_INDX_L1_URL_ADRS As Integer = 4
    Public Const CBB_INDX_L1_TXT_TO_DSPLY As Integer = 5
    Public Const CBB_INDX_L1_TXT_AFTR As Integer = 6
    Public Const CBB_INDX_L2_TXT_BFR As Integer = 7
    Public Const CBB_INDX_L2_DO_URL As Integer = 8
    Public Const CBB_INDX_L2_URL_ADRS As Integer = 9
    Public Const CBB_INDX_L2_TXT_TO_DSPLY As Integer = 10
    Public Const CBB_INDX_L2_TXT_AFTR As Integer = 11
    Public Const CBB_INDX_SHW_BTN As Integer = 12
    Public Const CBB_INDX_TYP As Integer = 13
    Public Const CBB_INDX_L1_PSTN As Integer = 14
    Public Const CBB_INDX_L1_FNT_SZ As Integer = 15
    Public Const CBB_INDX_L2_PSTN As Integer = 16
    Public Const CBB_INDX_L2_FNT_SZ As Integer = 17
    Public Const CBBIndxPrtcpntCd As Integer = 18
    Public Const CBBIndxApntmntLctn As Integer = 19
    Public Const CBBIndxSlctTyp As Integer = 20
    Public Const CBBIndxEdtCptnTltp As Integer = 21
    Public Const CBBIndxCspCstmID As Integer = 22
    Public Const CBB_INDX_STYLE As Integer = 23

    ''' <summary>
    ''' These match the declared upper bounds of CBButtonArray: 23 for the field row and 4 for the
    ''' button column.
    ''' </summary>
    Public Const g_MAX_BTN_PRMTRS As Integer = 23
    Public Const g_MAX_BTN_INDX As Integer = 4
    ''' <summary>
    ''' Row numbers into PrmtrArray. A column is saved in this order, as Id, name, memo.
    ''' </summary>
    Public Const PrmIndxId As Integer = 0
    Public Const PrmIndxNm As Integer = 1
    Public Const PrmIndxMemo As Integer = 2
    ''' <summary>
    ''' The last parameter column. InsrtPrmtrArray and AddPrmtrs fill up to and including this
    ''' column, so it must equal the second bound of PrmtrArray.
    ''' </summary>
    Public Const g_MxmPrmtr As Integer = 125

    Private Declare Function SHGetFolderPath Lib "shell32.dll" Alias "SHGetFolderPathA" _
                     (ByVal hwndOwner As Int32, _
                      ByVal nFolder As Int32, _
                      ByVal hToken As Int32, _
                      ByVal dwFlags As Int32, _
                      ByVal lpszPath As String) As Int32

    Private Const CSIDL_APPDATA As Int32 = &H1A 'typically C:\Documents and Settings\All Users\Application Data
    Private Const CSIDL_COMMON_APPDATA As Int32 = &H23 'typically C:\Documents and Settings\All Users\Application Data

    Private Const SHGFP_TYPE_CURRENT As Int32 = &H0 ' retrieve current folder path (for whatever user is currently logged in)
    Private Const SHGFP_TYPE_DEFAULT As Int32 = &H1 ' retireve the path for the default user of the current system (new user accounts)

    ''' <summary>
    ''' Stays empty until GetIniFilePath fills it. ReadData uses the empty value as its cue to
    ''' resolve the path.
    ''' </summary>
    Public g_IniFileName As String = ""
    Public g_DataFolder As String = ""

    ''' <summary>
    ''' The ANSI entry points are used. With a Declare, a ByVal String lets the API write into the
    ''' Space$ buffer that GetSettingStr allocates, and it returns the count of characters copied.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" _
                     Alias "GetPrivateProfileStringA" _
                     (ByVal SectionName As String, _
                     ByVal KeyName As String, _
                     ByVal DefaultValue As String, _
                     ByVal ReturnedString As String, _
                     ByVal StringSize As Int32, _
                     ByVal FileName As String) As Int32

    Private Declare Function WritePrivateProfileString Lib "kernel32" _
                        Alias "WritePrivateProfileStringA" _
                        (ByVal SectionName As String, _
                        ByVal KeyName As String, _
                        ByVal KeyValue As String, _
                        ByVal FileName As String) As Int32

    ''' <summary>
    ''' Joins every parameter column, field by field, into one string and writes it under the single
    ''' "Parameters" key. A column whose Id is "5", name "X" and memo "Y" adds "5|X|Y|". With 126
    ''' columns of 3 fields, the string holds 378 "|"-terminated fields. The values are written as
    ''' they stand in the array, so callers encrypt first and decrypt after. The function always
    ''' returns True.
    ''' </summary>
    Private Function UpdatePrmtrs() As Boolean
        Dim lColCntr As Integer
        Dim lRowCntr As Integer
        Dim sThisSetting As String = ""
        Const LBOUND As Integer = 0

        For lColCntr = LBOUND To UBound(PrmtrArray, 2)
            For lRowCntr = LBOUND To UBound(PrmtrArray, 1) ' to include zero-level
                ' Each field is trimmed before joining. A value that contains "|" would shift
                ' every later field when InsrtPrmtrArray reads the string back.
                sThisSetting = sThisSetting & Trim(PrmtrArray(lRowCntr, lColCntr)) & "|"
            Next
        Next
        SaveSettingStr("Customizations", "Parameters", sThisSetting, g_IniFileName)
        UpdatePrmtrs = True
    End Function

    ''' <summary>
    ''' Writes each button column as its own "|"-joined string of 24 trimmed fields, under the key
    ''' "Button n" where n is the column plus 1. Like UpdatePrmtrs, it writes whatever the array
    ''' holds and always returns True.
    ''' </summary>
    Private Function UpdateButtons() As Boolean
        Dim lRowCntr As Integer
        Dim lColCntr As Integer
        Dim sThisSetting As String
        Const LBOUND As Integer = 0

        For lColCntr = LBOUND To UBound(CBButtonArray, 2)
            ' Reset for each button so that every key holds only its own column.
            sThisSetting = ""
            For lRowCntr = LBOUND To UBound(CBButtonArray, 1) ' to include zero-level
                sThisSetting = sThisSetting & Trim(CBButtonArray(lRowCntr, lColCntr)) & "|"
            Next
            ' A button whose joined string is 336 characters or shorter is not written at all, and
            ' the key already in the file keeps its old value. Twenty-four empty fields give only
            ' 24 characters ("||||..."), so a blank button is never saved.
            If Len(sThisSetting) > 336 Then ' just making sure...
                SaveSettingStr("Customizations", "Button " & CStr(lColCntr + 1), sThisSetting, g_IniFileName)
            End If
        Next
        UpdateButtons = True
    End Function

    ''' <summary>
    ''' Encrypts both arrays in place, writes them, then decrypts them so that the in-memory copies
    ''' return to plain values for the rest of the add-in. Both writers return True unconditionally,
    ''' so the decrypt steps are always reached.
    ''' </summary>
    Public Function UpdateData() As Boolean
        UpdateData = False
        CryptButtons()
        CryptPrmtrs() ' don't want to read these every time...this has to happen every time...
        If Not UpdateButtons() Then Exit Function
        If Not UpdatePrmtrs() Then Exit Function
        DeCryptButtons()
        DeCryptPrmtrs()
        UpdateData = True
    End Function

    ''' <summary>
    ''' Loads the five button keys into columns 0 to 4 and always returns True. A missing key comes
    ''' back as "", and InsrtBtnArray then leaves that column as it was.
    ''' </summary>
    Private Function ReadButtons() As Boolean
        Dim sThisSetting As String

        ReadButtons = True
        sThisSetting = GetSettingStr("Customizations", "Button 1", "", g_IniFileName)
        Call InsrtBtnArray(0, sThisSetting)
        sThisSetting = GetSettingStr("Customizations", "Button 2", "", g_IniFileName)
        Call InsrtBtnArray(1, sThisSetting)
        sThisSetting = GetSettingStr("Customizations", "Button 3", "", g_IniFileName)
        Call InsrtBtnArray(2, sThisSetting)
        sThisSetting = GetSettingStr("Customizations", "Button 4", "", g_IniFileName)
        Call InsrtBtnArray(3, sThisSetting)
        sThisSetting = GetSettingStr("Customizations", "Button 5", "", g_IniFileName)
        Call InsrtBtnArray(4, sThisSetting)
        Return (ReadButtons)
    End Function

    ''' <summary>
    ''' Returns False when the "Parameters" key is missing or empty, which makes ReadData fail.
    ''' Otherwise the stored string is parsed into PrmtrArray.
    ''' </summary>
    Private Function ReadPrmtrs() As Boolean
        Dim sThisSetting As String

        ReadPrmtrs = True
        sThisSetting = GetSettingStr("Customizations", "Parameters", "", g_IniFileName)
        If sThisSetting = "" Then
            ReadPrmtrs = False
        Else
            Call InsrtPrmtrArray(sThisSetting)
        End If
        Return (ReadPrmtrs)
    End Function

    ''' <summary>
    ''' Resolves the settings file path once, then loads the buttons and the parameters. It fails if
    ''' the file does not exist or holds no parameters. The arrays receive the strings as stored,
    ''' and nothing in this method decrypts them.
    ''' </summary>
    Public Function ReadData() As Boolean
        ReadData = False
        If g_IniFileName = "" Then
            If Not GetIniFilePath() Then Exit Function
        End If

        If Not ReadButtons() Then Exit Function
        If Not ReadPrmtrs() Then Exit Function

        ReadData = True

    End Function

    ''' <summary>
    ''' Splits one saved button string into column BtnIndx, field by field. lColCntr walks the field
    ''' rows, lRowCntr holds the position of the next "|", and lNwPstn is where the current field
    ''' starts.
    ''' </summary>
    Private Sub InsrtBtnArray(ByVal BtnIndx As Integer, ByVal ThisString As String)
        Dim lColCntr As Integer
        Dim lRowCntr As Integer
        Dim lLth As Integer
        Dim lNwPstn As Integer
        Const ADJST As Integer = 0


        ' An absent key leaves the button's previous values untouched.
        If ThisString = "" Then Exit Sub
        lNwPstn = 1
        For lColCntr = 0 To UBound(CBButtonArray, 1)
            lRowCntr = InStr(lNwPstn, ThisString, "|") - ADJST
            lLth = lRowCntr - lNwPstn
            ' Stops at the first empty field, or when no "|" remains, since InStr then gives 0 and
            ' the length turns negative. From "Cap|Tip||..." only fields 0 and 1 are set, and
            ' fields 2 to 23 keep whatever they held before.
            If lLth <= 0 Then Exit For
            CBButtonArray(lColCntr, BtnIndx) = Trim(Mid(ThisString, lNwPstn, lLth))
            lNwPstn = lRowCntr + 1
        Next

    End Sub
    ''' <summary>
    ''' Parses the joined parameter string three fields per column. Unlike the button parser, it
    ''' does not stop at an empty field: Mid with a length of 0 yields "". If the string runs out
    ''' before the last column, the missing columns are filled with defaults and saved back.
    ''' </summary>
    Private Sub InsrtPrmtrArray(ByVal ThisString As String)
        Dim lColCntr As Integer
        Dim lRowCntr As Integer
        Dim lLth As Integer
        Dim lNwPstn As Integer
        Dim lCnt As Integer
        Const ADJST As Integer = 0

        lNwPstn = 1
        For lColCntr = 0 To g_MxmPrmtr
            For lCnt = LBound(PrmtrArray, 1) To UBound(PrmtrArray, 1) ' to include zero-level
                lRowCntr = InStr(lNwPstn, ThisString, "|") - ADJST
                lLth = lRowCntr - lNwPstn
                ' Only row 0 matches, because lCnt runs from 0 to 2. The Id is rebuilt from the
                ' column number rather than taken from the file, but its field is still consumed
                ' so that the name and memo stay aligned.
                If lCnt Mod 3 = 0 Then ' is this the prompt (zero-level)?

                    PrmtrArray(lCnt, lColCntr) = CStr(lColCntr)
                Else
                    PrmtrArray(lCnt, lColCntr) = Trim(Mid(ThisString, lNwPstn, lLth))
                End If
                ' Moves past the "|" so that the next field starts just after it.
                lNwPstn = lRowCntr + 1
            Next
            ' Nothing is left after this column, so the file holds fewer columns than g_MxmPrmtr.
            ' For a string that ends after column 99, this calls AddPrmtrs(100, 125) to create
            ' columns 100 to 125.
            If Len(Mid(ThisString, lNwPstn, 1)) <= 0 And lColCntr < g_MxmPrmtr Then
                ' Decrypts so that the defaults sit among plain values, then encrypts again before
                ' UpdatePrmtrs writes. This mirrors the order used in UpdateData.
                DeCryptPrmtrs()
                AddPrmtrs(lColCntr + 1, g_MxmPrmtr)
                CryptPrmtrs()
                UpdatePrmtrs()
                Exit For
            End If
        Next


    End Sub

    ' Retrieves the path to the configuration file
    Public Function GetIniFilePath() As Boolean
        GetIniFilePath = False



        'New code 10/16/2012 to support changes caused by UAC
        'get the current users application data folder, which we'll use to pull/push our configurations
        g_DataFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Collaboration Addin"

        ' Both globals are set even when the file is missing, so later writes and GetCstmINIFl
        ' still target the per-user folder under the roaming application data folder.
        g_IniFileName = g_DataFolder & "\JCSOAdIn.ini"

        ' Verify the INI file path 

        If My.Computer.FileSystem.FileExists(g_IniFileName) = True Then
            ' The result only reports whether the file exists. It does not check that the file can
            ' be read.
            GetIniFilePath = True
        Else
            GetIniFilePath = False
            Exit Function
        End If


    End Function



    ''' <summary>
    ''' Reads one key from the given file. If the key is absent, DefaultValue is returned. If an
    ''' exception occurs, a message box is shown and "" is returned.
    ''' </summary>
    Public Function GetSettingStr(ByVal Section As String, ByVal KeyName As String, ByVal DefaultValue As String, ByVal ThisINIFile As String) As String
        Dim NewSize As Integer
        Dim ReturnData As String
        Dim lCntr As Integer = 1

        Try
            ' The buffer starts at 8192 characters and the first pass does not grow it, because
            ' lCntr is still 1. Setting NewSize to the length minus 1 makes the loop body run at
            ' least once.
            ReturnData = Space$(8192) ' Start at 8K
            NewSize = Len(ReturnData) - 1

            ' GetPrivateProfileString returns the buffer size minus 1 when the value was cut
            ' short, so the loop grows the buffer by 8192 characters and tries again. For a
            ' 10,000-character value, the first call returns 8191 and the second, with 16384
            ' characters, returns 10000 and ends the loop.
            Do While NewSize = (Len(ReturnData) - 1)
                ReturnData = Space$(8192 * lCntr)
                NewSize = GetPrivateProfileString(Section, KeyName, DefaultValue, ReturnData, _
                Len(ReturnData), ThisINIFile)
                lCntr = lCntr + 1
                ' The buffer is capped at 144 × 8192 = 1,179,648 characters. Past that, whatever
                ' fits is kept.
                If lCntr > 144 Then
                    '10/16/2012 - breaks a loop to prevent an infinite loop in case of any deep vulnerabilities
                    Exit Do
                End If
            Loop

            ' The API ends the text with a null character, and everything from there on is the
            ' padding left by Space$.
            GetSettingStr = Left$(ReturnData, InStr(ReturnData, Chr(0)) - 1)

        Catch ex2 As Exception

            GetSettingStr = ""
            ' Prefers the message two levels down the InnerException chain when one exists.
            ' Otherwise it shows the exception's own message.
            If ex2.InnerException Is Nothing OrElse ex2.InnerException.InnerException Is Nothing OrElse ex2.InnerException.InnerException.Message Is Nothing Then
                MsgBoxMsg("Message ID 0022 - Failed loading the Configuration File: " + ex2.Message, vbCritical)
            Else
                MsgBoxMsg("Message ID 0022 Failed loading the Configuration File: " + ex2.InnerException.InnerException.Message, vbCritical)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Writes Setting under Section and KeyName, and the API creates the section and the key when
    ''' they are absent. The returned count is stored but never examined.
    ''' </summary>
    Public Sub SaveSettingStr(ByVal Section As String, ByVal KeyName As String, ByVal Setting As String, ByVal ThisINIFile As String)
        Dim BytesWritten As Integer

        BytesWritten = WritePrivateProfileString(Section, KeyName, Setting, ThisINIFile)
    End Sub


    ''' <summary>
    ''' Upgrades settings whose Version has a major number below 9, then gives every button without
    ''' a style the Standard style. Both arrays are then written with the same encrypt, write,
    ''' decrypt order that UpdateData uses. The method expects plain values in the arrays, and it
    ''' expects a Version that contains a dot and a numeric show-button and type field in every
    ''' button.
    ''' </summary>
    Public Sub UpdateNewVersion()
        Dim lCntr As Integer
        Dim strMjrVrsn As String
        Dim strVersion As String = ""

        Call GetPrmtr("Version", strVersion) ' get first for storage of collaboration data
        ' Takes the text before the first dot, so "8.2.1" gives "8". A Version with no dot makes
        ' Left receive -1 and throw.
        strMjrVrsn = Left$(strVersion, InStr(strVersion, ".") - 1)
        If CInt(strMjrVrsn) < 9 Then
            ' Columns 38 and 39 are renamed and reset to their default memos only when their names
            ' differ, so settings already carrying these names keep their memos.
            If PrmtrArray(PrmIndxNm, 38) <> "CstmTbLbl" Then ' fix the bug from the prior release
                PrmtrArray(PrmIndxNm, 38) = "CstmTbLbl" ' fix the bug from the prior release
                PrmtrArray(PrmIndxMemo, 38) = "Collaboration" ' fix the bug from the prior release
            End If

            If PrmtrArray(PrmIndxNm, 39) <> "CstmGrpLbl" Then ' Ad new parameter values
                PrmtrArray(PrmIndxNm, 39) = "CstmGrpLbl"
                PrmtrArray(PrmIndxMemo, 39) = "Setup"
            End If

            ' Remaps each button's CBB_INDX_SHW_BTN code, with the new value depending on
            ' CBB_INDX_TYP. Code 1 becomes 3 unless the type is 1. Code 2 always becomes 1. Code 3
            ' becomes 2 unless the type is 1. Any other code is left alone.
            For lCntr = 0 To UBound(CBButtonArray, 2)
                Select Case CInt(CBButtonArray(CBB_INDX_SHW_BTN, lCntr))
                    Case 1
                        If CInt(CBButtonArray(CBB_INDX_TYP, lCntr)) <> BtnTyp.Schedule Then
                            CBButtonArray(CBB_INDX_SHW_BTN, lCntr) = "3"
                        Else
                            CBButtonArray(CBB_INDX_SHW_BTN, lCntr) = "1"
                        End If
                    Case 2
                        CBButtonArray(CBB_INDX_SHW_BTN, lCntr) = "1"
                    Case 3
                        If CInt(CBButtonArray(CBB_INDX_TYP, lCntr)) <> BtnTyp.Schedule Then
                            CBButtonArray(CBB_INDX_SHW_BTN, lCntr) = "2"
                        End If
                End Select
            Next
            ' Replaces only the first character with "9", so "8.2.1" becomes "9.2.1". A major
            ' number of two or more digits never reaches this line, because it is at least 9.
            strVersion = "9" & Right(strVersion, Len(strVersion) - 1)
            SetPrmtr("Version", strVersion)

        End If

        ' Runs for every version, so buttons saved before the style field existed get "0", the
        ' value of BtnStyle.Standard.
        For lCntr = 0 To UBound(CBButtonArray, 2)
            If CBButtonArray(CBB_INDX_STYLE, lCntr) = "" Then CBButtonArray(CBB_INDX_STYLE, lCntr) = CStr(BtnStyle.Standard)
        Next
        CryptPrmtrs()
        CryptButtons()
        UpdatePrmtrs()
        UpdateButtons()
        DeCryptPrmtrs()
        DeCryptButtons()
    End Sub

    ''' <summary>
    ''' Forces four fixed entries (columns 6, 17, 18 and 14, the last by memo only), then writes the
    ''' Id, name and default memo for each column from StrtPrmtr to MxmPrmtr. Columns below 22 have
    ''' no Case, so a start below 22 leaves those columns as they are. The Do loop runs once even
    ''' when StrtPrmtr is greater than MxmPrmtr.
    ''' </summary>
    Public Sub AddPrmtrs(ByVal StrtPrmtr As Integer, ByVal MxmPrmtr As Integer)
        Dim lCntr As Integer

        ' These fixed entries are checked on every call, whatever StrtPrmtr is. The button-index
        ' constants are used here as plain column numbers: 17 for CBB_INDX_L2_FNT_SZ, 18 for
        ' CBBIndxPrtcpntCd and 14 for CBB_INDX_L1_PSTN.
        If PrmtrArray(PrmIndxNm, 6) <> "WECmdBrNm" Then ' skip original step button value if changed
            PrmtrArray(PrmIndxNm, 6) = "WECmdBrNm"
            PrmtrArray(PrmIndxMemo, 6) = "RENRAVELCollab"
        End If
        If PrmtrArray(PrmIndxNm, CBB_INDX_L2_FNT_SZ) <> "DsplyLogoLcns" Then ' skip original step button value if changed
            PrmtrArray(PrmIndxNm, CBB_INDX_L2_FNT_SZ) = "DsplyLogoLcns"
            PrmtrArray(PrmIndxMemo, CBB_INDX_L2_FNT_SZ) = "0"
        End If
        If PrmtrArray(PrmIndxNm, CBBIndxPrtcpntCd) <> "OECmdBrNm" Then ' skip original step button value if changed
            PrmtrArray(PrmIndxNm, CBBIndxPrtcpntCd) = "OECmdBrNm"
            PrmtrArray(PrmIndxMemo, CBBIndxPrtcpntCd) = "RENRAVELCollab"
        End If
        If PrmtrArray(PrmIndxMemo, CBB_INDX_L1_PSTN) <> "2060218D" Then ' skip original step button value if changed
            PrmtrArray(PrmIndxMemo, CBB_INDX_L1_PSTN) = "2060218D"
        End If
        lCntr = StrtPrmtr
        ' Each Case sets the Id to the column number, as InsrtPrmtrArray does, so the Ids stay
        ' equal to their positions.
        Do
            Select Case lCntr
                Case 22
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "DsplyLogo"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 23
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "DsplyLogoCRC"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 24
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "UseDsplyLogo"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 25
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "DsplyLnk"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 26
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "DsplyTxt"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 27
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CstmztnFlNm"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 28
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RmndrVlu"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 29
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RmndrTm"
                    PrmtrArray(PrmIndxMemo, lCntr) = "15 minutes"
                Case 30
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "AdTClndr"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 31
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "BrndNm"
                    ' The defaults for columns 31 and 32 depend on whether column 9's memo equals
                    ' the exact company string given here. Any other value, including an empty
                    ' one, takes the Else branch.
                    If PrmtrArray(PrmIndxMemo, 9) = "RENRAVEL Technologies, Inc." Then
                        PrmtrArray(PrmIndxMemo, lCntr) = "WebDialogsExecutive"
                    Else
                        PrmtrArray(PrmIndxMemo, lCntr) = "INF_CoBrand"
                    End If
                Case 32
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "SrvcPrvdr"
                    If PrmtrArray(PrmIndxMemo, 9) = "RENRAVEL Technologies, Inc." Then
                        PrmtrArray(PrmIndxMemo, lCntr) = "WD1"
                    Else
                        PrmtrArray(PrmIndxMemo, lCntr) = "INF"
                    End If
                Case 33
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "HstNm"
                    PrmtrArray(PrmIndxMemo, lCntr) = "http://wip.webdialogs.com"
                Case 34
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "EmlChkVlu"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 35
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "EmlAdrs"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 36
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "PrvtLbl"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 37
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "PrPdSprt"
                    PrmtrArray(PrmIndxMemo, lCntr) = "2007-01-01"
                Case 38
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CstmTbLbl"
                    PrmtrArray(PrmIndxMemo, lCntr) = "Collaboration"
                Case 39
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CstmGrpLbl"
                    PrmtrArray(PrmIndxMemo, lCntr) = "Setup"
                Case 40
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "OptnCptn"
                    PrmtrArray(PrmIndxMemo, lCntr) = "Collaboration"
                Case 41
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "WbSrvcURL"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 42
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "ShwWlcm"
                    PrmtrArray(PrmIndxMemo, lCntr) = "1"
                Case 43
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Lngge"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 44
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CstmPrmtr1"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 45
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CstmPrmtr2"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 46
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CstmPrmtr3"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 47
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CstmPrmtr4"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 48
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtr0"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 49
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtr1"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 50
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtr2"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 51
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtr3"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 52
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtr4"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 53
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtr5"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 54
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtr6"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 55
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtr7"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 56
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtr8"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 57
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtr9"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 58
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtrLbl0"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 59
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtrLbl1"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 60
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtrLbl2"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 61
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtrLbl3"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 62
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtrLbl4"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 63
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtrLbl5"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 64
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtrLbl6"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 65
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtrLbl7"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 66
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtrLbl8"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 67
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPPrmtrLbl9"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 68
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPLst0"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 69
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPLst1"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 70
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPLstLbl0"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 71
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPLstLbl1"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 72
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "FrmIcn"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 73
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "WlcmTxt"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 74
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Bnr"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 75
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPStUpInstrctns"
                    PrmtrArray(PrmIndxMemo, lCntr) = "Enter your Collaboration Plug-in Setup Information."
                Case 76
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CSPStUpFrmTtl"
                    PrmtrArray(PrmIndxMemo, lCntr) = "Plug-in Setup"
                Case 77
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RnOnc"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 78
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RnStUp"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 79
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Prxy"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 80
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "PrxyDmn"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 81
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "PrxyPrt"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 82
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "PrxySrvrNm"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 83
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "AnlLcns"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 84
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "LcnsExprtnDt"
                    PrmtrArray(PrmIndxMemo, lCntr) = "3000-01-01"
                Case 85
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RgstrtnPg"
                    PrmtrArray(PrmIndxMemo, lCntr) = "CollabAddin.htm"
                Case 86
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "StUpDAA"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 87
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "PrxyUid"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 88
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "PrxyPswrd"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 89
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RghtsRsrvd"
                    PrmtrArray(PrmIndxMemo, lCntr) = "All rights reserved."
                Case 90
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "PrdctLcnsd"
                    PrmtrArray(PrmIndxMemo, lCntr) = "This product is licensed to:"
                Case 91
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "MlGrpLbl"
                    PrmtrArray(PrmIndxMemo, lCntr) = "EMail Options"
                Case 92
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "MtGrpLbl"
                    PrmtrArray(PrmIndxMemo, lCntr) = "Meeting Options"
                Case 93
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RbnEmlGrp"
                    PrmtrArray(PrmIndxMemo, lCntr) = "1"
                Case 94
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RbnApntmntGrp"
                    PrmtrArray(PrmIndxMemo, lCntr) = "1"
                Case 95
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RbnExplrClndrApntmnt"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 96
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RbnExplrClndrEml"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 97
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RbnExplrCstmApntmnt"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 98
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RbnExplrCstmCstm"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 99
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RbnExplrCstmEml"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 100
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RbnExplrInbxApntmnt"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 101
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RbnExplrInbxEml"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 102
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "RbnExplr"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 103
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "CBExplr"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 104
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "LcnsdLogoCRC"
                    ' Copies the memo of column 12 (CBB_INDX_SHW_BTN used as a column number).
                    ' This loop never writes column 12, so its value comes from what was read from
                    ' the file.
                    PrmtrArray(PrmIndxMemo, lCntr) = PrmtrArray(PrmIndxMemo, CBB_INDX_SHW_BTN)
                Case 105
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "IniVrsn"
                    PrmtrArray(PrmIndxMemo, lCntr) = "I1.1en-US"
                Case 106
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Insert"
                    PrmtrArray(PrmIndxMemo, lCntr) = "\EndOfDoc"
                Case 107
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "ShwPrflBtn"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 108
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "PrflOptnChkBxLbl"
                    PrmtrArray(PrmIndxMemo, lCntr) = "Show Profile DropDown"
                Case 109
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "ShwPrflOptnChkBx"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 110
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "PrflNmLbl"
                    PrmtrArray(PrmIndxMemo, lCntr) = "Profile Name:"
                Case 111
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "PfrlNmVlu"
                    PrmtrArray(PrmIndxMemo, lCntr) = ""
                Case 112
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Email Home"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 113
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Email Custom"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 114
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Appointment Home"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 115
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Appointment Custom"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 116
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Inbox Home"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 117
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Calendar Home"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 118
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Explorer Custom"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 119
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Group 1 Label"
                    PrmtrArray(PrmIndxMemo, lCntr) = "Email"
                Case 120
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Group 2 Label"
                    PrmtrArray(PrmIndxMemo, lCntr) = "Appointment"
                Case 121
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Group 3 Label"
                    PrmtrArray(PrmIndxMemo, lCntr) = "Custom"
                Case 122
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Inbox Open Email"
                    PrmtrArray(PrmIndxMemo, lCntr) = "1"
                Case 123
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Calendar Open Email"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 124
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "PrflBtnRadio"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"
                Case 125
                    PrmtrArray(PrmIndxId, lCntr) = CStr(lCntr)
                    PrmtrArray(PrmIndxNm, lCntr) = "Use Cookies"
                    PrmtrArray(PrmIndxMemo, lCntr) = "0"

            End Select
            lCntr = lCntr + 1
        Loop While lCntr <= MxmPrmtr
    End Sub

    ''' <summary>
    ''' Seeds the per-user folder from the machine-wide "Collaboration Addin" folder under common
    ''' application data. It returns True when that folder holds JCSOAdIn.ini and False otherwise,
    ''' without touching anything.
    ''' </summary>
    Public Function IntlzINIFl() As Boolean
        'if this function is called then there are no PROFILE settings for this user/profile
        'see if there are any COMMON settings - i.e. from an administratively deployed SCCM or Group Policy INI file - if so, copy it to the user's profile to use as a base set of INI settings
        'user profile = C:\Users\{username}\AppData\Roaming\Collaboration Addin
        'COMMON = C:\ProgramData\Collaboration Addin

        Dim strCOMMONfl As String
        Dim strUSERfl As String
        Dim strUSERFolder As String

        strUSERfl = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        strCOMMONfl = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Collaboration Addin"
        strUSERFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Collaboration Addin"

        If My.Computer.FileSystem.FileExists(strCOMMONfl & "\JCSOAdIn.ini") Then

            ' Any error while creating the folder is ignored, and CopyDirectory below runs whether
            ' or not the folder was created.
            If Not My.Computer.FileSystem.DirectoryExists(strUSERFolder) Then
                '10/16/2012 - For User Account Control handling - UAC new code - only create the Collaboration Addin subfolder if it doesn't already exist
                '             Any folder name changes here need to be sync'd with the UAC-Create Collaboration Folder.reg file if adjusted (otherwise UAC issues)
                On Error Resume Next
                My.Computer.FileSystem.CreateDirectory(strUSERFolder)
                On Error GoTo 0
            End If

            ' Copies the whole common folder, not only the INI file, and overwrites same-named
            ' files already in the user's folder.
            My.Computer.FileSystem.CopyDirectory(strCOMMONfl, strUSERFolder, True)
            Return True
        End If
        Return False
    End Function

    ' 10/16/2012 Function is no longer needed with new UAC - the custom file now lives in the profile
    ' Function to get any UAC file redirects from the virtual store, using last write date if necessary, to solve UAC issues
    Public Function GetCstmINIFl() As Boolean
        ' Moves a JCSOAdInCstm.ini into place as the main settings file and replaces it.
        ' GetIniFilePath must run first, because this method relies on g_DataFolder and
        ' g_IniFileName. It returns True if either location supplied a file.
        GetCstmINIFl = False

        'Check the customazations folder first
        If My.Computer.FileSystem.FileExists(g_DataFolder & "\" & "JCSOAdInCstm.ini") Then
            My.Computer.FileSystem.MoveFile(g_DataFolder & "\" & "JCSOAdInCstm.ini", g_IniFileName, True)
            GetCstmINIFl = True
        End If

        'Check the local appdata folder as a backup
        Dim LocalAppData As String
        LocalAppData = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        ' This check runs even after the first move succeeded. When both files exist, this one
        ' overwrites the one just moved from g_DataFolder.
        If My.Computer.FileSystem.FileExists(LocalAppData & "\" & "JCSOAdInCstm.ini") Then
            My.Computer.FileSystem.MoveFile(LocalAppData & "\" & "JCSOAdInCstm.ini", g_IniFileName, True)
            GetCstmINIFl = True
        End If

    End Function

End Module
