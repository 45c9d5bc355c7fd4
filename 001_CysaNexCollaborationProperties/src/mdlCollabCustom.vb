Option Compare Text
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.IO
Imports System.IO.Directory
Imports System.Security.Permissions
Imports System.Text.RegularExpressions
Imports System.Drawing
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO

Module mdlCollabCustom
    Private Const mdlCollabCustom_marker As String = "^*|mdlCollabCustom.bas,$Revision: 3 $,$Date: 5/28/13 9:54p $|"

    ''' <summary>Information about all profiles defined on this user's machine.</summary>
    Friend g_objProfiles As clsProfileCollection
    ''' <summary>Information about the currently selected Profile.</summary>
    Friend g_objCurrentProfile As clsProfile
    ''' <summary>
    ''' These form instances are looked up by name through the Frm argument of ValidateData,
    ''' CheckRequiredFields and ToArray, and InitializeGrid uses ofrmCstmzCB directly. For example,
    ''' "frmCstmzCB" selects ofrmCstmzCB and "frmCstmzLogo" selects ofrmCstmzLogo. Each instance
    ''' must be assigned before its name is passed, because the With blocks use it directly and a
    ''' Nothing reference raises NullReferenceException.
    ''' </summary>
    Friend ofrmCstmzBtns As frmCstmzBtns
    Friend ofrmCstmzGlblBtnVlus As GlobalButtonValuesForm
    Friend ofrmCstmzCB As CommandBarForm
    Friend ofrmCstmzLcns As LicenseForm
    Friend ofrmCstmzLogo As LogoForm
    Friend ofrmCstmzMsg As MessageForm
    Friend ofrmCstmzUrl As UrlForm
    Friend ofrmCstmzST As SeparatorTextForm
    Friend ofrmCstmzWD As frmCstmzWD
    Friend ofrmPrpty As frmPrpty
    ''' <summary>Location of the Collaboration Files</summary>
    Public RENRAVELFiles As String
    ''' <summary>hold index number for ADMIN button.</summary>
    Public g_AdminBtnIndx As Integer
    ''' <summary>Controls whether the Admin features of the GUI are available or not.</summary>
    Friend g_ShowAdmin As Boolean = False
    ''' <summary>Control if Profile DropDown button on the Outlook Ribbon is displayed or not.</summary>
    Friend g_ShowProfileBtn As Boolean = False
    ''' <summary>Version of Office (number) </summary>
    Public g_OLVrsn As Integer = OlVrsn.OL2010

    ''' <summary>Validate the values typed in for some fields</summary>
    ''' <returns>**True** if all validations passed; **False** if not.</returns>
    Public Function ValidateData(ByRef Frm As String) As Boolean

        ''' <summary>Values used to check the Logo File CRC</summary>
        Dim objCRC32 As New CRC32
        ''' <summary>Values used to check the Logo File CRC</summary>
        Dim lngCRC As Long
        ' Holds checksum text in the form compared with stored INI values: the last eight hex
        ' digits of lngCRC.
        Dim strCRC As String
        ''' <summary>Number of validation checks to make -- also number of checks that must pass validation</summary>
        Dim intValCodeCnt As Short
        ''' <summary>Hold error message id to be displayed</summary>
        Dim strErrMsgID As String
        ''' <summary>Value to exit form</summary>
        Dim blnFormOK As Boolean = False

        ' intValCodeCnt works as a pass flag, not a count. 1 means every check so far passed and 2
        ' means one failed. Every branch below sets one of these two values, and only 1 at the end
        ' makes the function return True.
        intValCodeCnt = 1

        ' Cleared so that the text shown after a failed required-field check comes only from
        ' CheckRequiredFields.
        strErrMsgID = ""

        'get any message to show of required fields not entered
        If Not CheckRequiredFields(Frm, strErrMsgID) Then
            ' On this path blnFormOK stays False, and no defaults or checksum checks run for the
            ' form.
            MsgBox(strErrMsgID, vbOKOnly, "Collaboration Addin Customization")
            'not all required fields entered
        Else
            ' Option Compare Text makes this match ignore case, so "FRMCSTMZLOGO" still selects
            ' the logo branch. The empty cases (frmCstmzLcns, frmCstmzMsg, frmCstmzUrl) leave the
            ' flag at 1, so they pass.
            Select Case Frm
                Case "frmCstmzGlblBtnVlus"
                    With ofrmCstmzGlblBtnVlus
                        ' A blank or whitespace-only label is replaced here, before ToArray saves
                        ' it as PrflOptnChkBxLbl.
                        If .txtOptnLbl.Text.Trim = "" Then .txtOptnLbl.Text = "Show Profile DropDown"
                    End With
                Case "frmCstmzCB"
                    'set default labels where none were entered
                    With ofrmCstmzCB
                        ' CheckRequiredFields tests the caption without trimming it. So a caption
                        ' of "   " with optnBtns(1) checked passes that test and is then replaced
                        ' here with "Collaboration". These defaults are written back into the form
                        ' so that ToArray saves them.
                        If Trim(.txtCntrlBtnCptn.Text) = "" Then .txtCntrlBtnCptn.Text = "Collaboration"
                        If Trim(.txtCntrlBtnTltp.Text) = "" Then .txtCntrlBtnTltp.Text = "Collaboration Options"
                        If Trim(.txtGrp1Lbl.Text) = "" Then .txtGrp1Lbl.Text = "Collaboration"
                        If Trim(.txtGrp2Lbl.Text) = "" Then .txtGrp2Lbl.Text = "Collaboration"
                        If Trim(.txtGrp3Lbl.Text) = "" Then .txtGrp3Lbl.Text = "Collaboration"

                    End With
                Case "frmCstmzLcns"
                Case "frmCstmzLogo"
                    With ofrmCstmzLogo

                        Dim strPrmtrVlu As String
                        Dim strPrmtrFlNm As String
                        Dim strUseCsLogo As String
                        Dim strMsgID As String
                        Dim fs As FileStream
                        Dim JCSfs As FileStream
                        Dim dsplyfs As FileStream

                        'first check that a licensed logo file name has been entered
                        strPrmtrFlNm = ParametersINI.g_DataFolder & "\" & Trim(.txtLogoFlNm.Text)
                        ' The checks run in order and stop at the first failure. A failure sets
                        ' the flag to 2, which skips the checksum step, the alternate-logo stage
                        ' and the RENRAVEL logo stage, since each is guarded by the flag being 1.
                        If Trim(.txtLogoFlNm.Text) = "" Then
                            strMsgID = "Message ID 6000 - You must specify a Licensed Logo File Name."
                            MsgBox(strMsgID, vbExclamation, "Collaboration Addin for Outlook")
                            intValCodeCnt = 2
                            'now make sure that the licensed logo file is available
                        ElseIf Not My.Computer.FileSystem.FileExists(strPrmtrFlNm) Then
                            strMsgID = "Message ID 6001 - The Licensed Logo File cannot be found." & vbCrLf & "Check to be sure the name is spelled correctly and that it is in the User Directory."
                            MsgBox(strMsgID, vbExclamation, "Collaboration Addin for Outlook")
                            intValCodeCnt = 2
                            ' A second box shows the full path that was searched (data folder, a
                            ' backslash, then the trimmed name), so the user can see where the
                            ' file was expected.
                            MsgBox(strPrmtrFlNm, vbCritical, "Collaboration Addin for Outlook")
                            'now make sure that the Licensed Logo URL Address starts with http:// or https://
                        ElseIf Trim(.TxtLogoHprlnk.Text) <> "" And InStr(.TxtLogoHprlnk.Text, "http://", CompareMethod.Text) = 0 And InStr(.TxtLogoHprlnk.Text, "https://", CompareMethod.Text) = 0 Then
                            strMsgID = "Message ID 6002 - You must start the Licensed Logo URL Address with http:// or https://"
                            MsgBox(strMsgID, vbExclamation, "Collaboration Addin for Outlook")
                            intValCodeCnt = 2
                        Else
                            ' The file is opened read-only and closed once the checksum is read,
                            ' so it is not left locked.
                            fs = New FileStream(strPrmtrFlNm, FileMode.Open, FileAccess.Read)
                            'get CRC value
                            lngCRC = objCRC32.GetCrc32(fs)
                            ' Hex of the Long can give up to sixteen digits, and Right keeps the
                            ' low eight. For example, FFFFFFFF89ABCDEF becomes 89ABCDEF. A short
                            ' value such as ABC is kept whole, with no leading zeros.
                            strCRC = Right(Hex(lngCRC), 8)
                            ' The label also serves as storage: ToArray later saves its text as
                            ' LogoCRC. ValidateData must therefore run before ToArray for the
                            ' saved checksum to match the current file.
                            .lblLogoCRC.Text = strCRC
                            'now get the logo id from the INI file
                            strPrmtrVlu = GetPrmtr("LogoCRC", "")
                            'check for a match
                            If strCRC = strPrmtrVlu Then
                                ' A match with the stored LogoCRC means the licensed logo is
                                ' unchanged. Under Option Compare Text this compare ignores case.
                                intValCodeCnt = 1
                            Else
                                ' The MsgBox result becomes the flag. OK returns 1, so validation
                                ' carries on as passed. Cancel returns 2, so the form fails and no
                                ' later stage runs.
                                intValCodeCnt = CShort(MsgBox("Message ID 6003 - Caution must be exercised when changing your logo file." & vbCrLf & "If this file is registered with RENRAVEL Technologies," & vbCrLf & "the file must be re-registered before this setup is distributed to your customers." & vbCrLf & "Press OK to continue, CANCEL to return without saving the changes", CType(vbOKCancel + vbCritical + vbQuestion, MsgBoxStyle), "Collaboration Addin for Outlook"))
                            End If
                            'release the file to file system
                            fs.Close()
                        End If

                        'display logo -- check only if it is being used
                        If intValCodeCnt = 1 Then
                            ' CheckState as text is "0", "1" or "2", and Checked converts to "1".
                            ' Only a fully checked box starts the alternate-logo checks.
                            strUseCsLogo = CStr(.chkUseLogoFl.CheckState)
                            ' The path is rebuilt from the alternate file name whether or not the
                            ' box is checked.
                            strPrmtrFlNm = ParametersINI.g_DataFolder & "\" & Trim(.txtDsplyLogoFlNm.Text)
                            If strUseCsLogo = CStr(System.Windows.Forms.CheckState.Checked) Then
                                If Trim(.txtDsplyLogoFlNm.Text) = "" Then
                                    strMsgID = "Message ID 6004 - You must specify a Alternate Logo File Name."
                                    MsgBox(strMsgID, vbExclamation, "Collaboration Addin for Outlook")
                                    intValCodeCnt = 2
                                ElseIf Dir(strPrmtrFlNm) = "" Then
                                    ' Dir returns an empty string when no file matches the path,
                                    ' and that is taken to mean the file is missing.
                                    strMsgID = "Message ID 6005 - The Alternate Logo File cannot be found." & vbCrLf & "Check to be sure the name is spelled correctly and that it is in the User Directory."
                                    MsgBox(strMsgID, vbExclamation, "Collaboration Addin for Outlook")
                                    intValCodeCnt = 2
                                ElseIf Trim(.txtDsplyLogoHprlnk.Text) <> "" And InStr(.txtDsplyLogoHprlnk.Text, "http://", CompareMethod.Text) = 0 And InStr(.txtDsplyLogoHprlnk.Text, "https://", CompareMethod.Text) = 0 Then
                                    strMsgID = "Message ID 6006 - You must start the Alternate Logo URL Address with http:// or https://"
                                    MsgBox(strMsgID, vbExclamation, "Collaboration Addin for Outlook")
                                    intValCodeCnt = 2
                                Else
                                    ' The alternate logo's checksum is only shown and later saved
                                    ' as DsplyLogoCRC. Unlike the licensed logo, it is never
                                    ' compared with a stored value.
                                    dsplyfs = New FileStream(strPrmtrFlNm, FileMode.Open, FileAccess.Read)
                                    'get CRC value
                                    lngCRC = objCRC32.GetCrc32(dsplyfs)
                                    strCRC = Right(Hex(lngCRC), 8)
                                    ' When the box is unchecked this label is not refreshed, so
                                    ' ToArray saves whatever checksum it already held.
                                    .lblDsplyLogoCRC.Text = strCRC
                                    'release the file to file system
                                    dsplyfs.Close()
                                End If
                            End If
                        End If
                        'now check the RENRAVEL Logo File Name
                        If intValCodeCnt = 1 Then
                            ' Reached only when both earlier stages left the flag at 1. This stage
                            ' requires the RENRAVEL logo file to exist and its checksum to equal
                            ' RENRAVELLogoCRC.
                            GetPrmtr("RENRAVELLogo", strPrmtrFlNm)
                            strPrmtrFlNm = ParametersINI.g_DataFolder & "\" & strPrmtrFlNm
                            'make sure that the RENRAVEL Logo file is available
                            If Dir(strPrmtrFlNm) = "" Then
                                strMsgID = "Message ID 6007 - The RENRAVEL Logo File cannot be found." & vbCrLf & "To continue you must restore the RENRAVEL Logo File." & vbCrLf & "Data has not been saved."
                                ' OK and Cancel buttons are offered, but the result is not read.
                                ' The flag is set to 2 either way, so the form always fails here.
                                MsgBox(strMsgID, CType(vbOKCancel + vbCritical, MsgBoxStyle), "Collaboration Addin Customization")
                                intValCodeCnt = 2
                            Else
                                ' The stream is closed right after the checksum is read, before
                                ' the compare, so the file is released on both outcomes.
                                JCSfs = New FileStream(strPrmtrFlNm, FileMode.Open, FileAccess.Read)
                                'get CRC value
                                lngCRC = objCRC32.GetCrc32(JCSfs)
                                'release the file to file system
                                JCSfs.Close()
                                ' Uses the same eight-digit form as the licensed checksum, so the
                                ' text compare matches the stored format.
                                strCRC = Right(Hex(lngCRC), 8)
                                ' Any difference from this stored value fails the form with
                                ' message 6008.
                                strPrmtrVlu = GetPrmtr("RENRAVELLogoCRC", "")
                                'check for a match
                                If strCRC = strPrmtrVlu Then
                                    intValCodeCnt = 1
                                Else
                                    'else display error message
                                    strMsgID = "Message ID 6008 - You cannot change the RENRAVEL Logo File." & vbCrLf & "To continue you must restore the RENRAVEL Logo File." & vbCrLf & "Data has not been saved."
                                    ' As with message 6007, the button pressed is not read and the
                                    ' flag becomes 2.
                                    MsgBox(strMsgID, CType(vbOKCancel + vbCritical, MsgBoxStyle), "Collaboration Addin Customization")
                                    intValCodeCnt = 2
                                End If
                            End If
                        End If
                    End With
                Case "frmCstmzMsg"
                Case "frmCstmzUrl"
                Case Else
                    ' Any form name without its own branch, such as "frmCstmzST", passes with no
                    ' checks.
                    intValCodeCnt = 1
            End Select

            ' The result now depends only on the flag.
            objCRC32 = Nothing

            'set final values
            If intValCodeCnt = 1 Then
                ' blnFormOK stays False for any flag other than 1, including the 2 returned when
                ' Cancel is pressed at message 6003.
                blnFormOK = True
            End If
        End If

        Return blnFormOK

    End Function

    ''' <summary>Check if required fields have been entered</summary>
    ''' <returns>**True** if no required fields are blank; **False** if a required field is blank.</returns>
    Public Function CheckRequiredFields(ByRef Frm As String, ByRef FldMsg As String) As Boolean
        ' Cleared first so that, when all fields are present, the caller never sees text from an
        ' earlier call.
        FldMsg = ""
        Select Case Frm
            Case "frmCstmzBtns"
            Case "frmCstmzCB"
                With ofrmCstmzCB
                    'check that a custom label is present if a custom button is used
                    If .optnBtns(1).Checked AndAlso .txtCntrlBtnCptn.Text = "" Then
                        FldMsg = "Command Bar Style Caption"
                    End If
                End With
            Case "frmCstmzLcns"
            Case "frmCstmzLogo"
                With ofrmCstmzLogo
                    ' Both logo tests write FldMsg. When both names are blank the later one wins,
                    ' so only "Alternate Logo File Name" is reported.
                    If Trim(.txtLogoFlNm.Text) = "" Then
                        FldMsg = "Licensed Logo File Name"
                    End If
                    If .chkUseLogoFl.CheckState = System.Windows.Forms.CheckState.Checked Then
                        If Trim(.txtDsplyLogoFlNm.Text) = "" Then
                            FldMsg = "Alternate Logo File Name"
                        End If
                    End If
                End With
            Case "frmCstmzMsg"
            Case "frmCstmzUrl"
            Case "frmCstmzST"
        End Select

        If FldMsg <> "" Then
            ' For example, a blank licensed logo name produces "Message ID 6009 Licensed Logo File
            ' Name is a required field", which ValidateData shows unchanged.
            FldMsg = "Message ID 6009 " & FldMsg & " is a required field"
            CheckRequiredFields = False
        Else
            CheckRequiredFields = True
        End If

    End Function

    ''' <summary>Take the fields entered by the user and save them as parameters</summary>
    ''' <param name="Frm">Name of form getting data from user.</param>
    Public Sub ToArray(ByRef Frm As String)

        ''' <summary>Temporary work value</summary>
        Dim strWork As String
        ''' <summary>Temporary work value</summary>
        Dim objGrid As DataGridViewRowCollection

        ' Values saved here include defaults and checksum labels written by ValidateData, so
        ' running it first keeps them current.
        Select Case Frm
            Case "frmCstmzCB"
                With ofrmCstmzCB
                    strWork = Trim(.cmbOELctn.Text)
                    'call code to save values
                    SetPrmtr("OECmdBrNm", strWork)
                    ' When chkSmAbv is checked, strWork still holds the trimmed OE location.
                    ' WECmdBrNm then gets the same text as OECmdBrNm.
                    If .chkSmAbv.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                        strWork = Trim(.cmbWELctn.Text)
                    End If
                    'call code to save values
                    SetPrmtr("WECmdBrNm", strWork)

                    ' strWork keeps this 0 or 1 through the CBExplr writes and is saved as
                    ' CntrlBtn afterwards. Assigning strWork between those points would save the
                    ' wrong value.
                    If .optnBtns(0).Checked Then
                        strWork = "0"
                    Else
                        strWork = "1"
                    End If

                    If .chkCBExplr.CheckState = System.Windows.Forms.CheckState.Checked Then
                        SetPrmtr("CBExplr", "1")
                    Else
                        SetPrmtr("CBExplr", "0")
                    End If

                    'call code to save values
                    SetPrmtr("CntrlBtn", strWork)


                    'set values for custom
                    strWork = Trim(.txtCntrlBtnCptn.Text)
                    'call code to save values
                    SetPrmtr("CntrlBtnCptn", strWork)
                    strWork = Trim(.txtCntrlBtnTltp.Text)
                    'call code to save values
                    SetPrmtr("CntrlBtnTltp", strWork)

                    SetPrmtr("CstmTbLbl", Trim(.txtCstmTbLbl.Text))


                    '            *** save group values that do not depend on the type of button ***
                    SetPrmtr("Group 1 Label", Trim(.txtGrp1Lbl.Text))
                    SetPrmtr("Group 2 Label", Trim(.txtGrp2Lbl.Text))
                    SetPrmtr("Group 3 Label", Trim(.txtGrp3Lbl.Text))
                    ' Row indexes are fixed by the order in which InitializeGrid adds rows. Rows 0
                    ' to 5 are saved as listed, 6 and 9 are the Open Appointment rows, 7 and 8 are
                    ' calendar rows, and 10 is Explorer Custom.
                    objGrid = .grdGroupLocations.Rows
                    ' Each row's three group columns pack into one number: group 1 is worth 1,
                    ' group 2 is worth 2 and group 3 is worth 4. For example, cells 1, 0, 1 save
                    ' "5", which GetGridValues splits back into 1, 0, 1. This relies on cell
                    ' values being 0 or 1.
                    SetPrmtr("Email Home", CStr(CInt(objGrid(0).Cells(1).Value) + CInt(objGrid(0).Cells(2).Value) * 2 + CInt(objGrid(0).Cells(3).Value) * 4))
                    SetPrmtr("Email Custom", CStr(CInt(objGrid(1).Cells(1).Value) + CInt(objGrid(1).Cells(2).Value) * 2 + CInt(objGrid(1).Cells(3).Value) * 4))
                    SetPrmtr("Appointment Home", CStr(CInt(objGrid(2).Cells(1).Value) + CInt(objGrid(2).Cells(2).Value) * 2 + CInt(objGrid(2).Cells(3).Value) * 4))
                    SetPrmtr("Appointment Custom", CStr(CInt(objGrid(3).Cells(1).Value) + CInt(objGrid(3).Cells(2).Value) * 2 + CInt(objGrid(3).Cells(3).Value) * 4))
                    SetPrmtr("Inbox Home", CStr(CInt(objGrid(4).Cells(1).Value) + CInt(objGrid(4).Cells(2).Value) * 2 + CInt(objGrid(4).Cells(3).Value) * 4))
                    SetPrmtr("Inbox Open Email", CStr(CInt(objGrid(5).Cells(1).Value) + CInt(objGrid(5).Cells(2).Value) * 2 + CInt(objGrid(5).Cells(3).Value) * 4))
                    ' Rows 6 and 9 are not saved, because InitializeGrid derives them from the
                    ' Open Email rows.
                    SetPrmtr("Calendar Home", CStr(CInt(objGrid(7).Cells(1).Value) + CInt(objGrid(7).Cells(2).Value) * 2 + CInt(objGrid(7).Cells(3).Value) * 4))
                    SetPrmtr("Calendar Open Email", CStr(CInt(objGrid(8).Cells(1).Value) + CInt(objGrid(8).Cells(2).Value) * 2 + CInt(objGrid(8).Cells(3).Value) * 4))
                    SetPrmtr("Explorer Custom", CStr(CInt(objGrid(10).Cells(1).Value) + CInt(objGrid(10).Cells(2).Value) * 2 + CInt(objGrid(10).Cells(3).Value) * 4))

                    'set value for the explorer ribbon
                    If CInt(objGrid(4).Cells(1).Value) + CInt(objGrid(4).Cells(2).Value) + CInt(objGrid(4).Cells(3).Value) + _
                       CInt(objGrid(7).Cells(1).Value) + CInt(objGrid(7).Cells(2).Value) + CInt(objGrid(7).Cells(3).Value) + _
                       CInt(objGrid(10).Cells(1).Value) + CInt(objGrid(10).Cells(2).Value) + CInt(objGrid(10).Cells(3).Value) > 0 Then
                        ' Set to 1 when any group is selected on rows 4, 7 or 10 (Explorer Inbox
                        ' Home, Explorer Calendar Home, Explorer Custom). For example, only group
                        ' 2 on Explorer Custom gives a sum of 1 and saves "1"; all boxes clear
                        ' gives "0".
                        SetPrmtr("RbnExplr", "1")
                    Else
                        SetPrmtr("RbnExplr", "0")
                    End If

                End With
            ' EditAccess is stored as the CheckState number: "0" unchecked, "1" checked, "2"
            ' indeterminate.
            Case "frmCstmzGlblBtnVlus"
                With ofrmCstmzGlblBtnVlus

                    'set Edit Access
                    strWork = CStr(.chkEdtAcs.CheckState)
                    'call code to save values
                    SetPrmtr("EditAccess", strWork)

                    'Save Profile Button Values
                    If .radStandard.Checked Then
                        ' The three keys are written as follows. Standard writes 0, 0, 0. Profile
                        ' writes 1, 1, 0. UserChoice writes 2, then ShwPrflBtn from
                        ' chkShowProfileButton, then 1. If no radio is checked, none of the three
                        ' keys is written.
                        SetPrmtr("PrflBtnRadio", CStr(PrflBtnRadio.Standard))
                        SetPrmtr("ShwPrflBtn", CStr(0))
                        SetPrmtr("ShwPrflOptnChkBx", CStr(0))
                    ElseIf .radProfile.Checked Then
                        SetPrmtr("PrflBtnRadio", CStr(PrflBtnRadio.Profile))
                        SetPrmtr("ShwPrflBtn", CStr(1))
                        SetPrmtr("ShwPrflOptnChkBx", CStr(0))
                    ElseIf .radUserChoice.Checked Then
                        SetPrmtr("PrflBtnRadio", CStr(PrflBtnRadio.UserChoice))
                        If .chkShowProfileButton.Checked Then
                            SetPrmtr("ShwPrflBtn", CStr(1))
                        Else
                            SetPrmtr("ShwPrflBtn", CStr(0))
                        End If
                        SetPrmtr("ShwPrflOptnChkBx", CStr(1))
                    End If
                    ' This label is saved untrimmed, unlike most fields here. ValidateData has
                    ' already replaced a blank label with "Show Profile DropDown".
                    SetPrmtr("PrflOptnChkBxLbl", .txtOptnLbl.Text)

                    'set insertion point
                    If .rdoInsrtAbvSgntr.Checked Then
                        ' Any state other than rdoInsrtAbvSgntr checked stores \EndOfDoc, so that
                        ' value is the fallback.
                        SetPrmtr("Insert", "_MailAutoSig")
                    Else
                        SetPrmtr("Insert", "\EndOfDoc")
                    End If

                End With
            Case "frmCstmzLcns"
            Case "frmCstmzLogo"
                With ofrmCstmzLogo
                    ' Text boxes are saved trimmed, alongside the checksum labels that
                    ' ValidateData filled.
                    strWork = Trim(.txtLogoFlNm.Text)
                    'call code to save values
                    SetPrmtr("Logo", strWork)
                    strWork = Trim(.txtLogoTxt.Text)
                    'call code to save values
                    SetPrmtr("AltLogoTxt", strWork)
                    strWork = Trim(.TxtLogoHprlnk.Text)
                    'call code to save values
                    SetPrmtr("CSPWebSite", strWork)
                    ' Once saved, this becomes the reference that ValidateData reads back as
                    ' LogoCRC. A later validation of the same file then matches without message
                    ' 6003.
                    strWork = Trim(.lblLogoCRC.Text)
                    'call code to save values
                    SetPrmtr("LogoCRC", strWork)
                    ' Stored as the CheckState number, "1" when checked. The alternate fields
                    ' below are saved even when the box is unchecked, so earlier entries are kept.
                    strWork = CStr(.chkUseLogoFl.CheckState)
                    'call code to save values
                    SetPrmtr("UseDsplyLogo", strWork)
                    strWork = Trim(.txtDsplyLogoFlNm.Text)
                    'call code to save values
                    SetPrmtr("DsplyLogo", strWork)
                    strWork = Trim(.txtDsplyLogoTxt.Text)
                    'call code to save values
                    SetPrmtr("DsplyTxt", strWork)
                    strWork = Trim(.txtDsplyLogoHprlnk.Text)
                    'call code to save values
                    SetPrmtr("DsplyLnk", strWork)
                    strWork = Trim(.lblDsplyLogoCRC.Text)
                    'call code to save values
                    SetPrmtr("DsplyLogoCRC", strWork)
                End With
            Case "frmCstmzMsg"
                With ofrmCstmzMsg
                    SetPrmtr("Message", Trim(.txtMsgURL.Text))
                    SetPrmtr("MessageLink", Trim(.txtMsgHprlnk.Text))
                    SetPrmtr("AltMsgTxt", Trim(.txtMsgTxt.Text))
                End With
            Case "frmCstmzUrl"
                With ofrmCstmzUrl
                    SetPrmtr("Use Cookies", CStr(.chkCookie.CheckState))
                    SetPrmtr("CstmztnFlNm", Trim(.txtCkURL.Text))
                End With
            Case "frmCstmzST"
                ' Language is stored as the combo box SelectedIndex, so the saved value depends on
                ' the item order in cmbLngge. With nothing selected it is "-1".
                With ofrmCstmzST
                    'set values
                    strWork = Trim(.txtSprtrTxt.Text)
                    'call code to save values
                    SetPrmtr("SeparatorTxt", strWork)
                    strWork = Trim(.txtOptnCptn.Text)
                    'call code to save values
                    SetPrmtr("OptnCptn", strWork)
                    'make sure to use current language setting if the language has been changed
                    strWork = CStr(.cmbLngge.SelectedIndex)
                    'call code to save values
                    SetPrmtr("Lngge", strWork)
                End With
            ' Other form names write nothing.
            Case Else
        End Select

    End Sub

    ''' <summary>Custom startup code.</summary>
    ''' <param name="thsfrm">A reference to the frmStUp form object.</param>
    ''' <returns>**True** implies that startup code was run successfully. </returns>
    Function CSPCstmStUp(ByVal thsfrm As frmStUp) As Boolean
        ' Always returns True.
        Return True
    End Function

    ''' <summary>Custom processing of the setup form's results.</summary>
    ''' <param name="ths_frmStUp">A reference to the frmStUp form object.</param>
    ''' <returns>**True** implies that the results may be saved. </returns>
    Function CSPCstmStUpRslt(ByVal ths_frmStUp As frmStUp) As Boolean
        ' Always returns True.
        Return True
    End Function

    ''' <summary>The add-in refreshes its ribbon groups here; this program has no ribbon.</summary>
    Friend Sub ResetGroups()
    End Sub

    ''' <summary>Populate the group locations grid on the form.</summary>
    '''
    Friend Sub InitializeGrid()

        ''' <summary>Set to 1 if the respective bit in the grid is set.</summary>
        Dim lngFrmGrp1 As Integer
        ''' <summary>Set to 1 if the respective bit in the grid is set.</summary>
        Dim lngFrmGrp2 As Integer
        ''' <summary>Set to 1 if the respective bit in the grid is set.</summary>
        Dim lngFrmGrp3 As Integer

        ' Rows are appended, not replaced, so the grid must start empty. Their order sets the
        ' indexes 0 to 10 that ToArray reads.
        With ofrmCstmzCB

            GetGridValues("Email Home", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3)
            .grdGroupLocations.Rows.Add({"Email Home", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3})

            GetGridValues("Email Custom", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3)
            .grdGroupLocations.Rows.Add({"Email Custom", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3})

            GetGridValues("Appointment Home", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3)
            .grdGroupLocations.Rows.Add({"Appointment Home", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3})

            GetGridValues("Appointment Custom", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3)
            .grdGroupLocations.Rows.Add({"Appointment Custom", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3})

            GetGridValues("Inbox Home", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3)
            ' Display names differ from parameter keys; for example, key "Inbox Home" is shown as
            ' "Explorer Inbox Home". ToArray works by row index, so only the row order matters.
            .grdGroupLocations.Rows.Add({"Explorer Inbox Home", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3})

            GetGridValues("Inbox Open Email", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3)
            ' These values are also reused, flipped with Xor 1, for the Open Appointment row that
            ' follows, which has no stored key. For example, Open Email groups 1, 0, 0 give Open
            ' Appointment 0, 1, 1.
            .grdGroupLocations.Rows.Add({"     - Open Email", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3})

            'deal with open appointment for inbox 
            .grdGroupLocations.Rows.Add({"     - Open Appointment", lngFrmGrp1 Xor 1, lngFrmGrp2 Xor 1, lngFrmGrp3 Xor 1})

            GetGridValues("Calendar Home", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3)
            .grdGroupLocations.Rows.Add({"Explorer Calendar Home", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3})

            GetGridValues("Calendar Open Email", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3)
            ' As for the inbox, the Open Appointment row after this one takes these values flipped
            ' with Xor 1.
            .grdGroupLocations.Rows.Add({"     - Open Email", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3})

            'deal with open appointment for calendar 
            .grdGroupLocations.Rows.Add({"     - Open Appointment", lngFrmGrp1 Xor 1, lngFrmGrp2 Xor 1, lngFrmGrp3 Xor 1})

            GetGridValues("Explorer Custom", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3)
            .grdGroupLocations.Rows.Add({"Explorer Custom", lngFrmGrp1, lngFrmGrp2, lngFrmGrp3})

            ' Indexes 4 and 7 are the Explorer Inbox Home and Explorer Calendar Home rows, so
            ' these calls must come after the rows are added.
            EnableTabRows(4)
            EnableTabRows(7)
        End With
    End Sub

    ''' <summary>Get grid values for a tab.</summary>
    ''' <param name="strTab">String indicating which tab's data to be read.</param>
    Public Sub GetGridValues(ByVal strTab As String, ByRef intGrp1 As Integer, ByRef intGrp2 As Integer, ByRef intGrp3 As Integer)

        Dim intCurValue As Integer = 0

        ' Unpacks the value ToArray stored: bit 1 goes to group 1, bit 2 to group 2 and bit 4 to
        ' group 3. Dividing each masked value by its bit gives 0 or 1; for example, 6 yields 0, 1,
        ' 1. Higher bits are ignored.
        intCurValue = GetPrmtrInt(strTab)
        intGrp1 = CInt((intCurValue And 1) / 1)
        intGrp2 = CInt((intCurValue And 2) / 2)
        intGrp3 = CInt((intCurValue And 4) / 4)

    End Sub

    ''' <summary>Enable/disable a datagridview cell.</summary>
    ''' <param name="dgCell">Datagridview cell</param>
    ''' <param name="blnEnable">**True** to enable the cell, **False** to disable</param>
    Public Sub EnableCell(ByRef dgCell As DataGridViewCell, ByVal blnEnable As Boolean)

        'reverse value
        dgCell.ReadOnly = Not blnEnable

        'turn background color off
        If blnEnable Then
            ' Enabling restores the column's default colours but leaves the cell's value as it is.
            dgCell.Style.BackColor = dgCell.OwningColumn.DefaultCellStyle.BackColor
            dgCell.Style.ForeColor = dgCell.OwningColumn.DefaultCellStyle.ForeColor
        Else
            ' Disabling greys the cell and clears its value, so a disabled group cannot stay
            ' selected and ToArray reads it as 0.
            dgCell.Style.BackColor = System.Drawing.Color.LightGray
            dgCell.Style.ForeColor = System.Drawing.Color.DarkGray
            dgCell.Value = CheckState.Unchecked
        End If

    End Sub

#Region "Enumerations"

    ''' <summary>
    ''' These values match what ToArray writes to the PrflBtnRadio key: 0, 1 and 2.
    ''' </summary>
    Friend Enum PrflBtnRadio
        Standard = 0
        Profile = 1
        UserChoice = 2
    End Enum

    ''' <summary>
    ''' Each member is a distinct power of two, so members can be added into one value that names a
    ''' unique set. For example, EmlHm + InbxHm = 68.
    ''' </summary>
    Friend Enum Tab
        EmlHm = 64
        EmlCstm = 32
        AptmntHm = 16
        AptmntCstm = 8
        InbxHm = 4
        ClndrHm = 2
        ExplCstm = 1

    End Enum
#End Region
End Module
