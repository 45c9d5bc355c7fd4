Option Compare Text
Option Explicit On
Imports System.Runtime.InteropServices
Module modCstmPrmtrs

    Private Const modCstmPrmtrs_marker As String = "^*|modCstmPrmtrs.bas,$Revision: 12 $,$Date: 1/20/13 8:27p $|"

    ''' <summary>
    ''' Holds the raw cookie text that GetCookies returns from the helper, as name=value entries
    ''' ended by ";". GetCookies writes it, and GetCookieStr and ReadCstmLogo read it, so GetCookies
    ''' has to run before either of them. It is set to an empty string when the helper reports "NO
    ''' COOKIES" or the request fails.
    ''' </summary>
    Private g_Cookies As String

    ''' <summary>
    ''' IEIsProtectedModeURL returns an HRESULT, and 0 (S_OK) means Internet Explorer would open the
    ''' URL in Protected Mode. IsPrtctd turns that result into a Boolean.
    ''' </summary>
    <DllImport("ieframe.dll", EntryPoint:="IEIsProtectedModeURL")> Public Function IEisProtectedModeURL(<[In](), MarshalAs(UnmanagedType.LPWStr)> ByVal lpszURL As String) As Integer
    End Function

    ''' <summary>
    ''' Returns True with PrmtrAbrvtn set when the name is known, and False with PrmtrAbrvtn left as
    ''' the caller passed it. ChngPrmtrArray uses the short name as the key for SetPrmtr when the
    ''' profile does not accept the long name.
    ''' </summary>
    Public Function VldCstmPrmtr(ByVal PrmtrNm As String, ByRef PrmtrAbrvtn As String) As Boolean

        'Determines whether a given parameter name exists and gets the abbreviated parameter name
        'Input Values:
        '   PrmtrNm - a string containing the name of the parameter
        'Output Values:
        '   PrmtrAbrvtn - a string containing the abbreviated name for the parameter
        'Return values:
        '   True - the function completed successfully AND
        '           a. the parameter name exists
        '   False - the function did not complete successfully OR
        '           a. the parameter name does not exist
        'Global Variables Used:
        '   None
        'Functions Called:
        '   None

        'Initialize variables
        VldCstmPrmtr = True

        ' Option Compare Text makes these matches case-insensitive, so "language" and "Language"
        ' both give "Lngge". The CSPPrmtr, CSPPrmtrLbl, CSPLst and CSPLstLbl names map to
        ' themselves.
        Select Case PrmtrNm
            Case "Alt Logo Displayed"
                PrmtrAbrvtn = "UseDsplyLogo"
            Case "Alt Logo Hyperlink"
                PrmtrAbrvtn = "DsplyLnk"
            Case "Alt Logo Name"
                PrmtrAbrvtn = "DsplyLogo"
            Case "Alt Logo Text"
                PrmtrAbrvtn = "DsplyTxt"
            Case "Control Caption"
                PrmtrAbrvtn = "CntrlBtnCptn"
            Case "Control Drop Down"
                PrmtrAbrvtn = "CntrlBtn"
            Case "Control Tooltip"
                PrmtrAbrvtn = "CntrlBtnTltp"
            Case "Edit Buttons"
                PrmtrAbrvtn = "EditAccess"
            Case "Logo Hyperlink"
                PrmtrAbrvtn = "CSPWebSite"
            Case "Logo Text"
                PrmtrAbrvtn = "AltLogoTxt"
            Case "Message Hyperlink"
                PrmtrAbrvtn = "MessageLink"
            Case "Message Text"
                PrmtrAbrvtn = "AltMsgTxt"
            Case "Message URL"
                PrmtrAbrvtn = "Message"
            Case "Outlook Command Bar Name"
                PrmtrAbrvtn = "OECmdBrNm"
            Case "Separator Text"
                PrmtrAbrvtn = "SeparatorTxt"
            Case "WD Brand Name"
                PrmtrAbrvtn = "BrndNm"
            Case "WD Host"
                PrmtrAbrvtn = "HstNm"
            Case "WD Service Provider"
                PrmtrAbrvtn = "SrvcPrvdr"
            Case "Word Command Bar Name"
                PrmtrAbrvtn = "WECmdBrNm"
            Case "Ribbon Tab Label"
                PrmtrAbrvtn = "CstmTbLbl"
            Case "Ribbon Group Label"
                PrmtrAbrvtn = "CstmGrpLbl"
            Case "Option Tab Label"
                PrmtrAbrvtn = "OptnCptn"
            Case "WS Host URL"
                PrmtrAbrvtn = "WbSrvcURL"
            Case "Show Welcome"
                PrmtrAbrvtn = "ShwWlcm"
            Case "Language"
                PrmtrAbrvtn = "Lngge"
            Case "Custom Parameter 1"
                PrmtrAbrvtn = "CstmPrmtr1"
            Case "Custom Parameter 2"
                PrmtrAbrvtn = "CstmPrmtr2"
            Case "Custom Parameter 3"
                PrmtrAbrvtn = "CstmPrmtr3"
            Case "Custom Parameter 4"
                PrmtrAbrvtn = "CstmPrmtr4"
            Case "CSPPrmtr0"
                PrmtrAbrvtn = "CSPPrmtr0"
            Case "CSPPrmtr1"
                PrmtrAbrvtn = "CSPPrmtr1"
            Case "CSPPrmtr2"
                PrmtrAbrvtn = "CSPPrmtr2"
            Case "CSPPrmtr3"
                PrmtrAbrvtn = "CSPPrmtr3"
            Case "CSPPrmtr4"
                PrmtrAbrvtn = "CSPPrmtr4"
            Case "CSPPrmtr5"
                PrmtrAbrvtn = "CSPPrmtr5"
            Case "CSPPrmtr6"
                PrmtrAbrvtn = "CSPPrmtr6"
            Case "CSPPrmtr7"
                PrmtrAbrvtn = "CSPPrmtr7"
            Case "CSPPrmtr8"
                PrmtrAbrvtn = "CSPPrmtr8"
            Case "CSPPrmtr9"
                PrmtrAbrvtn = "CSPPrmtr9"
            Case "CSPPrmtrLbl0"
                PrmtrAbrvtn = "CSPPrmtrLbl0"
            Case "CSPPrmtrLbl1"
                PrmtrAbrvtn = "CSPPrmtrLbl1"
            Case "CSPPrmtrLbl2"
                PrmtrAbrvtn = "CSPPrmtrLbl2"
            Case "CSPPrmtrLbl3"
                PrmtrAbrvtn = "CSPPrmtrLbl3"
            Case "CSPPrmtrLbl4"
                PrmtrAbrvtn = "CSPPrmtrLbl4"
            Case "CSPPrmtrLbl5"
                PrmtrAbrvtn = "CSPPrmtrLbl5"
            Case "CSPPrmtrLbl6"
                PrmtrAbrvtn = "CSPPrmtrLbl6"
            Case "CSPPrmtrLbl7"
                PrmtrAbrvtn = "CSPPrmtrLbl7"
            Case "CSPPrmtrLbl8"
                PrmtrAbrvtn = "CSPPrmtrLbl8"
            Case "CSPPrmtrLbl9"
                PrmtrAbrvtn = "CSPPrmtrLbl9"
            Case "CSPLst0"
                PrmtrAbrvtn = "CSPLst0"
            Case "CSPLst1"
                PrmtrAbrvtn = "CSPLst1"
            Case "CSPLstLbl0"
                PrmtrAbrvtn = "CSPLstLbl0"
            Case "CSPLstLbl1"
                PrmtrAbrvtn = "CSPLstLbl1"
            Case "Form Icon"
                PrmtrAbrvtn = "FrmIcn"
            Case "Welcome Text"
                PrmtrAbrvtn = "WlcmTxt"
            Case "Banner"
                PrmtrAbrvtn = "Bnr"
            Case "SetUp Form Instructions"
                PrmtrAbrvtn = "CSPStUpInstrctns"
            Case "Setup Form Title"
                PrmtrAbrvtn = "CSPStUpFrmTtl"
            Case "Run Once"
                PrmtrAbrvtn = "RnOnc"
            Case "Run Setup"
                PrmtrAbrvtn = "RnStUp"
            Case "Purchase Page"
                PrmtrAbrvtn = "RgstrtnPg"
            Case "Insertion Point"
                PrmtrAbrvtn = "Insert"
            Case "Use Profile Button"
                PrmtrAbrvtn = "ShwPrflBtn"
            Case "Profile Checkbox Label"
                PrmtrAbrvtn = "PrflOptnChkBxLbl"
            Case "User Can Choose Profile"
                PrmtrAbrvtn = "ShwPrflOptnChkBx"
            ' Only this branch returns False, because the result was set to True before the
            ' Select.
            Case Else
                'Invalid parameter name
                VldCstmPrmtr = False
        End Select

    End Function

    ''' <summary>
    ''' Cookies "Button1" to "Button5" fill columns 0 to 4 of the button array, so the column number
    ''' is the cookie number minus one. A missing cookie gives an empty string, and ChngBtnArray
    ''' leaves that column unchanged.
    ''' </summary>
    Public Sub ReadCstmBtns()

        'Reads the information on the custom buttons from the custom data file
        'Input Values:
        '   None
        'Output Values:
        '   None
        'Global Variables Used:
        '   g_Cookies - the button information written as NVPs
        '   CBButtonArray - the collab addin control button array
        'Functions Called:
        '   GetCookieStr
        '   ChngBtnArray

        'Get button 1 information
        Dim CookieString As String = GetCookieStr("Button1")
        ' Column 0 belongs to cookie "Button1". The button number in messages from ChngBtnArray
        ' and SetBtn is this zero-based column.
        ChngBtnArray(0, CookieString)
        'Get button 2 information
        CookieString = GetCookieStr("Button2")
        ChngBtnArray(1, CookieString)
        'Get button 3 information
        CookieString = GetCookieStr("Button3")
        ChngBtnArray(2, CookieString)
        'Get button 4 information
        CookieString = GetCookieStr("Button4")
        ChngBtnArray(3, CookieString)
        'Get button 5 information
        CookieString = GetCookieStr("Button5")
        ChngBtnArray(4, CookieString)

    End Sub

    ''' <summary>
    ''' Walks an input ending in "|", such as "Caption=Go|Tooltip=Run|", as repeated name=value|
    ''' pairs, and passes each pair to SetBtn. An empty string skips the loop, so the column keeps
    ''' its old values.
    ''' </summary>
    Private Sub ChngBtnArray(ByVal Btn As Integer, ByVal ThisCookie As String)

        'Gets the button NVPs and updates the CBButtonArray
        'Input values:
        '   Btn - the button number
        '   ThisCookie - the NVPs for the button
        'Output values:
        '   None
        'Global variables used:
        '   None
        'Functions called:
        '   SetBtn
        '   MsgBoxMsg

        If ThisCookie <> "" Then
            Dim Ln As Integer
            Dim Pos As Integer
            Dim Nm As String
            Dim DlmPos As Integer
            Dim NvLn As Integer
            Dim Vlu As String

            'Loop through the cookies
            Pos = 1
            ' Pos is the 1-based start of the next pair. Each pass moves it past one "|", so for
            ' "Caption=Go|Tooltip=Run|" it goes 1, 12, 24, and the loop ends once Pos passes the
            ' length of 23.
            While Pos <= Len(ThisCookie)
                'Get the next parameter name
                DlmPos = InStr(Pos, ThisCookie, "=")
                ' With Pos=1 and "=" at 8, Ln is 7, and Mid gives "Caption".
                Ln = DlmPos - Pos
                Nm = Trim(Mid(ThisCookie, Pos, Ln))
                ' Pos moves to the first character of the value, just past the "=".
                Pos = DlmPos + 1
                'Get the parameter value.  There may not be any value after the second delimiter.  If there isn't, we've
                '   gone to far and didn't find the semi-colon before the next group of NVPs.
                DlmPos = 0
                ' The value runs up to the next "|". With Pos=9 and "|" at 11, NvLn is 2 and the
                ' value is "Go".
                DlmPos = InStr(Pos, ThisCookie, "|")
                ' Without a closing "|", the pairs already read stay applied, the rest of this
                ' button's text is dropped, and a warning is shown.
                If DlmPos = 0 Then
                    MsgBoxMsg("Message ID 5000 - No value for Button " & Btn & ", Name " & Nm, MsgBoxStyle.Exclamation)
                    Exit While
                End If
                NvLn = DlmPos - Pos
                Vlu = Trim(Mid(ThisCookie, Pos, NvLn))
                Pos = DlmPos + 1
                ' Values are trimmed here and again in SetBtn, so spaces around "=" or "|" do not
                ' reach the array.
                SetBtn(Btn, Nm, Vlu)
            End While
        End If

    End Sub

    ''' <summary>
    ''' The order of steps matters. GetCookies must fill g_Cookies before the three readers run.
    ''' FxBtns runs after ReadCstmBtns so its forced values replace anything the cookies set.
    ''' UpdateData runs last so it gets the corrected button array.
    ''' </summary>
    Public Sub ReadCstmData()

        'Reads the custom data contained in the cookies into memory
        'Input Values:
        '   None
        'Output Values:
        '   None
        'Global Variables Used:
        '   None
        'Functions Called:
        '   GetPrmtr
        '   GetCookies
        '   ReadCstmBtns
        '   ReadCstmPrmtrs
        '   ReadCstmLogo
        '   FxBtns
        '   UpdateData

        'Initialize variables
        Dim filePath As String = ""
        ' The customization value from GetPrmtr is used as the URL whose cookies are fetched. When
        ' it is empty or only spaces, nothing is read and the current settings stay as they are.
        GetPrmtr("CstmztnFlNm", filePath)

        'Read the data from the custom file that resides in the path
        '   specified in the script
        If Trim(filePath) <> "" Then
            'Get the cookies.
            GetCookies(filePath)
            'Get the button and parameter data from the cookie.
            ReadCstmBtns()
            ' Parameters are read before the logo because ReadCstmLogo checks UseDsplyLogo and
            ' DsplyLogo, which ReadCstmPrmtrs may have just set.
            ReadCstmPrmtrs()
            ReadCstmLogo()
            'Update INI buttons array.
            FxBtns()
            ' Runs only when a customization value was found, after every value in memory has been
            ' updated.
            ParametersINI.UpdateData()
        End If

    End Sub

    ''' <summary>
    ''' Reads the single "Parameters" cookie, which holds every setting as "Long Name=value|" pairs.
    ''' ChngPrmtrArray applies them.
    ''' </summary>
    Public Sub ReadCstmPrmtrs()

        'Reads the information on the parameters from the custom data file
        'Input Values:
        '   None
        'Output Values:
        '   None
        'Global Variables Used:
        '   g_Cookies - the button information written as NVPs
        '   g_objCurrentProfile - The current Profile
        'Functions Called:
        '   GetCookieStr
        '   VldCstmPrmtr
        '   GetPrmtr
        '   MsgBoxMsg
        Dim CookieString As String = GetCookieStr("Parameters")

        ChngPrmtrArray(CookieString)

    End Sub

    ''' <summary>
    ''' Uses the same name=value| walk as ChngBtnArray, but for the long parameter names that
    ''' VldCstmPrmtr checks. It is public, so callers can pass in a string that did not come from
    ''' the cookies, and it should end in "|" like the output of GetCookieStr.
    ''' </summary>
    Public Sub ChngPrmtrArray(ByVal ThisString As String)

        'Gets the parameter NVPs and updates the PrmtrArray
        'Input values:
        '   ThisCookie - the NVPs for the button
        'Output values:
        '   None
        'Global variables used:
        '   None
        'Functions called:
        '   SetPrmtr
        '   MsgBoxMsg
        Dim Ln As Integer
        Dim Pos As Integer
        Dim Nm As String
        Dim DlmPos As Integer
        Dim NvLn As Integer
        Dim Vlu As String
        Dim strPrmtrAbrvtn As String = ""
        'Loop through the File string.  The first NVP contains the Parameter Name and the Parameter value.
        Pos = 1
        ' An empty string skips the loop, so nothing is changed and no message is shown.
        While Pos <= Len(ThisString)
            'Get the next parameter name
            DlmPos = InStr(Pos, ThisString, "=")
            Ln = DlmPos - Pos
            Nm = Trim(Mid(ThisString, Pos, Ln))
            Pos = DlmPos + 1
            'Get the parameter value.  There may not be any value after the second delimiter.  If there isn't, we've
            '   gone to far and didn't find the semi-colon before the next group of NVPs.
            DlmPos = 0
            DlmPos = InStr(Pos, ThisString, "|")
            If DlmPos = 0 Then
                MsgBoxMsg("Message ID 5001 - No value for Parameter Name " & Nm, MsgBoxStyle.Critical)
                Exit While
            End If
            NvLn = DlmPos - Pos
            Vlu = Trim(Mid(ThisString, Pos, NvLn))
            Pos = DlmPos + 1
            ' The profile gets the first chance with the long name. Only when setPropertyByName
            ' returns False does SetPrmtr store the value under the short name, so a name the
            ' profile knows never reaches SetPrmtr.
            If VldCstmPrmtr(Nm, strPrmtrAbrvtn) Then
                'Set the value.  The property setting function handles the special parameters.
                If Not g_objCurrentProfile.setPropertyByName(Nm, Vlu) Then
                    'Profile property name was not found.  Use the older parameters methods.
                    SetPrmtr(strPrmtrAbrvtn, Vlu)
                End If
            Else
                'Must be a new parameter.  Other than that, the parameter name was not
                '   found.  This should not be happening.
                MsgBoxMsg("Message ID 5002 - Invalid Parameter Name " & Nm & ". The parameter has not been updated.", MsgBoxStyle.Critical)
                ' An unknown name is reported and skipped, and the walk carries on with the next
                ' pair because Pos already points past the "|".
                Continue While
            End If
        End While

    End Sub

    ''' <summary>
    ''' Rebuilds the logo only when all of these hold: DsplyLogoLcns is "1", UseDsplyLogo is "1",
    ''' DsplyLogo names a file, and the cookies contain "Logo=". Any runtime error, including the
    ''' IOException thrown below, goes to ErrorHandler, which shows message 5004 and ends the
    ''' routine.
    ''' </summary>
    Private Sub ReadCstmLogo()

        'Get the custom logo from the cookies.  This code takes the Logo NVP
        '   and converts it to a file that it saves in the data directory.  It
        '   also computes a CRC and updates CRC parameter with the new value.
        'Input Values:
        '   None
        'Output Values:
        '   None
        'Global Variables Used:
        '   g_Data - the free text from the customer
        'Functions Called:
        '   Base64 class for conversion 
        '   CRC32 class for CRC generation

        On Error GoTo ErrorHandler

        'Initialize variables
        Dim theData As String = ""
        Dim strFileName As String = ""
        Dim intWork As Integer
        Dim intStartPos As Integer
        Dim objCy As CBase64
        Dim bytDcd() As Byte
        Dim objCrC As CRC32
        Dim lngWork As Long
        Dim strCRCString As String
        Dim strIPWork As String = ""
        Dim fsd As System.IO.FileStream = Nothing

        ' These values can come from ReadCstmPrmtrs, which runs just before this routine in
        ' ReadCstmData.
        GetPrmtr("DsplyLogoLcns", theData)
        GetPrmtr("UseDsplyLogo", strIPWork)
        GetPrmtr("DsplyLogo", strFileName)
        ' Option Compare Text makes these comparisons case-insensitive. CompareMethod.Text also
        ' makes the "Logo=" search case-insensitive.
        If theData = "1" And strIPWork = "1" And _
                strFileName <> "" And _
                (InStr(g_Cookies, "Logo=", CompareMethod.Text) <> 0) Then
            'We are only going to do this for certain situations.
            'If any of the conditions are not true, there is no
            '   customization going on for the logo and the shipping logo
            '   will be used.  This includes custom logo not used.
            'Create the logo.  Convert the NVP in the cookie to a string
            '   because that's what the conversion class requires.
            'We now have a logo file from the customer so we need to generate
            '   a CRC for the image file
            'If the Logo name is the standard logo name, we have a problem
            If strFileName = "JCSOAdIn.jpg" Then
                ' Asking to replace the standard logo file name turns the custom logo off and
                ' stops, leaving the standard image untouched.
                SetPrmtr("UseDsplyLogo", "0")
                MsgBoxMsg("Message ID 5003 - The Customization process is trying to change the" & _
                    " RENRAVEL Technologies Logo image." & Environment.NewLine & _
                    "This is not a valid option." & Environment.NewLine & _
                    "The Logo Customization Process is being aborted.", 16)
            Else
                ' Adding 5 skips the five characters of "Logo=". If "Logo=" starts at 40, the
                ' value starts at 45.
                intStartPos = InStr(g_Cookies, "Logo=", CompareMethod.Text) + 5
                intWork = InStr(intStartPos, g_Cookies, ";", CompareMethod.Text)
                ' The encoded value runs up to the next ";". If ";" is at 60, 15 characters are
                ' taken from position 45.
                strIPWork = Mid(g_Cookies, intStartPos, intWork - intStartPos)
                strIPWork = UnEscape(strIPWork)
                ' Values end in "|" like the other name=value pairs, and that character is not
                ' part of the Base64 text, so it is removed before decoding.
                If Right(strIPWork, 1) = "|" Then strIPWork = Left(strIPWork, Len(strIPWork) - 1)
                objCy = New CBase64
                ' UnEscape has already turned "%XX" escapes back into characters, so Base64
                ' characters such as "+", "/" and "=" are literal when they reach the decoder.
                bytDcd = objCy.Decode(strIPWork)
                'We need to write the decoded base64 to the Data folder with the
                '   file name from the cookies.
                'Create Full File Name
                strFileName = g_DataFolder & "\" & strFileName
                'The file has to stay inside the Data Folder
                Dim strDataRoot As String = System.IO.Path.GetFullPath(g_DataFolder & "\")
                ' GetFullPath resolves parts such as "..", so a cookie file name like "..\x.jpg"
                ' resolves outside the data folder. The check then throws, and the error handler
                ' reports the failure without writing the file.
                If Not System.IO.Path.GetFullPath(strFileName).StartsWith(strDataRoot, StringComparison.OrdinalIgnoreCase) Then
                    Throw New System.IO.IOException("The logo file name does not name a file in the data folder.")
                End If
                'Write the base64 decoded content to a bitmap file in the Data Folder
                fsd = New System.IO.FileStream( _
                    strFileName, _
                    System.IO.FileMode.Create, _
                    System.IO.FileAccess.ReadWrite)
                ' FileMode.Create replaces any existing file with the same name.
                Dim bwr As New System.IO.BinaryWriter(fsd)
                bwr.Write(bytDcd)
                'Generate CRC
                objCrC = New CRC32
                ' The checksum is computed over the decoded bytes just written, read back from the
                ' start of the same open stream.
                fsd.Position = 0
                lngWork = objCrC.GetCrc32(fsd)
                ' Hex gives up to 8 hexadecimal digits for the 32-bit CRC, and Right keeps at most
                ' the last 8. For example, &HFFFFFFFF becomes "FFFFFFFF" and 255 becomes "FF".
                strCRCString = Right(Hex(lngWork), 8)
                'Update CRC in Parameters
                SetPrmtr("DsplyLogoCRC", strCRCString)
            End If
        End If

        GoTo ExitRoutine

' Any failure after On Error GoTo ends here, so a partly written file is reported instead of
' crashing the add-in.
ErrorHandler:
        MsgBoxMsg("Message ID 5004 - The Customization process could not create the custom logo." & _
            Environment.NewLine & "The Logo Customization Process is being aborted." & _
            Environment.NewLine & "Error Description: " & Err.Description, 16)
        ' Resume clears the error state before cleanup, so the cleanup code does not see the
        ' failed error.
        Resume ExitRoutine
ExitRoutine:
        'Cleanup
        On Error Resume Next
        ' The cleanup runs on both the normal path and the error path, and On Error Resume Next
        ' lets it finish whatever state the objects are in.
        objCy = Nothing
        objCrC = Nothing
        If fsd IsNot Nothing Then fsd.Dispose()

    End Sub

    ''' <summary>
    ''' Replaces each "%" plus two hex digits with the character for that code, scanning from left
    ''' to right. For example, "A%20B%3D" becomes "A B=". A string with no "%" is returned
    ''' unchanged.
    ''' </summary>
    Public Function UnEscape(ByVal ThisString As String) As String

        'Unescapes the characters in the string coming from the quick parts
        'Input Values:
        '   ThisString - the string that needs to be unescaped
        'Output Values:
        '   UnEscape - the string that has been unescaped
        'Global Variables Used:
        '   None
        'Functions Called:
        '   None

        Dim Pos As Integer
        'See if there are any escaped characters in this string
        Pos = InStr(ThisString, "%")

        ' A "%" that is not followed by valid hex makes CInt fail. With Resume Next, the loop
        ' keeps going instead of stopping.
        On Error Resume Next

        'If there are escaped characters, unescape them and look for more
        While Pos <> 0
            ' For "A%20B", Pos is 2, so the result is "A" plus Chr(&H20) plus "B", which is "A B".
            ThisString = Left(ThisString, Pos - 1) & _
                Chr(CInt("&H" & Mid(ThisString, Pos + 1, 2))) & _
                Mid(ThisString, Pos + 3, Len(ThisString))

            ' The search starts one past the character just decoded, so an escaped "%" (written
            ' "%25") is not decoded a second time.
            Pos = InStr(Pos + 1, ThisString, "%")
        End While
        UnEscape = ThisString

    End Function

    ''' <summary>
    ''' Returns the named cookie's value unescaped, with no leading "|" and exactly one trailing "|"
    ''' added when it was missing, which is the form the parse loops expect. A name not found in
    ''' g_Cookies gives an empty string.
    ''' </summary>
    Private Function GetCookieStr(ByVal CookieName As String) As String

        'Get the string for the named cookie
        'Input values:
        '   CookieName - the cookie identifer
        'Output values:
        '   GetCookieStr - the string for the named cookie.
        'Global variables used:
        '   g_Cookies - the cookie string
        'Functions called:
        '   Unescape - unescape the content of the cookie information.

        Dim Ln As Integer
        Dim Pos As Integer
        Dim CkStr As String

        'Find the position of the cookie
        Pos = InStr(g_Cookies, CookieName)

        'If the cookie doesn't exist, return an empty string
        If Pos <> 0 Then
            'If the cookie exists, extract the string for it and
            '   decode it into CkStr
            Pos = Pos + Len(CookieName) + 1
            ' The length of the name plus one skips the name and its "=". For
            ' "Button1=Caption=Go;", the value "Caption=Go" runs up to the ";".
            Ln = InStr(Pos, g_Cookies, ";") - Pos
            CkStr = Mid(g_Cookies, Pos, Ln)
            CkStr = UnEscape(CkStr)
            ' A trailing "|" guarantees the parse loop finds a delimiter after the last value. For
            ' example, "Caption=Go" becomes "Caption=Go|".
            If Right(CkStr, 1) <> "|" Then CkStr = CkStr + "|"
            'If the first character is a "|", then strip it out of CkStr
            If Left(CkStr, 1) = "|" Then CkStr = Right(CkStr, Len(CkStr) - 1)
            GetCookieStr = CkStr
        Else
            'No cookie exists so return the empty string
            GetCookieStr = ""
        End If

    End Function

    ''' <summary>
    ''' Starts the CookieServer.exe helper from the add-in's own folder and reads the cookies for
    ''' CookieURL from it through SystemIONamedPipeClient. The result always ends up in g_Cookies,
    ''' and is an empty string when there are no cookies or on any error.
    ''' </summary>
    Private Sub GetCookies(ByVal CookieURL As String)

        'Get the cookies from Internet Explorer.
        'Input Values:
        '   CookieURL - URL used to retrieve the cookie
        'Output Values:
        '   None
        'Global Variables Used:
        '   g_Cookies - cookie information stored as NVPs
        'Functions Called:
        '   None
        Try

            Dim myDir As String = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase)
            myDir = Replace(Replace(myDir, "file:\", ""), "file:", "")
            ' When the URL opens in Protected Mode and the OS version value is 6 or higher, the
            ' helper is first started at low integrity through LowProcess.
            If IsPrtctd(CookieURL) And g_OSVrsn >= 6 Then
                LowProcess.CreateLowIntegrityProcess(myDir & "\CookieServer.exe")
                g_Cookies = SystemIONamedPipeClient.OpenClientPipe(CookieURL)
                ' If the low-integrity helper finds no cookies, the helper is started again
                ' normally and asked a second time.
                If g_Cookies = "NO COOKIES" Then
                    System.Diagnostics.Process.Start(myDir & "\CookieServer.exe")
                    g_Cookies = SystemIONamedPipeClient.OpenClientPipe(CookieURL)
                End If
            Else
                System.Diagnostics.Process.Start(myDir & "\CookieServer.exe")
                g_Cookies = SystemIONamedPipeClient.OpenClientPipe(CookieURL)
            End If
            ' The "NO COOKIES" reply becomes an empty string, so GetCookieStr and ReadCstmLogo
            ' find no entries and change nothing.
            If g_Cookies = "NO COOKIES" Then g_Cookies = String.Empty
        Catch ex As Exception
            ' On failure the user sees the full exception text, and g_Cookies is cleared so no
            ' stale cookie text is read afterwards.
            MsgBoxMsg("ERROR REQUESTING COOKIES" & vbCrLf & ex.ToString, MsgBoxStyle.Critical)
            g_Cookies = ""
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when IEIsProtectedModeURL returns 0.
    ''' </summary>
    Public Function IsPrtctd(ByVal strCkURL As String) As Boolean

        ' Starting at 1 means a failed call, skipped by On Error Resume Next, leaves a non-zero
        ' value and the function returns False.
        Dim ieResult As Integer = 1

        On Error Resume Next
        ieResult = IEisProtectedModeURL(strCkURL)
        If ieResult = 0 Then
            IsPrtctd = True
        Else
            IsPrtctd = False
        End If

    End Function

    ''' <summary>
    ''' Writes a trimmed value into row GetBtnIndx(BtnNm) of column Btn. An unknown name is reported
    ''' and the array is left as it was.
    ''' </summary>
    Private Sub SetBtn(ByVal Btn As Integer, ByVal BtnNm As String, ByVal BtnVlu As String)

        'Sets the value of the button name in CBButtonArray corresponding to the
        '   name
        'Input values:
        '   Btn - the button number
        '   BtnNm - the button name
        '   BtnVlu - the value for the button parameter
        'Output values:
        '   None
        'Global variables used:
        '   CBButtonArray - the list of button parameters
        'Functions called:
        '   GetBtnIndx - returns the array index for the name

        Dim BtnIndx As Integer

        ' For "Tooltip" in column 0, GetBtnIndx gives row 1, so the value goes to CBButtonArray(1,
        ' 0).
        If GetBtnIndx(BtnNm, BtnIndx) Then
            CBButtonArray(BtnIndx, Btn) = Trim(BtnVlu)
        Else
            MsgBoxMsg("Message ID 5003 - Invalid Name for Button " & Btn & ", Name " & _
                BtnNm & ", and Value " & BtnVlu & _
                ". The button has not been updated.", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Maps each button field name to its row in the button array, using rows 0 to 21. Returns
    ''' False and leaves BtnIndx unchanged for an unknown name.
    ''' </summary>
    Private Function GetBtnIndx(ByVal BtnNm As String, ByRef BtnIndx As Integer) As Boolean

        'Gets the index associated with a button name
        'Input values:
        '   BtnNm - the button name
        'Output values:
        '   BtnIndx - the index in CBButtonArray corresponding to the name
        'Global variables used:
        '   None
        'Functions called:
        '   None

        GetBtnIndx = True

        Select Case BtnNm
            Case "Button Type"
                BtnIndx = CBB_INDX_TYP
            Case "Caption"
                BtnIndx = CBB_INDX_CPTN
            Case "Edit Caption Tooltip"
                BtnIndx = CBBIndxEdtCptnTltp
            Case "Line1 Do Hyperlink"
                BtnIndx = CBB_INDX_L1_DO_URL
            Case "Line1 Font Size"
                BtnIndx = CBB_INDX_L1_FNT_SZ
            Case "Line1 Position"
                BtnIndx = CBB_INDX_L1_PSTN
            Case "Line1 Text After"
                BtnIndx = CBB_INDX_L1_TXT_AFTR
            Case "Line1 Text Before"
                BtnIndx = CBB_INDX_L1_TXT_BFR
            Case "Line1 Text To Display"
                BtnIndx = CBB_INDX_L1_TXT_TO_DSPLY
            Case "Line1 URL"
                BtnIndx = CBB_INDX_L1_URL_ADRS
            Case "Line2 Do Hyperlink"
                BtnIndx = CBB_INDX_L2_DO_URL
            Case "Line2 Font Size"
                BtnIndx = CBB_INDX_L2_FNT_SZ
            Case "Line2 Position"
                BtnIndx = CBB_INDX_L2_PSTN
            Case "Line2 Text After"
                BtnIndx = CBB_INDX_L2_TXT_AFTR
            Case "Line2 Text Before"
                BtnIndx = CBB_INDX_L2_TXT_BFR
            Case "Line2 Text To Display"
                BtnIndx = CBB_INDX_L2_TXT_TO_DSPLY
            Case "Line2 URL"
                BtnIndx = CBB_INDX_L2_URL_ADRS
            Case "Location"
                BtnIndx = CBBIndxApntmntLctn
            Case "Participant Code"
                BtnIndx = CBBIndxPrtcpntCd
            Case "Select Button Type"
                BtnIndx = CBBIndxSlctTyp
            Case "Show Button"
                BtnIndx = CBB_INDX_SHW_BTN
            Case "Tooltip"
                BtnIndx = CBB_INDX_TLTP
            Case Else
                GetBtnIndx = False
        End Select

    End Function

    ''' <summary>
    ''' After the cookies are read, forces fixed values onto every column of the button array by its
    ''' type in row 13. This replaces whatever the cookies put in those rows.
    ''' </summary>
    Private Sub FxBtns()

        'Set the button values that are not currently configurable but
        '   required for operation.
        'Input values:
        '   None
        'Output values:
        '   None
        'Global variables used:
        '   None
        'Functions called:
        '   None

        Dim InndxA As Integer

        'Loop through the existing ButtonPrmtrs
        For InndxA = 0 To UBound(ParametersINI.CBButtonArray, 2)
            'Does the position match a default button type?
            If CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, InndxA)) = BtnTyp.WebDialogs Then
                'No fonts on controls
                ParametersINI.CBButtonArray(CBB_INDX_L1_PSTN, InndxA) = "0"
                ParametersINI.CBButtonArray(CBB_INDX_L1_FNT_SZ, InndxA) = "0"
                ParametersINI.CBButtonArray(CBB_INDX_L2_PSTN, InndxA) = "0"
                ParametersINI.CBButtonArray(CBB_INDX_L2_FNT_SZ, InndxA) = "0"
            End If
            'Does the position match a default button type?
            If CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, InndxA)) = BtnTyp.Schedule Then
                'No hyperlink on line 1
                ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, InndxA) = "0"
                ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, InndxA) = ""
                ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, InndxA) = ""
                ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, InndxA) = ""
                'No fonts
                ParametersINI.CBButtonArray(CBB_INDX_L1_PSTN, InndxA) = "0"
                ParametersINI.CBButtonArray(CBB_INDX_L1_FNT_SZ, InndxA) = "0"
                'No prefix on line 2
                ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, InndxA) = ""
                ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, InndxA) = "0"
                ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, InndxA) = ""
                ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, InndxA) = ""
                ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, InndxA) = ""
                ParametersINI.CBButtonArray(CBB_INDX_L2_PSTN, InndxA) = "0"
                ParametersINI.CBButtonArray(CBB_INDX_L2_FNT_SZ, InndxA) = "0"
            End If
        Next

    End Sub

End Module
