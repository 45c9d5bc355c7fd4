Option Compare Text
Option Strict Off
Option Explicit On

Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Word = Microsoft.Office.Interop.Word
Imports Microsoft.Office.Core
Imports System.Windows.Forms
Imports System.Diagnostics

''' <summary>
''' Starts the add-in inside Outlook and manages the Word mail toolbar. InitHandler runs once at
''' startup. It finds or creates the INI settings, reads and decrypts them, and records the add-in
''' version. It then captures the Outlook application, explorer and inspectors, picks the current
''' profile, settles trial or registration mode and checks the logos. Last, it builds the explorer
''' toolbar and calls OutlookStart. If settings or logos fail to load, it shows a numbered message
''' and stops before any toolbar is added. DeleteWordMailCB removes the buttons chosen by
''' g_CntrlBtn, and GetWndwHndl finds a Word window's handle by briefly retitling it.
''' </summary>
Friend Class OutAddin
    Private Const OutAddin_marker As String = "^*|OutAddin.cls,$Revision: 12 $,$Date: 7/04/13 3:56p $|"

    ''' <summary>
    ''' Reads the file version of kernel32.dll and returns its major version as a number, e.g.
    ''' "6.1.7601..." gives 6 and "10.0.19041..." gives 10.
    ''' </summary>
    Private Function OSVersion() As Integer
        Dim VInfo As FileVersionInfo
        Dim FV As String
        Dim FVSbstr As String

        VInfo = FileVersionInfo.GetVersionInfo("c:\windows\system32\kernel32.dll")
        FV = VInfo.FileVersion
        FVSbstr = Split(FV, ".")(0)

        OSVersion = CInt(FVSbstr)

    End Function

    ''' <summary>
    ''' FindWindow matches by class and exact title, so the window gets a temporary caption, is
    ''' looked up, then gets its original caption back; no branch returns early, so the caption is
    ''' always restored.
    ''' </summary>
    Public Function GetWndwHndl(ByVal ThsWndw As Word.Window) As Long

        Dim CptnTxt As String
        Dim ClssNm As String
        Dim WndwName As String

        CptnTxt = ThsWndw.Caption 'Hold original window caption
        ThsWndw.Caption = "GTWH"   'Attempt to change title caption to a temporary caption
        ClssNm = "OpusApp" 'window class name
        WndwName = "GTWH" 'temporary window caption
        GetWndwHndl = FindWindow(ClssNm, WndwName)
        ThsWndw.Caption = CptnTxt 'Return Window caption back to original value

    End Function


    Public Sub DeleteWordMailCB(ByVal CmdBrs As CommandBars)

        ' Looking up a missing bar raises an error; resuming leaves WEMlCBar as Nothing, which the
        ' check below turns into an early exit.
        On Error Resume Next

        Dim WEMlCBar As CommandBar
        Dim WEMlCBTN As CommandBarButton
        Dim CntBtn As Integer
        Dim MbrCtrl As CommandBarControl

        WEMlCBar = CmdBrs(g_WECmdBrNm)
        On Error GoTo 0

        If WEMlCBar Is Nothing Then Exit Sub

        ' With one control button configured, only the control tagged RENRAVELCollabCntrl is
        ' removed; otherwise each button tagged JCSCBB0 to JCSCBB5 is removed if present.
        If g_CntrlBtn Then
            MbrCtrl = WEMlCBar.FindControl(Tag:="RENRAVELCollabCntrl")
            ' If that control is already gone, go straight to deleting the bar itself.
            If MbrCtrl Is Nothing Then GoTo Cmdbar_Delete
            MbrCtrl.Delete()
        Else
            For CntBtn = 0 To 5
                WEMlCBTN = WEMlCBar.FindControl(Tag:="JCSCBB" & CntBtn)
                If WEMlCBTN Is Nothing Then
                Else
                    WEMlCBTN.Delete()
                End If
            Next

        End If

Cmdbar_Delete:

        ' Errors from deleting the bar itself are ignored, so the sub finishes once the buttons
        ' are gone.
        On Error Resume Next

        WEMlCBar.Delete()

        On Error GoTo 0


        WEMlCBTN = Nothing
        MbrCtrl = Nothing
        WEMlCBar = Nothing

    End Sub

    ''' <summary>
    ''' Fills the globals, such as g_OLVrsn, g_CntrlBtn and g_WECmdBrNm, that DeleteWordMailCB and
    ''' the ribbon helpers read, so it must run before them.
    ''' </summary>
    Friend Sub InitHandler(ByVal oApp As Outlook.Application)

        Dim CntrlBtnVlu As String
        Dim ActvtnMsg As Boolean
        Dim S_Dt As String
        Dim CspName As String
        Dim StpVer As String
        Dim RetCode As Integer
        Dim Crash() As String
        Dim ProfileSt As Boolean

        S_Dt = ""
        StpVer = ""
        CntrlBtnVlu = ""
        CspName = ""

        ' When no INI path is found, a fresh INI file is initialised; startup stops with message
        ' 4002 only if that also fails.
        If Not ParametersINI.GetIniFilePath() Then

            If Not ParametersINI.IntlzINIFl Then

                ' ReDim Crash(5) gives six slots, 0 to 5, joined into one message.
                ReDim Crash(5)
                Crash(0) = "Message ID 4002 - Collaboration Addin could not load."
                Crash(1) = System.Environment.NewLine
                Crash(2) = "Missing or corrupt support files."
                Crash(3) = System.Environment.NewLine
                Crash(4) = "Addin Version = "
                Crash(5) = Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
                MessageBox.Show(String.Concat(Crash),
                                "Collaboration Addin for Outlook")

                Exit Sub
            End If

        End If

        ' The result decides, after the settings are read, whether SystemId and RnOnc are cleared.
        ProfileSt = ParametersINI.GetCstmINIFl()

        If Not ParametersINI.ReadData() Then

            ReDim Crash(5)
            Crash(0) = "Message ID 4000 - Collaboration Addin could not load."
            Crash(1) = System.Environment.NewLine
            Crash(2) = "Missing or corrupt support files."
            Crash(3) = System.Environment.NewLine
            Crash(4) = "Addin Version = "
            Crash(5) = Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
            MessageBox.Show(String.Concat(Crash),
                            "Collaboration Addin for Outlook")

            Exit Sub

        End If

        ' Decrypting follows ReadData, which must have succeeded to reach this point.
        Parameters.DeCryptButtons()
        Parameters.DeCryptPrmtrs()

        ' When GetCstmINIFl returned True, SystemId is blanked and RnOnc reset to 0 before the
        ' version update and save.
        If ProfileSt Then
            Parameters.SetPrmtr("SystemId", "")
            Parameters.SetPrmtr("RnOnc", "0")
        End If

        ParametersINI.UpdateNewVersion()

        Dim myFileVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
        StpVer = myFileVersionInfo.FileMajorPart & "." & myFileVersionInfo.FileMinorPart & "." & myFileVersionInfo.FileBuildPart & "." & myFileVersionInfo.FilePrivatePart
        myFileVersionInfo = Nothing

        Parameters.SetPrmtr("Version", StpVer)
        ParametersINI.UpdateData()
        g_UsrNm = System.Environment.UserName
        g_OSVrsn = OSVersion()
        m_oApp = oApp
        m_olExplorer = m_oApp.ActiveExplorer
        m_colInspectors = m_oApp.Inspectors
        ' Takes the first two characters of Outlook's version, e.g. "14.0.0.7000" gives 14; the
        ' ribbon helpers compare this with 11.
        g_OLVrsn = CInt(Left$(m_oApp.Version, 2))
        Dim oNameSpace As Outlook.NameSpace = m_oApp.GetNamespace("MAPI")
        Dim oRecipient As Outlook.Recipient = oNameSpace.CurrentUser
        g_OutlookUserName = oRecipient.Name.ToString
        ' Option Compare Text makes this comparison case-insensitive; an unresolved MAPI user
        ' falls back to the Windows login name.
        If g_OutlookUserName = "Unknown" Then
            g_OutlookUserName = g_UsrNm
        End If

        oRecipient = Nothing
        oNameSpace = Nothing
        g_objProfiles = New clsProfileCollection


        ' With no saved profiles, a template profile named after the Outlook user is marked for
        ' adding; otherwise the first profile is used and marked for update.
        If g_objProfiles.ProfileCount = 0 Then
            g_objCurrentProfile = g_objProfiles.getProfileTemplate
            g_objCurrentProfile.ProfilePrmtrName = g_OutlookUserName
            g_objCurrentProfile.Action = clsProfile.ProfileAction.Add
        Else
            g_objCurrentProfile = g_objProfiles.getProfileByIndex(0)
            g_objCurrentProfile.Action = clsProfile.ProfileAction.Update
        End If

        If Parameters.GetPrmtrInt("Use Cookies") = 1 Then ReadCstmData()

        If Parameters.GetPrmtrInt("ShwPrflBtn") > 0 Then
            g_ShowProfileBtn = True
        Else
            g_ShowProfileBtn = False
        End If

        ActvtnMsg = False

        Call Parameters.GetPrmtr("TrialDate", S_Dt)

        ' Before the trial end date the add-in runs registered with the logo flag on and skips the
        ' registration check; CDate raises if TrialDate is blank or not a date.
        If Now < CDate(S_Dt) Then
            g_RegMode = True
            Call Parameters.SetPrmtr("DsplyLogoLcns", "1")
        Else

            Call Parameters.GetPrmtr("CSPName", CspName)

            ' Code 0 leaves the add-in unregistered and 1 registers it. Code 2 registers it and,
            ' for the matching CSP name, turns on the logo flag and the activation message. Any
            ' other code leaves g_RegMode unchanged.
            RetCode = IsRegistered(False)

            Select Case RetCode
                Case 0
                    g_RegMode = False
                    If CspName = "RENRAVEL Technologies, Inc." Then
                        Call Parameters.SetPrmtr("DsplyLogoLcns", "0")
                    End If

                Case 1
                    g_RegMode = True

                Case 2
                    g_RegMode = True
                    If CspName = "RENRAVEL Technologies, Inc." Then
                        Call Parameters.SetPrmtr("DsplyLogoLcns", "1")
                        ActvtnMsg = True
                    End If

            End Select

        End If

        ' This save holds the trial and activation results; on failure SystemId is blanked after
        ' the save and g_RegMode is forced off, and the activation message appears only when
        ' saving succeeded.
        If Not ParametersINI.UpdateData() Then
            MsgBox("Message ID 1002 - Unable to store the Activation information." & System.Environment.NewLine & _
            "The application has not been activated.", MsgBoxStyle.Critical, "Collaboration Addin for Outlook")
            Call Parameters.SetPrmtr("SystemId", "")
            g_RegMode = False
        Else
            If ActvtnMsg Then MsgBox("Message ID 1000 - The Collaboration Addin has been activated.", MsgBoxStyle.Information, "Collaboration Addin for Outlook")
        End If

        If Not AreLogosValid() Then
            ReDim Crash(5)
            Crash(0) = "Message ID 4001 - Collaboration Addin could not load."
            Crash(1) = System.Environment.NewLine
            Crash(2) = "Missing or corrupt support files."
            Crash(3) = System.Environment.NewLine
            Crash(4) = "Addin Version = "
            Crash(5) = Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
            MsgBox(String.Concat(Crash),
                   MsgBoxStyle.Critical,
                   "Collaboration Addin for Outlook")
            Exit Sub
        End If

        Call Parameters.GetPrmtr("OECmdBrNm", g_OECmdBrNm)
        ' Empty or blank bar names default to "Menu Bar" for both the Outlook explorer and the
        ' Word mail toolbars.
        If Trim$(g_OECmdBrNm) = "" Then  g_OECmdBrNm = "Menu Bar"
        Call Parameters.GetPrmtr("WECmdBrNm", g_WECmdBrNm)
        If Trim$(g_WECmdBrNm) = "" Then g_WECmdBrNm = "Menu Bar"
        Call Parameters.GetPrmtr("CntrlBtn", CntrlBtnVlu)

        ' CntrlBtn "0" or blank means separate buttons; any other value means one control button,
        ' the same choice DeleteWordMailCB follows.
        If Trim$(CntrlBtnVlu) = "0" Or Trim$(CntrlBtnVlu) = "" Then
            g_CntrlBtn = False
        Else
            g_CntrlBtn = True
        End If

        ' Reached only when settings and logos loaded; the toolbar goes on the explorer captured
        ' above, before OutlookStart runs.
        AddCmdBrExpl(m_olExplorer.CommandBars, g_OECmdBrNm)
        OutlookStart()

    End Sub


End Class
