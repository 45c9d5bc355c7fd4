Option Compare Text

Imports System.Reflection
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Interop.Word

Partial Module modOutlook
    Private Const modOutlook_marker As String = "^*|modOutlook.bas,$Revision: 28 $,$Date: 7/07/13 10:21p $|"

    Public g_UsrNm As String
    ''' <summary>
    ''' Major Outlook version number. 14 and above gets the newer customUI namespace, autoScale and
    ''' the backstage tab. 12 and above always edits through the Word editor and also gets the admin
    ''' dropdowns.
    ''' </summary>
    Public g_OLVrsn As Integer
    Public g_OSVrsn As Integer
    Public g_MyItmCls As Integer
    Public g_OECmdBrNm As String
    Public g_WECmdBrNm As String

    Public g_CntrlBtn As Boolean   'true if control button created
    Public Const g_CntrlBtnName As String = "RENRAVELCollabCntrl"
    Public Enum BdyTyp
        Eml
        Apntmnt
    End Enum

    ''' <summary>
    ''' Numeric body format codes compared with MailItem.BodyFormat. They have the same values as
    ''' Outlook's OlBodyFormat members, so Plain and RichText take the Body path and HTML takes the
    ''' HTMLBody path.
    ''' </summary>
    Public Const g_olFormatPlain As Integer = 1
    Public Const g_olFormatHTML As Integer = 2
    Public Const g_olFormatRichText As Integer = 3

    ''' <summary>
    ''' Cleared whenever a mail or appointment is sent or closed, so it never carries over to the
    ''' next item.
    ''' </summary>
    Public g_StaticBdy As String
    ''' <summary>
    ''' Set by HndlRgstrBtn from the IsRegistered result, and forced back to False when the
    ''' activation data cannot be stored.
    ''' </summary>
    Public g_RegMode As Boolean    ' true if in registered mode
    ''' <summary>
    ''' Only one schedule object and one WD object exist at a time for the whole add-in. RplcVrbls
    ''' reads both, and the send and close handlers set them to Nothing once the item they belong to
    ''' is finished.
    ''' </summary>
    Public g_objSchdl As clsSchdl
    Public g_objWD As clsWD
    ''' <summary>
    ''' Row indices into g_WndwIndx.
    ''' </summary>
    Public Const g_SchdlIndx As Integer = 0        'Schdl form in g_WndwIndx
    Public Const g_WDIndx As Integer = 1        'WD form in g_WndwIndx
    ''' <summary>
    ''' Change codes 0 to 3. HndlBtnClck tests g_LineChanges against these same numbers to add,
    ''' replace or remove location text.
    ''' </summary>
    Public Const g_NONE As Integer = 0
    Public Const g_ADD As Integer = 1
    Public Const g_CHANGE As Integer = 2
    Public Const g_DELETE As Integer = 3
    Public g_MlItmIndx As Integer
    Public Const g_WrdIndx As Integer = 5
    ''' <summary>
    ''' ANSI Win32 imports. SetWindowPos is reached only through SetTopmostWindow.
    ''' </summary>
    Public Declare Function FindWindow Lib "USER32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Private Declare Function SetWindowPos Lib "USER32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    'Indexed by [BtnIndx][InstncIndx]
    '   value is the button instance indx
    '   g_WndwIndx(0, x) = tMM Schedule Form is open with instance of BtnIndx
    '   g_WndwIndx(1, x) = tMM WD Form is open with instance of BtnIndx
    Public g_WndwIndx(,) As Integer = New Integer(1, 14) {}
    ''' <summary>
    ''' Set to 1 at the start of each normal button click and read again after DoSchdl or DoWD run.
    ''' 0 skips all body and location edits, while 1, 2 and 3 choose append, replace and remove.
    ''' </summary>
    Public g_LineChanges As Integer = 0 'number of lines changed
    'Indexed by [Ln#][InstncId]
    '   g_BtnInstncMlItm(0, x) = Snd Rtrn message ID for Body of first line of Message body
    '   g_BtnInstncMlItm(1, x) = Snd Rtrn message ID for Body of second line of Message body
    '   g_BtnInstncMlItm(2, x) = Snd Rtrn message ID for Body of word line of Message body
    '   g_BtnInstncMlItm(3, x) = Snd Rtrn message ID for Subject line of Message
    '   g_BtnInstncMlItm(4, x) = Snd Rtrn message ID for EmlAddres line of Message
    '   g_BtnInstncMlItm(5, x) = Snd Rtrn Handle of the Message
    Public g_BtnInstncMlItm(5, 14) As Long
    ' Indexed by Handle of the message
    Public g_LctnStrng(14) As String
    ''' <summary>
    ''' Builds the customUI XML for one Outlook ribbon ID. Each inspector type first looks for a
    ''' custom ribbon file in the data folder. When one is found, its tab markup is used as it
    ''' stands; otherwise tabs are assembled from GetGroups using the button table. Any ID other
    ''' than the three handled returns an empty string, and so does any case where no tab or
    ''' backstage content is produced.
    ''' </summary>
    Public Function GetRibbonXML(ByVal RbnID As String) As String
        Const StrtCstmTbLbl As String = "CstmTbLbl"
        Dim strXML As String = ""
        Dim strCstmExplrTb As String = ""
        Dim strEmlHmGrp As String = String.Empty, strEmlCstmGrp As String = String.Empty
        Dim strAptHmGrp As String = String.Empty, strAptCstmGrp As String = String.Empty
        Dim strInbxHmGrp As String = String.Empty
        Dim strClndrHmGrp As String = String.Empty
        Dim strEmlHmTb As String = String.Empty, strEmlCstmTb As String = String.Empty
        Dim strAptHmTb As String = String.Empty, strAptCstmTb As String = String.Empty
        Dim strInbxHmTb As String = String.Empty, strClndrHmTb As String = String.Empty
        Dim strExplrCstmTb As String = String.Empty
        Dim strBckStgOtlk As String = String.Empty, strTab As String = ""
        Dim strTmpRbn As String = "", strGetTabGrp As String = ""
        Dim strOptnCptn As String = "", strCstmTbLbl As String = ""
        Dim strAutoScale As String, strOLNM As String
        'Custom[Item] file should replace standard when an instance of Outlook item found
        ' This esures that only one Item of that type appears in explorer
        Const CallBack As String = "Ribbon_OnLoad"
        Const RbnExplrFl As String = "RbnExplorer"
        Const RbnEmlFl As String = "RbnEMail"
        Const RbnAptFl As String = "RbnAppointment"
        Const EmlHmGrp As String = "EmlHmGrp"
        Const AptHmGrp As String = "AptHmGrp"
        Const InbxEmlHmGrp As String = "InbxEmlHmGrp"
        Const InbxAptHmGrp As String = "InbxAptHmGrp"
        Const ClndrEmlHmGrp As String = "ClndrEmlHmGrp"
        Const ClndrAptHmGrp As String = "ClndrAptHmGrp"
        Const EmlCstmGrp As String = "EmlCstmGrp"
        Const AptCstmGrp As String = "AptCstmGrp"
        Const ExplrEmlCstmGrp As String = "ExplrEmlCstmGrp"
        Const ExplrAptCstmGrp As String = "ExplrAptCstmGrp"
        Dim MyCstmRbn As String = ""
        Dim iRtrn As Integer

        ' Version 14 and above passes autoScale through the group labels. strAutoScale begins with
        ' a space and a quote, so when it is appended inside a label it closes the label value and
        ' adds autoScale as its own attribute, giving label="Tools " autoScale="true".
        If g_OLVrsn >= OlVrsn.OL2010 Then
            strOLNM = "http://schemas.microsoft.com/office/2009/07/customui"
            strAutoScale = " """ + " autoScale=" + """true"
        Else
            strAutoScale = ""
            strOLNM = "http://schemas.microsoft.com/office/2006/01/customui"
        End If
        Select Case RbnID
            Case "Microsoft.Outlook.Mail.Compose"
                ' A custom RbnEMail.xml file replaces both the home-tab groups and the custom tab.
                ' Only its tab markup is kept, by getCstmRbn.
                If getCstmRbn(RbnEmlFl, MyCstmRbn) Then
                    strEmlHmGrp = MyCstmRbn
                Else
                    ' Groups are added to the built-in new-message tab through idMso. The tab
                    ' element is emitted only when at least one group has buttons.
                    strEmlHmTb = GetGroups(EmlHmGrp, strAutoScale, "Email Home")
                    If strEmlHmTb <> String.Empty Then strEmlHmGrp = "<tab " + "idMso=" + ControlChars.Quote + "TabNewMailMessage" + ControlChars.Quote + ">" + strEmlHmTb + "</tab>"
                    ' The custom tab label comes from the CstmTbLbl parameter. The tab appears
                    ' only when the Email Custom groups produce buttons.
                    strCstmTbLbl = Parameters.GetPrmtr(StrtCstmTbLbl)
                    strEmlCstmTb = GetGroups(EmlCstmGrp, strAutoScale, "Email Custom")
                    If strEmlCstmTb <> String.Empty Then
                        strEmlCstmGrp = "<tab id=" + ControlChars.Quote + "EmlCstmTb"
                        strEmlCstmGrp += ControlChars.Quote + " label=" + ControlChars.Quote + strCstmTbLbl + ControlChars.Quote
                        strEmlCstmGrp += ">" + strEmlCstmTb + "</tab>"
                    End If
                End If
            ' Same pattern as mail: a custom file wins; otherwise the built-in appointment tab is
            ' used, plus an optional labelled custom tab.
            Case "Microsoft.Outlook.Appointment"
                If getCstmRbn(RbnAptFl, MyCstmRbn) Then
                    strAptHmGrp = MyCstmRbn
                Else
                    strAptHmTb = GetGroups(AptHmGrp, strAutoScale, "Appointment Home")
                    If strAptHmTb <> String.Empty Then strAptHmGrp = "<tab " + "idMso=" + ControlChars.Quote + "TabAppointment" + ControlChars.Quote + ">" + strAptHmTb + "</tab>"
                    strCstmTbLbl = Parameters.GetPrmtr(StrtCstmTbLbl)
                    strAptCstmTb = GetGroups(AptCstmGrp, strAutoScale, "Appointment Custom")
                    If strAptCstmTb <> String.Empty Then
                        strAptCstmGrp = "<tab id=" + ControlChars.Quote
                        strAptCstmGrp += "AptCstmTb" + ControlChars.Quote + " label=" + ControlChars.Quote + strCstmTbLbl + ControlChars.Quote
                        strAptCstmGrp += ">" + strAptCstmTb + "</tab>"
                    End If
                End If
            Case "Microsoft.Outlook.Explorer"
                If getCstmRbn(RbnExplrFl, MyCstmRbn) Then
                    strInbxHmGrp = MyCstmRbn
                Else
                    'create the explorer ribbon
                    Parameters.GetPrmtr("RbnExplr", strGetTabGrp)
                    If strGetTabGrp = "1" Then
                        ' A positive Inbox Open Email value picks the InbxEmlHmGrp IDs; anything
                        ' else, including 0, picks InbxAptHmGrp. The same choice is made for the
                        ' calendar and custom explorer tabs below. The chosen ID also prefixes
                        ' every group and button ID inside that tab.
                        iRtrn = Parameters.GetPrmtrInt("Inbox Open Email")
                        If iRtrn > 0 Then
                            strTab = InbxEmlHmGrp
                        Else
                            strTab = InbxAptHmGrp
                        End If
                        strInbxHmTb = GetGroups(strTab, strAutoScale, "Inbox Home")
                        If strInbxHmTb <> String.Empty Then strInbxHmGrp = "<tab " + "idMso=" + ControlChars.Quote + "TabMail" + ControlChars.Quote + ">" + strInbxHmTb + "</tab>"

                        iRtrn = Parameters.GetPrmtrInt("Calendar Open Email")
                        If iRtrn > 0 Then
                            strTab = ClndrEmlHmGrp
                        Else
                            strTab = ClndrAptHmGrp
                        End If
                        strClndrHmTb = GetGroups(strTab, strAutoScale, "Calendar Home")
                        If strClndrHmTb <> String.Empty Then strClndrHmGrp = "<tab " + "idMso=" + ControlChars.Quote + "TabCalendar" + ControlChars.Quote + ">" + strClndrHmTb + "</tab>"

                        iRtrn = Parameters.GetPrmtrInt("Explorer Custom Open Email")
                        If iRtrn > 0 Then
                            strTab = ExplrEmlCstmGrp
                        Else
                            strTab = ExplrAptCstmGrp
                        End If
                        strExplrCstmTb = GetGroups(strTab, strAutoScale, "Explorer Custom")
                        If strExplrCstmTb <> String.Empty Then
                            strCstmTbLbl = Parameters.GetPrmtr(StrtCstmTbLbl)
                            strCstmExplrTb = "<tab id=" + ControlChars.Quote
                            strCstmExplrTb += "ExplrCstmTb" + ControlChars.Quote + " label=" + ControlChars.Quote + strCstmTbLbl + ControlChars.Quote
                            strCstmExplrTb += ">" + strExplrCstmTb + "</tab>"
                        End If
                    End If
                End If
                ' On version 14 and above, the backstage Preferences tab is added for the explorer
                ' even when a custom explorer file supplied the tabs.
                If g_OLVrsn >= OlVrsn.OL2010 Then
                    Parameters.GetPrmtr("OptnCptn", strOptnCptn)
                    strBckStgOtlk = "<backstage>"
                    strBckStgOtlk += "<tab id=" + ControlChars.Quote + "RenravelTab" + ControlChars.Quote + " label=" + ControlChars.Quote + strOptnCptn + ControlChars.Quote + ">"
                    strBckStgOtlk += "<firstColumn>"
                    strBckStgOtlk += "<group id=" + ControlChars.Quote + "FunctionGroup" + ControlChars.Quote + ">"
                    strBckStgOtlk += "<topItems>"
                    strBckStgOtlk += "<button id=" + ControlChars.Quote + "RENRAVELCnfgrtn" + ControlChars.Quote + " label=" + ControlChars.Quote + "Preferences" + ControlChars.Quote
                    strBckStgOtlk += "  onAction=" + ControlChars.Quote + "Cnfgrtn_OnClick" + ControlChars.Quote + "/>"
                    strBckStgOtlk += "</topItems>"
                    strBckStgOtlk += "</group>"
                    strBckStgOtlk += "</firstColumn>"
                    strBckStgOtlk += "</tab>"
                    strBckStgOtlk += "</backstage>"
                End If
        End Select
        ' The ribbon element is written only when some tab string is non-empty. Only one inspector
        ' branch fills these, and the explorer can fill up to three of them.
        If strEmlHmGrp + strEmlCstmGrp + strAptHmGrp + strAptCstmGrp + strInbxHmGrp + strClndrHmGrp + strCstmExplrTb <> "" Then
            strXML = "<ribbon>"
            strXML += "<tabs>"
            strXML += strEmlHmGrp
            strXML += strEmlCstmGrp
            strXML += strAptHmGrp
            strXML += strAptCstmGrp
            strXML += strInbxHmGrp
            strXML += strClndrHmGrp
            strXML += strCstmExplrTb
            strXML += "</tabs>"
            strXML += "</ribbon>"
        End If
        ' With neither tabs nor backstage content, the result stays empty. The loadImage attribute
        ' names the ribbon callback that receives the btn<n> image names, and onLoad names the
        ' callback that receives the ribbon object.
        If strXML + strBckStgOtlk <> "" Then
            strTmpRbn = "<customUI xmlns=" + ControlChars.Quote + strOLNM + ControlChars.Quote + " loadImage=" + ControlChars.Quote + "loadImage" + ControlChars.Quote
            strTmpRbn += " onLoad=" + ControlChars.Quote + CallBack + ControlChars.Quote + ">"
            strTmpRbn += strXML
            strTmpRbn += strBckStgOtlk
            strTmpRbn += "</customUI>"
        End If
        ' On version 12 and below strAutoScale is already empty, so this strip only affects
        ' autoScale attributes that came in from a custom ribbon file.
        If g_OLVrsn <= OlVrsn.OL2007 Then strTmpRbn = Replace(strTmpRbn, "autoScale=" + ControlChars.Quote + "true" + ControlChars.Quote, "")
        Return strTmpRbn
    End Function
    ''' <summary>
    ''' Builds up to three group elements for one tab. The parameter named by strTab is a bit mask:
    ''' bit 1 enables group 1, bit 2 group 2 and bit 4 group 3, so a value of 5 yields groups 1 and
    ''' 3. Each group is written only if GetBtns returns buttons for it, and its ID is GrpId plus
    ''' the group number, such as EmlHmGrp2.
    ''' </summary>
    Public Function GetGroups(ByVal GrpId As String, ByVal AtScl As String, strTab As String) As String
        Dim sRetVal As String = String.Empty, strBtnsGrp1 As String = String.Empty, strBtnsGrp2 As String = String.Empty, strBtnsGrp3 As String = String.Empty
        Dim strGrpLbl As String, strBtnGrp As String
        Dim strGrp1Id As String, strGrp2ID As String, strGrp3Id As String, iRtrn As Integer

        iRtrn = Parameters.GetPrmtrInt(strTab)
        If (iRtrn And 1) > 0 Then
            strGrp1Id = GrpId + "1"
            strBtnGrp = GetBtns(1, strGrp1Id)
            If strBtnGrp <> String.Empty Then
                strGrpLbl = Parameters.GetPrmtr("Group 1 Label")
                ' The label value includes AtScl, which on version 14 and above closes the label
                ' and adds the autoScale attribute.
                strBtnsGrp1 = "<group id=" + ControlChars.Quote + strGrp1Id + ControlChars.Quote + " label=" + ControlChars.Quote + strGrpLbl + AtScl + ControlChars.Quote + ">"
                strBtnsGrp1 += strBtnGrp + "</group >"
            End If
        End If
        If (iRtrn And 2) > 0 Then
            strGrp2ID = GrpId + "2"
            strBtnGrp = GetBtns(2, strGrp2ID)
            If strBtnGrp <> String.Empty Then
                strGrpLbl = Parameters.GetPrmtr("Group 2 Label")
                strBtnsGrp2 = "<group id=" + ControlChars.Quote + strGrp2ID + ControlChars.Quote + " label=" + ControlChars.Quote + strGrpLbl + AtScl + ControlChars.Quote + ">"
                strBtnsGrp2 += strBtnGrp + "</group >"
            End If
        End If
        If (iRtrn And 4) > 0 Then
            strGrp3Id = GrpId + "3"
            ' Group 3 asks GetBtns for mask 4 rather than 3, because button membership in groups
            ' is also a bit mask.
            strBtnGrp = GetBtns(4, strGrp3Id)
            If strBtnGrp <> String.Empty Then
                strGrpLbl = Parameters.GetPrmtr("Group 3 Label")
                strBtnsGrp3 = "<group id=" + ControlChars.Quote + strGrp3Id + ControlChars.Quote + " label=" + ControlChars.Quote + strGrpLbl + AtScl + ControlChars.Quote + ">"
                strBtnsGrp3 += strBtnGrp + "</group >"
            End If
        End If
        ' Returns empty when no enabled group has buttons, which makes the caller drop the whole
        ' tab.
        If strBtnsGrp1 + strBtnsGrp2 + strBtnsGrp3 <> String.Empty Then sRetVal = strBtnsGrp1 + strBtnsGrp2 + strBtnsGrp3
        Return sRetVal
    End Function
    ''' <summary>
    ''' Walks every button column of CBButtonArray and emits XML for those whose group mask in row
    ''' 12 contains every bit of Msk. An Activate button, whose visibility is decided by the
    ''' RgstrBtnVsbl callback, closes any non-empty list.
    ''' </summary>
    Public Function GetBtns(ByVal Msk As Integer, ByVal BtnId As String) As String
        Dim strBtns As String = ""
        Dim jCount As Integer
        Dim strPdId As String = ""
        For jCount = 0 To UBound(ParametersINI.CBButtonArray, 2)
            ' Example: a row 12 value of 6 passes for Msk 2 and Msk 4, but not for Msk 1.
            If (Msk And CInt(ParametersINI.CBButtonArray(CBB_INDX_SHW_BTN, jCount))) <> Msk Then Continue For
            ' Buttons whose type in row 13 is 1 are left out of group 2, and out of a mask of 32
            ' if one is ever passed.
            If (Msk = 2 Or Msk = 32) AndAlso CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, jCount)) = BtnTyp.Schedule Then Continue For
            strBtns += CrtStndrdBtn(jCount, BtnId)
            ' An admin dropdown follows the standard button on version 12 and above when row 23 is
            ' 1.
            If g_OLVrsn >= OlVrsn.OL2007 AndAlso CInt(ParametersINI.CBButtonArray(CBB_INDX_STYLE, jCount)) = BtnStyle.Profile Then strBtns += CrtAdminBtn(jCount, BtnId)
        Next jCount

        ' The Activate button is added once per group, and only to groups that already have
        ' buttons.
        If strBtns <> "" Then
            strBtns += "<button id=" + ControlChars.Quote + BtnId + "BtnRgstr" + ControlChars.Quote + " label=" + ControlChars.Quote + "Activate" + ControlChars.Quote
            strBtns += " getVisible=" + ControlChars.Quote + "RgstrBtnVsbl" + ControlChars.Quote + " tag=" + ControlChars.Quote + "Register" + ControlChars.Quote
            strBtns += " screentip=" + ControlChars.Quote + "Activate this Addin" + ControlChars.Quote + " size=" + ControlChars.Quote + "normal" + ControlChars.Quote
            strBtns += " onAction=" + ControlChars.Quote + "RbnBtnRgstrClck" + ControlChars.Quote + " />"
        End If

        Return strBtns
    End Function
    ''' <summary>
    ''' Returns one button element. The ID joins the group ID, the column index and Std, for example
    ''' EmlHmGrp1Btn3Std, while the tag holds just the column index 3, so it stays the same in every
    ''' group. Label and screentip come from rows 0 and 1 with a trailing space, and the image name
    ''' btn3 is passed to the loadImage callback.
    ''' </summary>
    Private Function CrtStndrdBtn(ByVal i As Integer, ByVal BtnId As String) As String
        Dim tmpBtnXML As String
        'standard buttons
        tmpBtnXML = "<button " + "id=" + ControlChars.Quote + BtnId + "Btn" + CStr(i) + "Std" + ControlChars.Quote + " label="
        tmpBtnXML += ControlChars.Quote + ParametersINI.CBButtonArray(CBB_INDX_CPTN, i) + " " + ControlChars.Quote + " tag=" + ControlChars.Quote + CStr(i) + ControlChars.Quote
        tmpBtnXML += " screentip=" + ControlChars.Quote + ParametersINI.CBButtonArray(CBB_INDX_TLTP, i) + " " + ControlChars.Quote + " size=" + ControlChars.Quote
        tmpBtnXML += "normal" + ControlChars.Quote + " onAction=" + ControlChars.Quote + "RbnBtnClck" + ControlChars.Quote
        tmpBtnXML += " getVisible=" + ControlChars.Quote + "ShowButton" + ControlChars.Quote
        tmpBtnXML += " image=" + ControlChars.Quote + "btn" + CStr(i) + ControlChars.Quote + " />"
        Return tmpBtnXML
    End Function
    Public Sub HndlBtnClck(ByVal BtnIndx As Integer, ByVal InstncID As Integer, Optional ByVal ProfileName As String = "")
        '==============================================================================
        'HndlBtnClck
        'The CB button has been clicked.  Decide which path to take: custom, startup or
        'normal.  For a normal button, add the button text to the current email or appointment.
        '==============================================================================
        Dim BdyFrmt As Integer, ThsHndl As Integer
        Dim strCSPName As String, strBdy As String, strAltBdy As String, strDsplyTxt As String, strDefaultLoc As String
        Dim MLIndx As Integer
        Dim MyOL_f As AppointmentItem = Nothing
        Dim objMyWord As Inspector
        Dim MyEmail_f As MailItem = Nothing
        strBdy = ""
        Dim MyUserProperties As UserProperty
        Dim MyWordDoc As Document
        Dim strLogoTxt As String, strAltMsgLng As String
        Dim strSprtr As String, strLogoImg As String, strDsplyImg As String, strDsplyLnk As String
        Dim strLogoLink As String = ""
        strLogoImg = ""
        strLogoTxt = ""
        strDsplyImg = ""
        strAltMsgLng = ""
        strSprtr = ""
        strDsplyLnk = ""
        strCSPName = ""
        MyUserProperties = Nothing
        MyWordDoc = Nothing
        strAltBdy = ""
        strDsplyTxt = ""
        strDefaultLoc = ""
        Dim UseWord As Boolean = False
        objMyWord = Nothing
        ' Static: these values survive between calls and are shared by all items. They hold the
        ' location text last inserted, so that a later change or delete click can find and replace
        ' it.
        Static strChngsSubj As String = ""
        Static strChngsLoc As String = ""
        '==============================================================================
        Select Case CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx))
            Case BtnTyp.CSP  'custom file
                HndlCstmBtnClick(BtnIndx, InstncID)
            Case BtnTyp.Setup  'start up
                ' With g_ShowProfileBtn set, the startup button opens the admin setup dialog
                ' modally instead of running the startup handlers.
                If g_ShowProfileBtn Then
                    Dim frmSetup As New frmAdminSetup
                    frmSetup.ShowDialog()
                Else
                    HndlStUpBtn_Click(False)
                    HndlCstmPstStUpFrm(g_Cancel)
                End If
            Case Else         '1=schedule, 2=WebDial or normal
                BtnStrt(BtnIndx, InstncID)
                g_LineChanges = g_ADD
                ' Version 12 and above always edits through the Word editor. Older versions use it
                ' only for a Word-mail inspector holding a MailItem, and any failure while reading
                ' the item falls back to non-Word editing.
                If g_OLVrsn >= OlVrsn.OL2007 Then
                    UseWord = True
                    ThsHndl = 0
                ElseIf m_olInspector.IsWordMail Then
                    Try
                        If TypeOf m_olInspector.CurrentItem Is MailItem Then UseWord = True
                    Catch
                        UseWord = False
                    End Try
                End If
                strLogoImg = g_LogoImg
                strLogoTxt = g_LogoTxt
                strLogoLink = g_LogoLink
                Parameters.GetPrmtr("AltMsgTxt", strAltMsgLng)
                Parameters.GetPrmtr("SeparatorTxt", strSprtr)
                Parameters.GetPrmtr("CSPName", strCSPName)
                ' The logo path is made absolute under g_DataFolder, using the file name that
                ' AreLogosValid left in g_LogoImg.
                strLogoImg = g_DataFolder + "\" + strLogoImg
                strAltBdy = ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, BtnIndx)
                If ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, BtnIndx) = "1" Then
                    strAltBdy = strAltBdy + " " + ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, BtnIndx) + " " + ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, BtnIndx)
                End If
                strDsplyTxt = ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, BtnIndx)

                If ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, BtnIndx) = "1" Then
                    strDsplyTxt = strDsplyTxt + " " + ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, BtnIndx) + " " + ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, BtnIndx)
                End If
                ' Row 19 is the default location. For mail schedule buttons it is replaced below
                ' by g_objSchdl.Lctn.
                strDefaultLoc = ParametersINI.CBButtonArray(CBBIndxApntmntLctn, BtnIndx)
                ' Only the active inspector's item is edited. Any item other than an appointment
                ' or a mail does nothing after BtnStrt.
                If TypeOf m_oApp.ActiveInspector.CurrentItem Is AppointmentItem Then
                    'create appointment
                    MyOL_f = m_oApp.ActiveInspector.CurrentItem
                    ' Tags the appointment once with a CSP text property holding the CSPName
                    ' parameter. A property that already exists is left unchanged.
                    If MyOL_f.UserProperties("CSP") Is Nothing Then
                        MyUserProperties = MyOL_f.UserProperties.Add("CSP", OlUserPropertyType.olText, False)
                        MyOL_f.UserProperties.Item("CSP").Value = strCSPName
                    End If
                    ' Appointments only run the WebDial step; schedule buttons just insert their
                    ' text.
                    Select Case CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx))
                        Case BtnTyp.WebDialogs  'WebDial
                            DoWD(InstncID, 0, UseWord, BtnIndx)
                    End Select
                    ' Placeholders are filled using Environment.NewLine breaks on both the Word
                    ' path and the plain Body path.
                    If g_LineChanges <> g_NONE Then
                        strAltBdy = RplcVrbls(strAltBdy, "Text")
                        strDsplyTxt = RplcVrbls(strDsplyTxt, "Text")
                        strDefaultLoc = RplcVrbls(strDefaultLoc, "Text")
                        If UseWord Then
                            objMyWord = MyOL_f.GetInspector
                            MyWordDoc = objMyWord.WordEditor
                            ' WordEditor can be Nothing. In that case the whole Body is read,
                            ' edited by EditTextBody and written back.
                            If MyWordDoc Is Nothing Then
                                'no Word, process body text
                                strBdy = MyOL_f.Body
                                EditTextBody(strBdy, strSprtr, strAltMsgLng, strLogoTxt, strAltBdy, strDsplyTxt, ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx), BtnIndx)
                                MyOL_f.Body = strBdy
                            Else
                                ' The final argument 1 marks the appointment case; the mail call
                                ' below passes 0.
                                EditWordBody(MyWordDoc, BdyFrmt, BtnIndx, strSprtr, strAltBdy, strDsplyTxt, strLogoImg, strLogoLink, strLogoTxt, strDsplyImg, strAltMsgLng, strDsplyLnk, ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx), 1)
                            End If
                        Else
                            strBdy = MyOL_f.Body
                            EditTextBody(strBdy, strSprtr, strAltMsgLng, strLogoTxt, strAltBdy, strDsplyTxt, ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx), BtnIndx)
                            MyOL_f.Body = strBdy
                        End If
                        ' Example of an add: Location "Room 5" with default "Bridge 42" gives
                        ' "Room 5 | Bridge 42", and a blank location becomes just "Bridge 42".
                        ' Nothing is added when the text is already present, compared
                        ' case-insensitively.
                        If g_LineChanges = g_ADD Then
                            'put changes into location box
                            If InStr(MyOL_f.Location, strDefaultLoc, CompareMethod.Text) = 0 Then
                                If Trim(MyOL_f.Location) = "" Then
                                    MyOL_f.Location = strDefaultLoc
                                Else
                                    MyOL_f.Location = Trim(MyOL_f.Location) + " | " + strDefaultLoc
                                End If
                                ' Only WebDial additions are remembered in strChngsLoc. A later
                                ' change (2) replaces that text with the new default, and a delete
                                ' (3) removes it.
                                If CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx)) = BtnTyp.WebDialogs Then strChngsLoc = strDefaultLoc
                            End If
                        ElseIf g_LineChanges = g_CHANGE Then
                            MyOL_f.Location = Replace(MyOL_f.Location, strChngsLoc, strDefaultLoc)
                            strChngsLoc = strDefaultLoc
                        ElseIf g_LineChanges = g_DELETE Then
                            MyOL_f.Location = Replace(MyOL_f.Location, strChngsLoc, "")
                            strChngsLoc = ""
                        End If
                    End If
                ElseIf TypeOf m_oApp.ActiveInspector.CurrentItem Is MailItem Then
                    'create email
                    MyEmail_f = m_oApp.ActiveInspector.CurrentItem
                    ' BodyFormat decides between the Body and HTMLBody paths when no Word document
                    ' is available.
                    BdyFrmt = MyEmail_f.BodyFormat
                    Select Case CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx))
                        Case BtnTyp.Schedule
                            ' For schedule buttons, the location recorded becomes the schedule's
                            ' own location rather than row 19, when the schedule is this item's.
                            DoSchdl(MyEmail_f, InstncID, ThsHndl, True, BtnIndx)
                            If g_objSchdl IsNot Nothing AndAlso g_objSchdl.BtnInstncId = InstncID Then strDefaultLoc = g_objSchdl.Lctn : AddProperty("Sched")
                        Case BtnTyp.WebDialogs
                            DoWD(InstncID, ThsHndl, True, BtnIndx)
                            If g_objWD IsNot Nothing AndAlso g_objWD.BtnInstncId = InstncID Then AddProperty("WD")
                    End Select
                    ' Unlike the appointment path, placeholders here are filled even when
                    ' g_LineChanges is 0.
                    strAltBdy = RplcVrbls(strAltBdy, "Text")
                    strDsplyTxt = RplcVrbls(strDsplyTxt, "Text")
                    strDefaultLoc = RplcVrbls(strDefaultLoc, "Text")
                    If g_LineChanges <> g_NONE Then
                        If UseWord Then
                            objMyWord = MyEmail_f.GetInspector
                            MyWordDoc = objMyWord.WordEditor
                            If MyWordDoc Is Nothing Then
                                'no word doc and body format is text, process text
                                If BdyFrmt = g_olFormatPlain Or BdyFrmt = g_olFormatRichText Then
                                    strBdy = MyEmail_f.Body
                                    EditTextBody(strBdy, strSprtr, strAltMsgLng, strLogoTxt, strAltBdy, strDsplyTxt, ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx), BtnIndx)
                                    MyEmail_f.Body = strBdy
                                Else
                                    strBdy = MyEmail_f.HTMLBody
                                    EditHTMLBody(strBdy, strSprtr, strDsplyImg, strDsplyLnk, strAltMsgLng, strLogoImg, strLogoTxt, strLogoLink, BtnIndx, ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx), MyEmail_f)
                                    MyEmail_f.HTMLBody = strBdy
                                End If
                            Else
                                EditWordBody(MyWordDoc, BdyFrmt, BtnIndx, strSprtr, strAltBdy, strDsplyTxt, strLogoImg, strLogoLink, strLogoTxt, strDsplyImg, strAltMsgLng, strDsplyLnk, ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx), 0)
                            End If
                        Else
                            If BdyFrmt = g_olFormatPlain Or BdyFrmt = g_olFormatRichText Then
                                strBdy = MyEmail_f.Body
                                EditTextBody(strBdy, strSprtr, strAltMsgLng, strLogoTxt, strAltBdy, strDsplyTxt, ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx), BtnIndx)
                                MyEmail_f.Body = strBdy
                            Else
                                strBdy = MyEmail_f.HTMLBody
                                EditHTMLBody(strBdy, strSprtr, strDsplyImg, strDsplyLnk, strAltMsgLng, strLogoImg, strLogoTxt, strLogoLink, BtnIndx, ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx), MyEmail_f)
                                MyEmail_f.HTMLBody = strBdy
                            End If

                        End If
                        ' For mail, the location text is kept in g_LctnStrng rather than on the
                        ' item, in the slot whose row 5 handle equals ThsHndl.
                        MLIndx = GetMlIndxByHndl(ThsHndl)
                        ' Each add appends " | " and the location, so an empty slot becomes " |
                        ' Bridge 42". Schedule additions are remembered in strChngsSubj and
                        ' WebDial additions in strChngsLoc.
                        If g_LineChanges = g_ADD Then
                            'put changes into location box
                            If InStr(g_LctnStrng(MLIndx), strDefaultLoc, CompareMethod.Text) = 0 Then
                                g_LctnStrng(MLIndx) = g_LctnStrng(MLIndx) + " | " + strDefaultLoc
                                If CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx)) = BtnTyp.WebDialogs Then strChngsLoc = strDefaultLoc
                                If CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx)) = BtnTyp.Schedule Then strChngsSubj = strDefaultLoc
                            End If
                        ElseIf g_LineChanges = g_CHANGE Then
                            ' Changes and deletes act only on the memory that matches the button
                            ' type, so a schedule click never touches the remembered WebDial text.
                            If CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx)) = BtnTyp.WebDialogs Then
                                g_LctnStrng(MLIndx) = Replace(g_LctnStrng(MLIndx), strChngsLoc, strDefaultLoc)
                                strChngsLoc = strDefaultLoc
                            ElseIf CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx)) = BtnTyp.Schedule Then
                                g_LctnStrng(MLIndx) = Replace(g_LctnStrng(MLIndx), strChngsSubj, strDefaultLoc)
                                strChngsSubj = strDefaultLoc
                            End If
                        ElseIf g_LineChanges = g_DELETE Then
                            If CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx)) = BtnTyp.WebDialogs Then
                                g_LctnStrng(MLIndx) = Replace(g_LctnStrng(MLIndx), strChngsLoc, "")
                                strChngsLoc = ""
                            ElseIf CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx)) = BtnTyp.Schedule Then
                                g_LctnStrng(MLIndx) = Replace(g_LctnStrng(MLIndx), strChngsSubj, "")
                                strChngsSubj = ""
                            End If
                        End If
                    End If
                End If
        End Select
        ' All five references are passed for release on every path, including ones that path never
        ' assigned.
        ReleaseComObject(MyWordDoc)
        ReleaseComObject(MyEmail_f)
        ReleaseComObject(MyOL_f)
        ReleaseComObject(objMyWord)
        ReleaseComObject(MyUserProperties)

    End Sub
    Public Sub HndlMlSnd(ByVal ThisMailItem As MailItem, ByVal Indx As Integer, ByRef Cancel As Boolean)
        'handles tasks that are to be performed before the mail item is sent
        Dim ThisDoc As Document
        Dim ItemChngd As Boolean
        Dim olInspector As Inspector
        ' For Word-mail inspectors, the add-in's Word command bars are removed through m_OutAddin
        ' before the item is sent.
        If ThisMailItem.GetInspector.IsWordMail Then
            olInspector = ThisMailItem.GetInspector
            ThisDoc = TryCast(olInspector.WordEditor, Document)
            If ThisDoc IsNot Nothing Then
                m_OutAddin.DeleteWordMailCB(ThisDoc.CommandBars)
            End If
        End If
        '=============================================================================
        'if there is a schdl object, write the new values to the registry and update the file
        If g_objSchdl IsNot Nothing Then
            ' Schedule work runs only for an item carrying a Sched user property, because
            ' g_objSchdl is shared by all items.
            If ThisMailItem.UserProperties("Sched") IsNot Nothing Then
                ' When its save-defaults box is checked, the reminder and calendar choices become
                ' the new stored defaults.
                If g_objSchdl.SvDfltVlus = CheckState.Checked Then
                    Parameters.SetPrmtr("RmndrVlu", g_objSchdl.RmdrVlu)
                    Parameters.SetPrmtr("RmndrTm", g_objSchdl.RmdrTm)
                    Parameters.SetPrmtr("AdTClndr", g_objSchdl.AdTClndr)
                    ItemChngd = True
                End If
                ' The subject is copied into the schedule object before AtchClndrFl attaches the
                ' calendar file. The object is dropped afterwards unless Cancel is set.
                g_objSchdl.Sbjct = ThisMailItem.Subject
                AtchClndrFl(ThisMailItem, Indx, Cancel)
                If Cancel = False Then g_objSchdl = Nothing
            End If
        End If
        '-----------------------------------------------------------------------------
        'if there is a WD object, write the new values to the registry and update the file
        If g_objWD IsNot Nothing Then
            If ThisMailItem.UserProperties("WD") IsNot Nothing Then
                ' Saving WD defaults always stores EmlChkVlu as "0", mirrors that into the object
                ' as CheckState.Unchecked, and stores the e-mail address.
                If g_objWD.SvDfltVlus = CheckState.Checked Then
                    Dim strVlu As String = "0"
                    Parameters.SetPrmtr("EmlChkVlu", strVlu)
                    g_objWD.EmlChkVlu = CType(strVlu, CheckState)
                    Parameters.SetPrmtr("EmlAdrs", g_objWD.EmlAdrs)
                    ItemChngd = True
                End If
                If Cancel = False Then g_objWD = Nothing
            End If
        End If

        'If item changed write the registry
        If ItemChngd Then
            ParametersINI.UpdateData()
        End If
        ' The item's location slot is cleared so that the index can be reused by the next item.
        g_LctnStrng(Indx) = ""
        On Error Resume Next
        g_StaticBdy = ""
        olInspector = Nothing
    End Sub
    ''' <summary>
    ''' Checks up to three logo files against CRC values stored in the parameters, in a fixed order:
    ''' the add-in's own logo, then the CSP logo, then the optional display logo. It also leaves
    ''' g_LogoImg, g_LogoLink and g_LogoTxt set for HndlBtnClck. Any mismatch shows a critical
    ''' message and returns False. A missing file raises from the FileStream constructor, and that
    ''' exception is not caught here.
    ''' </summary>
    Public Function AreLogosValid() As Boolean
        Dim strLogoFl As String, strDsplyLogoLcns As String, strDsplActv As String
        Dim lCrc As Long, strLogoCrc As String
        Dim simpleCrc As New CRC32
        Dim FStream As System.IO.FileStream
        strLogoFl = ""
        strLogoCrc = ""
        strDsplyLogoLcns = ""
        strDsplActv = ""
        AreLogosValid = False
        'must check CSP logo first then display logo.
        Parameters.GetPrmtr("RENRAVELLogo", strLogoFl)
        Parameters.GetPrmtr("RENRAVELLogoCRC", strLogoCrc)
        FStream = New System.IO.FileStream(g_DataFolder + "\" + strLogoFl, IO.FileMode.Open, IO.FileAccess.Read)
        lCrc = simpleCrc.GetCrc32(FStream)
        FStream.Dispose()
        ' Hex gives the CRC without leading zeros, and Right keeps at most the last eight digits,
        ' so &H0A1B2C3D compares as "A1B2C3D". Option Compare Text makes the comparison
        ' case-insensitive.
        If Microsoft.VisualBasic.Right(Hex(lCrc), 8) <> strLogoCrc Then
            MsgBoxMsg("Message ID 2001 - Collaboration Addin could not load." + Environment.NewLine +
                      "The RENRAVEL Technologies, Inc. Logo file is corrupt." + Environment.NewLine +
                      "You must re-install the application or restore the original logo file." + Environment.NewLine +
                      "Addin Version = " +
                      Assembly.GetExecutingAssembly().GetName().Version.ToString(), MsgBoxStyle.Critical)
            Return False
        End If

        Parameters.GetPrmtr("Logo", strLogoFl)
        Parameters.GetPrmtr("LogoCRC", strLogoCrc)
        ' g_LogoImg holds the CSP logo unless the display logo below replaces it.
        g_LogoImg = strLogoFl
        FStream = New System.IO.FileStream(g_DataFolder + "\" + g_LogoImg, IO.FileMode.Open, IO.FileAccess.Read)
        lCrc = simpleCrc.GetCrc32(FStream)
        FStream.Dispose()
        If Microsoft.VisualBasic.Right(Hex(lCrc), 8) <> strLogoCrc Then
            MsgBoxMsg("Message ID 2000 - The CSP Logo file is corrupt." + ControlChars.Cr +
           "You must re-install the application or restore the original logo file." + Environment.NewLine +
                      "Addin Version = " +
                      Assembly.GetExecutingAssembly().GetName().Version.ToString(), MsgBoxStyle.Critical)
            Return False
        End If
        Parameters.GetPrmtr("DsplyLogoLcns", strDsplActv)
        Parameters.GetPrmtr("UseDsplyLogo", strDsplyLogoLcns)
        ' The display logo is used only when both the DsplyLogoLcns and UseDsplyLogo parameters
        ' are "1". Otherwise the link and text come from CSPWebSite and AltLogoTxt.
        If strDsplActv = "1" And strDsplyLogoLcns = "1" Then
            Parameters.GetPrmtr("DsplyLogo", strLogoFl)
            g_LogoImg = strLogoFl
            Parameters.GetPrmtr("DsplyLogoCRC", strLogoCrc)
            FStream = New System.IO.FileStream(g_DataFolder + "\" + g_LogoImg, IO.FileMode.Open, IO.FileAccess.Read)
            lCrc = simpleCrc.GetCrc32(FStream)
            FStream.Dispose()
            If Microsoft.VisualBasic.Right(Hex(lCrc), 8) <> strLogoCrc Then
                MsgBoxMsg("Message ID 2002 - The Logo file is corrupt." + ControlChars.Cr +
               "You must re-install the application or restore the original logo file." + Environment.NewLine +
                          "Addin Version = " +
                          Assembly.GetExecutingAssembly().GetName().Version.ToString(), MsgBoxStyle.Critical)
                Return False
            End If
            Parameters.GetPrmtr("DsplyLnk", g_LogoLink)
            Parameters.GetPrmtr("DsplyTxt", g_LogoTxt)
        Else
            Parameters.GetPrmtr("CSPWebSite", g_LogoLink)
            Parameters.GetPrmtr("AltLogoTxt", g_LogoTxt)
        End If
        AreLogosValid = True
        simpleCrc = Nothing
    End Function
    ''' <summary>
    ''' Runs activation through IsRegistered(True). Result 0 leaves the add-in unregistered, while 1
    ''' and 2 register it; result 2 also sets DsplyLogoLcns to "1" when the CSPName parameter equals
    ''' one fixed name, and only then is a confirmation shown. If saving the new state fails,
    ''' SystemId is blanked and g_RegMode is reset, so the add-in stays unactivated.
    ''' </summary>
    Public Sub HndlRgstrBtn()
        Dim bShoMsg As Boolean, strNm As String = ""
        Parameters.GetPrmtr("CSPName", strNm)

        Select Case IsRegistered(True)
            Case 0
                g_RegMode = False
            Case 1
                g_RegMode = True
            Case 2
                g_RegMode = True
                If strNm = "RENRAVEL Technologies, Inc." Then
                    Parameters.SetPrmtr("DsplyLogoLcns", "1")
                    bShoMsg = True
                End If
        End Select
        If ParametersINI.UpdateData() Then
            If bShoMsg Then MsgBoxMsg("Message ID 1000 - The Collaboration Addin has been activated.", MsgBoxStyle.Information)
        Else
            MsgBoxMsg("Message ID 1002 - Unable to store the Activation information." + Environment.NewLine +
                      "The application is not activated.", MsgBoxStyle.Critical)
            Parameters.SetPrmtr("SystemId", "")
            g_RegMode = False
        End If
    End Sub
    Public Sub HndlMlCls(ByVal ThisMailItem As MailItem, ByVal Indx As Integer)
        'handles tasks that are to be performed when the mailitem is closed
        Dim ThisDoc As Document = Nothing, olInspector As Inspector = Nothing
        ' Any error below jumps straight to L0. The remaining checks are then skipped, but the
        ' release calls and the g_StaticBdy reset still run.
        On Error GoTo L0
        If ThisMailItem.GetInspector.IsWordMail Then
            olInspector = ThisMailItem.GetInspector
            ThisDoc = TryCast(olInspector.WordEditor, Document)
            If ThisDoc IsNot Nothing Then
                m_OutAddin.DeleteWordMailCB(ThisDoc.CommandBars)
            End If
        End If
        '=============================================================================
        'if there is a schdl object for this item, release it
        If g_objSchdl IsNot Nothing Then
            ' The shared schedule or WD object is dropped only when its BtnInstncId equals this
            ' item's Indx property. Closing one item therefore leaves another item's object alive.
            If ThisMailItem.UserProperties("Indx") IsNot Nothing Then
                If g_objSchdl.BtnInstncId = CInt(ThisMailItem.UserProperties("Indx").Value) Then g_objSchdl = Nothing
            End If
        End If
        '-----------------------------------------------------------------------------
        'if there is a WD object for this item, release it
        If g_objWD IsNot Nothing Then
            If ThisMailItem.UserProperties("Indx") IsNot Nothing Then
                If g_objWD.BtnInstncId = CInt(ThisMailItem.UserProperties("Indx").Value) Then g_objWD = Nothing
            End If
        End If
        g_LctnStrng(Indx) = ""
L0:     ReleaseComObject(ThisDoc)
        ReleaseComObject(olInspector)
        ThisDoc = Nothing
        olInspector = Nothing
        g_StaticBdy = ""
    End Sub
    ''' <summary>
    ''' Builds the bookmark name from the button index, the line and its position flag (row 14 for
    ''' L1, row 16 for L2, as AddBkMrkLine reads them); for example, button 3 on line L1 with flag 0
    ''' gives "Btn3L1H". It then passes that line's text rows and
    ''' extra row to AddBtnTxtToWrdBody: rows 2 to 6 and 15 for L1, rows 7 to 11 and 17 otherwise.
    ''' </summary>
    Private Sub AddLineTxt(ByVal BtnIndx As Integer, ByVal LineNumber As String, ByVal MyBodyFormat As Integer, ByVal MyWordDoc As Document)
        'adds the text for a single button line to the email.
        Dim bkMrkNm As String, PstnFlg As Integer, strIndx As String
        strIndx = BtnIndx.ToString
        PstnFlg = ParametersINI.CBButtonArray(If(LineNumber = "L1", CBB_INDX_L1_PSTN, CBB_INDX_L2_PSTN), BtnIndx)
        If PstnFlg = 0 Then
            bkMrkNm = "Btn" + strIndx + LineNumber + "H"
        Else
            bkMrkNm = "Btn" + strIndx + LineNumber + "L"
        End If
        If LineNumber = "L1" Then
            AddBtnTxtToWrdBody(MyBodyFormat,
            ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, BtnIndx),
            ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, BtnIndx),
            ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, BtnIndx),
            ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, BtnIndx),
            ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, BtnIndx),
            MyWordDoc, ParametersINI.CBButtonArray(CBB_INDX_L1_FNT_SZ, BtnIndx), bkMrkNm)
        Else
            AddBtnTxtToWrdBody(MyBodyFormat,
            ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, BtnIndx),
            ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, BtnIndx),
            ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, BtnIndx),
            ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, BtnIndx),
            ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, BtnIndx),
            MyWordDoc, ParametersINI.CBButtonArray(CBB_INDX_L2_FNT_SZ, BtnIndx), bkMrkNm)
        End If
    End Sub
    Private Sub CreateButtonBookMarks(ByVal sBtnIndx As String, ByVal MyWordDoc As Document, ByVal AddL1 As Boolean, ByVal AddL2 As Boolean)
        If AddL1 = True Then AddBkMrkLine(sBtnIndx, "L1", MyWordDoc)
        If AddL2 = True Then AddBkMrkLine(sBtnIndx, "L2", MyWordDoc)
    End Sub
    ''' <summary>
    ''' Row 14 decides the suffix for L1 and row 16 for L2: 0 gives "H" and any other number gives
    ''' "L".
    ''' </summary>
    Private Sub AddBkMrkLine(ByVal sBtnIndx As String, ByVal LineNumber As String, ByVal MyWordDoc As Document)
        Dim PstnRow As Integer
        If LineNumber = "L1" Then PstnRow = CBB_INDX_L1_PSTN Else PstnRow = CBB_INDX_L2_PSTN
        If CInt(ParametersINI.CBButtonArray(PstnRow, CInt(sBtnIndx))) = 0 Then
            AddBkMrkLnLocation(sBtnIndx, LineNumber, "H", MyWordDoc)
        Else
            AddBkMrkLnLocation(sBtnIndx, LineNumber, "L", MyWordDoc)
        End If
    End Sub
    ''' <summary>
    ''' Drops the shared WD object only when it belongs to the appointment at Indx. g_StaticBdy is
    ''' cleared either way.
    ''' </summary>
    Public Sub HndlApntmntCls(ByVal Indx As Integer)
        If g_objWD IsNot Nothing Then
            If g_objWD.ItmIndx = Indx Then g_objWD = Nothing
        End If
        g_StaticBdy = ""
    End Sub
    ''' <summary>
    ''' Same cleanup as HndlApntmntCls.
    ''' </summary>
    Public Sub HndlApntmntSnd(ByVal Indx As Integer, ByVal Clear As Boolean)
        If g_objWD IsNot Nothing Then
            If g_objWD.ItmIndx = Indx Then g_objWD = Nothing
        End If
        g_StaticBdy = ""
    End Sub
    ''' <summary>
    ''' Linear search of row 5 of g_BtnInstncMlItm for the handle, returning the first matching
    ''' column. When nothing matches, the For loop ends with jCount one past the last column, at 15,
    ''' so the handle must be present before the result is used as an index.
    ''' </summary>
    Public Function GetMlIndxByHndl(ByVal ThsHndl As Integer) As Integer
        Dim jCount As Integer = 0
        For jCount = 0 To UBound(g_BtnInstncMlItm, 2)
            If g_BtnInstncMlItm(5, jCount) = ThsHndl Then Exit For
        Next jCount
        GetMlIndxByHndl = jCount
    End Function
    ''' <summary>
    ''' HWND_TOPMOST keeps the window above all non-topmost windows; HWND_NOTOPMOST returns it to
    ''' normal Z-order.
    ''' </summary>
    Public Sub SetTopmostWindow(ByVal hwnd As Integer, Optional ByVal topmost As Boolean = True)
        Dim lhWndTopMost As Integer
        If topmost Then
            lhWndTopMost = -1 ' HWND_TOPMOST
        Else
            lhWndTopMost = -2 ' HWND_NOTOPMOST
        End If
        ' &H3 combines SWP_NOSIZE and SWP_NOMOVE, so the zero position and size are ignored and
        ' only the Z-order changes.
        SetWindowPos(hwnd, lhWndTopMost, 0, 0, 0, 0, &H3)
    End Sub
    ''' <summary>
    ''' Replaces #name# placeholders in a template with current meeting values, case-insensitively
    ''' and at every occurrence. WD codes go first, then schedule values, then the ten CSPPrmtr and
    ''' two CSPLst profile values, and finally #NewLine# according to Frmt. Placeholders whose
    ''' source object is Nothing are left in the text.
    ''' </summary>
    Public Function RplcVrbls(ByVal Txt As String, ByVal Frmt As String) As String
        Dim i As Integer, m As Integer, s As Integer
        Dim Tm1 As String, Tm2 As String, DrTxt As String
        If g_objWD IsNot Nothing Then
            With g_objWD
                'do WD vrbls
                If .PrtcpntCdindx = 0 Then
                    Txt = Replace(Txt, "#ParticipantCode#", .PrmntPrtcpntCd, 1, -1, CompareMethod.Text)
                Else
                    Txt = Replace(Txt, "#ParticipantCode#", .OTPrtcpntCd, 1, -1, CompareMethod.Text)
                End If
            End With
        End If
        'do schdl vrbls
        If g_objSchdl IsNot Nothing Then
            With g_objSchdl
                Txt = Replace(Txt, "#Location#", .Lctn, 1, -1, CompareMethod.Text)
                Txt = Replace(Txt, "#StartDate#", .StrtDtTm.ToShortDateString, 1, -1, CompareMethod.Text)
                ' Times use the schedule's TmFrmt pattern, while dates use the current culture's
                ' short date format.
                Txt = Replace(Txt, "#StartTime#", .StrtDtTm.ToString(.TmFrmt), 1, -1, CompareMethod.Text)
                Txt = Replace(Txt, "#EndDate#", .EndDtTm.Date.ToShortDateString, 1, -1, CompareMethod.Text)
                Txt = Replace(Txt, "#EndTime#", .EndDtTm.ToString(.TmFrmt), 1, -1, CompareMethod.Text)
                Txt = Replace(Txt, "#TimeZone#", .TmZnNm, 1, -1, CompareMethod.Text)
                ' Duration in minutes becomes words: 135 gives "2 Hours, 15 Minutes", 60 gives "1
                ' Hour", 1 gives "1 Minute" and 0 gives an empty string.
                If InStr(Txt, "#Duration#", CompareMethod.Text) > 0 Then
                    i = .Drtn \ 60
                    If i = 0 Then
                        Tm1 = ""
                    ElseIf i = 1 Then
                        Tm1 = "1 Hour"
                    Else
                        Tm1 = CStr(i) + " Hours"
                    End If
                    m = (.Drtn Mod 60)
                    If m = 0 Then
                        Tm2 = ""
                    ElseIf m = 1 Then
                        Tm2 = "1 Minute"
                    Else
                        Tm2 = CStr(m) + " Minutes"
                    End If
                    If Tm1 = "" Then
                        DrTxt = Tm2
                    ElseIf Tm2 = "" Then
                        DrTxt = Tm1
                    Else
                        DrTxt = Tm1 + ", " + Tm2
                    End If
                    Txt = Replace(Txt, "#Duration#", DrTxt, 1, -1, CompareMethod.Text)
                End If
            End With
        End If
        'do CSP vrbls
        For s = 0 To 9
            ' Profile values are read from g_objCurrentProfile under the same names that
            ' colDefaultParameters uses as keys.
            Txt = Replace(Txt, "#CSPPrmtr" & CStr(s) & "#", g_objCurrentProfile.getPropertyByName("CSPPrmtr" & CStr(s)), 1, -1, CompareMethod.Text)
        Next s
        For s = 0 To 1
            Txt = Replace(Txt, "#CSPLst" & CStr(s) & "#", g_objCurrentProfile.getPropertyByName("CSPLst" & CStr(s)), 1, -1, CompareMethod.Text)
        Next
        'newlines
        Select Case (Frmt)
            Case "Text"
                'new line
                Txt = Replace(Txt, "#NewLine#", Environment.NewLine, 1, -1, CompareMethod.Text)
            Case "HTML"
                'new line
                Txt = Replace(Txt, "#NewLine#", "<BR>", 1, -1, CompareMethod.Text)
            Case "NoBreak"
        End Select
        'return value
        RplcVrbls = Txt
    End Function
    ''' <summary>
    ''' Returns True only when the LcnsExprtnDt date is between 1 and 30 days ahead. DateDiff with
    ''' "d" counts day boundaries, so an expiry tomorrow gives 1 and True, today gives 0 and False,
    ''' and past dates give negative values. A missing date is treated as a far-future date, giving
    ''' False.
    ''' </summary>
    Public Function AnlAnd30Dys() As Boolean
        Dim sLcnsExprtnDt As String = "", DaysToExpire As Integer, sAnlLcns As String = ""
        Parameters.GetPrmtr("LcnsExprtnDt", sLcnsExprtnDt)
        Parameters.GetPrmtr("AnlLcns", sAnlLcns)
        If sLcnsExprtnDt = "" Then
            sLcnsExprtnDt = "2100-01-01"
        End If
        DaysToExpire = DateDiff("d", Now, CType(sLcnsExprtnDt, Date))
        If DaysToExpire > 0 And DaysToExpire <= 30 Then
            Return True
        Else
            Return False
        End If
    End Function
    Friend Function Abs(ByVal CRC As Integer) As Integer
        If CRC < 0 Then Return CRC * (-1) Else Return CRC
    End Function
    ''' <summary>
    ''' Looks for &lt;RibbonFile&gt;.xml in g_DataFolder. When the file exists, ThsRbn receives only
    ''' the text after the first &lt;tabs&gt; tag and before the first &lt;/tabs&gt;, so the file's
    ''' own customUI wrapper and namespace are dropped and GetRibbonXML wraps the tabs again; the
    ''' result is True. When the file is absent, ThsRbn is empty and the result is False.
    ''' </summary>
    Public Function getCstmRbn(ByVal RibbonFile As String, ByRef ThsRbn As String) As Boolean
        ThsRbn = ""
        getCstmRbn = False
        Dim itmFlNm As String, TbStrt As Integer, TbEnd As Integer

        itmFlNm = g_DataFolder
        itmFlNm = itmFlNm + "\" + RibbonFile + ".xml"
        If My.Computer.FileSystem.FileExists(itmFlNm) Then
            ThsRbn = My.Computer.FileSystem.ReadAllText(itmFlNm)
            TbStrt = InStr(ThsRbn, "<tabs>", CompareMethod.Text) + 5
            ThsRbn = ThsRbn.Substring(TbStrt)
            TbEnd = InStr(ThsRbn, "</tabs>", CompareMethod.Text) - 1
            ThsRbn = ThsRbn.Substring(0, TbEnd)
            getCstmRbn = True
        End If
    End Function
    ''' <summary>
    ''' True when any button's row 12 mask shares at least one bit with BtnGrp; for example, BtnGrp
    ''' 6 matches a button with mask 2. GetBtns is stricter and needs every bit of its mask.
    ''' </summary>
    Public Function blnAnyBtnInGroup(ByVal BtnGrp As Integer) As Boolean
        Dim blnReturn As Boolean = False
        For Idx As Integer = 0 To UBound(ParametersINI.CBButtonArray, 2)
            'is this button in the group?
            If (BtnGrp And NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_SHW_BTN, Idx))) > 0 Then
                blnReturn = True
                Exit For
            End If
        Next
        Return blnReturn
    End Function
    ''' <summary>
    ''' Opens a new mail when the control ID contains "Eml", or otherwise a new appointment when it
    ''' contains "Apt". Eml is tested first, and String.Contains is case-sensitive. Returns False
    ''' without opening anything when neither appears.
    ''' </summary>
    Public Function CreateInspector(Btn As IRibbonControl) As Boolean
        Dim EmlItm As MailItem, AptItm As AppointmentItem
        Dim rtn As Boolean = True
        If Btn.Id.Contains("Eml") Then
            EmlItm = m_oApp.CreateItem(OlItemType.olMailItem)
            EmlItm.Display()
            EmlItm = Nothing
        ElseIf Btn.Id.Contains("Apt") Then
            AptItm = m_oApp.CreateItem(OlItemType.olAppointmentItem)
            AptItm.Display()
            AptItm = Nothing
        Else
            rtn = False
        End If
        Return rtn
    End Function
    ''' <summary>
    ''' Builds the dropDown shown after a standard button when admin buttons are enabled. Its ID
    ''' ends in Adm instead of Std, and its items come from the GetItemCount, GetItemID,
    ''' GetItemLabel and GetSelectedItem callbacks. It shares the tag and btn&lt;n&gt; image of the
    ''' standard button, so both refer to the same column.
    ''' </summary>
    Friend Function CrtAdminBtn(ByVal i As Integer, ByVal BtnId As String) As String
        Return "<dropDown " + "id = " + ControlChars.Quote + BtnId + "Btn" + CStr(i) + "Adm" + ControlChars.Quote + " label=" & ControlChars.Quote & ParametersINI.CBButtonArray(CBB_INDX_CPTN, i) & " " & ControlChars.Quote & " getItemCount=" & ControlChars.Quote & "GetItemCount" & ControlChars.Quote & " getSelectedItemIndex =" & ControlChars.Quote & "GetSelectedItem" & ControlChars.Quote & " " + " getItemID=" + ControlChars.Quote & "GetItemID" & ControlChars.Quote & " getItemLabel=" + ControlChars.Quote & "GetItemLabel" & ControlChars.Quote + "  " & " tag=" & ControlChars.Quote & CStr(i) & ControlChars.Quote & " screentip=" + ControlChars.Quote & ParametersINI.CBButtonArray(CBB_INDX_TLTP, i) & " " + ControlChars.Quote & " onAction=" + ControlChars.Quote & "RbnBtnAdmClck" + ControlChars.Quote + " getVisible=" + ControlChars.Quote + "ShowButtonAdm" + ControlChars.Quote + " image=" + ControlChars.Quote + "btn" + CStr(i) + ControlChars.Quote + " />"
    End Function
    ''' <summary>
    ''' Collects the current CSPPrmtr0 to 9 and CSPLst0 to 1 parameter values into a new dictionary
    ''' keyed by those names. These are the same twelve names that RplcVrbls substitutes.
    ''' </summary>
    Friend Function colDefaultParameters() As Dictionary(Of String, String)
        Dim tmp As String = String.Empty
        Dim SettingsList As New Dictionary(Of String, String)

        With SettingsList
            For i As Integer = 0 To 9
                Parameters.GetPrmtr("CSPPrmtr" & CStr(i), tmp)
                .Add("CSPPrmtr" & CStr(i), tmp)
            Next
            For i As Integer = 0 To 1
                Parameters.GetPrmtr("CSPLst" & CStr(i), tmp)
                .Add("CSPLst" & CStr(i), tmp)
            Next
        End With
        Return SettingsList
    End Function
    ''' <summary>
    ''' Adds a text user property named strProp, whose value is its own name, to the item in the
    ''' active inspector if the item lacks one. Only appointments and mails are touched; any other
    ''' item type is ignored.
    ''' </summary>
    Friend Sub AddProperty(ByVal strProp As String)
        Dim olEmlItm As MailItem, apntItm As AppointmentItem, olInspector As Inspector = Nothing
        olInspector = m_oApp.ActiveInspector
        If TypeOf (olInspector.CurrentItem) Is AppointmentItem Then
            apntItm = CType(olInspector.CurrentItem, AppointmentItem)
            If apntItm.UserProperties(strProp) Is Nothing Then
                apntItm.UserProperties.Add(strProp, OlUserPropertyType.olText, False)
                apntItm.UserProperties.Item(strProp).Value = strProp
            End If
            apntItm = Nothing
        ElseIf TypeOf (olInspector.CurrentItem) Is MailItem Then
            olEmlItm = CType(olInspector.CurrentItem, MailItem)
            If olEmlItm.UserProperties(strProp) Is Nothing Then
                olEmlItm.UserProperties.Add(strProp, OlUserPropertyType.olText, False)
                olEmlItm.UserProperties.Item(strProp).Value = strProp
            End If
            olEmlItm = Nothing
        End If
        olInspector = Nothing
    End Sub
End Module
