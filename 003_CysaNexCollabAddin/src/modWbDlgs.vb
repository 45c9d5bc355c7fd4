Option Compare Text
Option Explicit On

Imports Microsoft.Office.Interop.Outlook
Imports system.net
Imports System.Windows.Forms
''' <summary>
''' Runs the web conference dialog for the open mail or appointment item and makes the calls to the
''' conference server. DoWD gets the current inspector item and builds or reuses the shared g_objWD
''' state, seeding it from the item's "PC" user property. It then shows frmWD and afterwards writes
''' the chosen code back to "PC" or deletes it. While the dialog is open, onWDFormLoad,
''' onOptPrtcpntCd_Click and onWDbtnOKClick move choices between the form and g_objWD. Each
''' Do…Conference function sends one XML call to HstNm as a query string through WebClient and looks
''' for result='OK' in the reply by plain text search, and FndInStr pulls quoted attribute values
''' out of such a reply.
''' </summary>
Module modWbDlgs

    ''' <summary>
    ''' Prefix for every server-error message box; the raw server reply is appended after it.
    ''' </summary>
    Const WbWrngRspns As String = "Invalid response from the Web Conference Server." & vbNewLine & "Server Response = "
    Const modWbDlgs_marker As String = "^*|modWbDlgs.bas,$Revision: 4 $,$Date: 4/17/13 11:26p $|"

    ''' <summary>
    ''' BtnInstncId marks which button instance owns g_objWD, and entry (18, BtnIndx) of
    ''' CBButtonArray supplies the permanent participant code.
    ''' </summary>
    Public Sub DoWD( _
                ByVal BtnInstncId As Integer, _
                ByVal ThsHndl As Long, _
                ByVal UsingWordMail As Boolean, _
                ByVal BtnIndx As Integer _
                )
 
        Dim IsApntmnt As Boolean
        Dim ApntmntItm As AppointmentItem
        Dim NwFlg As Boolean
        Dim IpmItm As MailItem
        Dim CrrntPrtcpntCd As String = ""
        Dim OTPrtcpntCd As String = ""
        Dim Frm As frmWD

        IpmItm = Nothing
        ApntmntItm = Nothing
        NwFlg = True
        IsApntmnt = False
        
        ' Only appointments and mail items can hold the code; any other item type ends the call
        ' with nothing changed.
        If TypeOf GlobalDeclarations.m_oApp.ActiveInspector.CurrentItem Is AppointmentItem Then
            
            ApntmntItm = GlobalDeclarations.m_oApp.ActiveInspector.CurrentItem
            
            IsApntmnt = True
        ElseIf TypeOf GlobalDeclarations.m_oApp.ActiveInspector.CurrentItem Is MailItem Then
            IpmItm = GlobalDeclarations.m_oApp.ActiveInspector.CurrentItem
        Else
            Exit Sub 'Its not a mailitem or appointmentitem - get out.
        End If

        ' g_objWD is shared by all items. If it already exists for another button instance, NwFlg
        ' goes False and only message 8005 is shown. For the same instance the existing state is
        ' reused and the item's property is not read again.
        If Not g_objWD Is Nothing Then
            If g_objWD.BtnInstncId <> BtnInstncId Then
                NwFlg = False
            End If
        Else
            ' On first use the permanent code (index 0) is the default, and the dialog counts as
            ' new until the item shows a stored code.
            g_objWD = New clsWD

            g_objWD.PrmntPrtcpntCd = CBButtonArray(CBBIndxPrtcpntCd, BtnIndx)

            g_objWD.PrtcpntCdIndx = 0
            g_objWD.BtnInstncId = BtnInstncId
            g_objWD.FrmNw = True 'This should = False when allocated to an item.

            If IsApntmnt Then
                ' The appointment's slot, which its Close and Send handlers free the state by.
                g_objWD.ItmIndx = CInt(ApntmntItm.UserProperties.Item("Indx").Value)
                ' A stored PC that differs from the permanent code is taken as a one-time code and
                ' selects index 1. Under Option Compare Text this comparison ignores case, so a
                ' value differing only in case counts as the permanent code. Any stored PC marks
                ' the dialog as not new.
                If Not ApntmntItm.UserProperties.Item("PC") Is Nothing Then
                    If ApntmntItm.UserProperties.Item("PC").Value.ToString() <> g_objWD.PrmntPrtcpntCd Then
                        g_objWD.OTPrtcpntCd = ApntmntItm.UserProperties.Item("PC").Value.ToString()
                        g_objWD.PrtcpntCdIndx = 1
                    End If
                    g_objWD.FrmNw = False
                Else
                    ' The empty text property is created now so that the later value assignment
                    ' and Delete find it.
                    ApntmntItm.UserProperties.Add("PC", OlUserPropertyType.olText, False)
                End If
            Else
                If Not IpmItm.UserProperties.Item("PC") Is Nothing Then
                    If IpmItm.UserProperties.Item("PC").Value.ToString() <> g_objWD.PrmntPrtcpntCd Then
                        g_objWD.OTPrtcpntCd = IpmItm.UserProperties.Item("PC").Value.ToString()
                        g_objWD.PrtcpntCdIndx = 1
                    End If
                    g_objWD.FrmNw = False
                Else
                    IpmItm.UserProperties.Add("PC", OlUserPropertyType.olText, False)
                End If
            End If
        End If

        If NwFlg Then
            Frm = New frmWD
            ' The button tags tell the form whether this is a first insert (NEW/CANCEL) or a
            ' change to an existing code (REPLACE/IGNORE), and Remove is offered only for an
            ' existing code. FrmNw is cleared so that a second run for the same instance opens in
            ' replace mode.
            If g_objWD.FrmNw Then
                Frm.btnCncl.Tag = "CANCEL"
                Frm.btnOK.Tag = "NEW"
                Frm.btnRmv.Enabled = False
                g_objWD.FrmNw = False
            Else
                Frm.btnOK.Tag = "REPLACE"
                Frm.btnCncl.Tag = "IGNORE"
                Frm.btnRmv.Enabled = True
            End If

            ' ShowDialog blocks until the form closes; meanwhile the handlers below update g_objWD
            ' and g_LineChanges.
            Frm.ShowDialog()
            Frm.Close()
            ' PC is deleted only when the form set unld and g_LineChanges is 3; onWDbtnOKClick
            ' itself sets only 1 or 2.
            If (g_objWD.unld And (g_LineChanges = g_DELETE)) Then
                If IsApntmnt Then
                    ApntmntItm.UserProperties.Item("PC").Delete()
                Else
                    IpmItm.UserProperties.Item("PC").Delete()
                End If
            End If

            ' unld drops the shared state so the next call starts fresh. Otherwise the index picks
            ' the code to store: index 1 with OTPrtcpntCd "123" writes "123" to PC.
            If g_objWD.unld Then
                g_objWD = Nothing
            Else
                Dim LclPrtcpntCd As String

                If g_objWD.PrtcpntCdIndx = 0 Then
                    LclPrtcpntCd = g_objWD.PrmntPrtcpntCd
                Else
                    LclPrtcpntCd = g_objWD.OTPrtcpntCd
                End If
                If IsApntmnt Then
                    ApntmntItm.UserProperties.Item("PC").Value = LclPrtcpntCd
                Else
                    IpmItm.UserProperties.Item("PC").Value = LclPrtcpntCd
                End If
            End If
        Else
            If IsApntmnt Then
                MsgBoxMsg("Message ID 8005 - Another Item is using the Web Conference Function." + Environment.NewLine + _
                          "Or you have already added the Web Conference Information to the Item." + Environment.NewLine + _
                          "Send or Close the other Item or remove the current" + Environment.NewLine + _
                          "Web Conference Information and try again.", MsgBoxStyle.Information)
            Else
                MsgBoxMsg("Message ID 8005 - Another Item is using the Web Conference Function." + Environment.NewLine + _
                          "Send or Close the other Item and try again.", MsgBoxStyle.Information)
            End If
            ' Reset to 0 because nothing was changed on this item.
            g_LineChanges = g_NONE
        End If
        
    End Sub

    ''' <summary>
    ''' Copies the form's choice into g_objWD and records in g_LineChanges, from the OK tag set in
    ''' DoWD, whether the code was added (1) or replaced (2). For a one-time code it also pushes the
    ''' report settings to the server. It returns True even when that update fails; a failure only
    ''' shows message 8001.
    ''' </summary>
    Public Function onWDbtnOKClick(ByVal m_frmWD As frmWD) As Boolean
        With g_objWD
            If m_frmWD.optPrmntPrtcpntCd.Checked Then
                .PrtcpntCdIndx = 0
            Else
                .PrtcpntCdIndx = 1
            End If

            ' Both boxes are copied whatever option is chosen; DoWD later writes only the one that
            ' PrtcpntCdIndx selects.
            .PrmntPrtcpntCd = m_frmWD.txtPrmntPrtcpntCd.Text
            .OTPrtcpntCd = m_frmWD.txtOneTmPrtcpntCd.Text
        End With

        If m_frmWD.btnOK.Tag.ToString = "NEW" Then
            g_LineChanges = g_ADD
        Else
            g_LineChanges = g_CHANGE
        End If

        If g_objWD.PrtcpntCdIndx = 1 Then
            DoUpdateAllocatedConference()
        End If

        onWDbtnOKClick = True
    End Function
    
    Public Sub onWDFormLoad(ByVal m_frmWD As frmWD)
        ' An index of -1 leaves both options unset and disables OK until onOptPrtcpntCd_Click
        ' enables it.
        If g_objWD.PrtcpntCdIndx = -1 Then
            m_frmWD.btnOK.Enabled = False
        ElseIf g_objWD.PrtcpntCdIndx = 0 Then
            m_frmWD.optPrmntPrtcpntCd.Checked = True
        Else
            m_frmWD.optOneTmPrtcpntCd.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the conference-id that the server picks for a new one-time conference. If the reply
    ''' lacks result='OK', it shows message 8000 and returns "".
    ''' </summary>
    Public Function DoAllocateConference() As String
        Dim Rspns As String = ""
        Dim I As Integer
        Dim J As Integer
        Dim LclRspns As String
        Dim LclURL As String
        Dim oWbClnt As WebClient
        Dim XMLSnd As String

        XMLSnd = "<WDAPI type='call' name='allocateConference'>" + _
                "<PARAMETERS><SUBSCRIBER svc-prov='" + g_objWD.SrvcPrvdr + "' sec-svc-prov='' subscriber-id='' check='' passcode='' info1='' info2='' />" + _
                "<CONFERENCE conference-id=''/>" + _
                "<BRAND name='" + g_objWD.BrndNm + "'/>" + _
                "</PARAMETERS></WDAPI>"

        LclURL = g_objWD.HstNm + "/register/api/main.asp?xml="

        oWbClnt = New WebClient
        'Send the XML request to the server 
        LclRspns = oWbClnt.DownloadString(LclURL + Uri.EscapeDataString(XMLSnd))
        ' The text-mode search ignores case, so result='ok' also counts as success.
        If InStr(LclRspns, "result='OK'", CompareMethod.Text) <> 0 Then
            ' Len("conference-id'") is 14, plus 1 gives 15, which is the length of
            ' "conference-id='". So a match at 20 gives I = 35, the first character of the value,
            ' and J is the closing quote.
            I = InStr(LclRspns, "conference-id='", CompareMethod.Text) + Len("conference-id'") + 1
            J = InStr(I, LclRspns, "'", CompareMethod.Text)
            Rspns = Mid(LclRspns, I, J - I)
        Else
            MsgBoxMsg("Message ID 8000 - " + WbWrngRspns + LclRspns, MsgBoxStyle.Critical)
        End If

        DoAllocateConference = Rspns

        oWbClnt.Dispose()
    End Function

    ''' <summary>
    ''' Sends the report settings held in g_objWD for the current one-time code, using that code as
    ''' both conference-id and access-code. Returns True on result='OK'; otherwise it shows message
    ''' 8001 and returns False.
    ''' </summary>
    Public Function DoUpdateAllocatedConference() As Boolean
        Dim LclRspns As String
        Dim LclURL As String
        Dim oWbClnt As WebClient
        Dim XMLSnd As String
        Dim Chckd As String

        ' The server receives the literal true or false, so any state other than Checked,
        ' Indeterminate included, sends false.
        If g_objWD.EmlChkVlu = CheckState.Checked Then
            Chckd = "true"
        Else
            Chckd = "false"
        End If

        XMLSnd = "<WDAPI type='call' name='updateAllocatedConference'>" + _
                "<PARAMETERS><SUBSCRIBER svc-prov='" + g_objWD.SrvcPrvdr + "' sec-svc-prov='' subscriber-id='' check='' passcode='' info1='' info2='' />" + _
                "<CONFERENCE conference-id='" + g_objWD.OTPrtcpntCd + "'/>" + _
                "<SESSION sendreport='" + Chckd + "' reportemail='" + System.Security.SecurityElement.Escape(g_objWD.EmlAdrs) + "' reportmemo1='" + System.Security.SecurityElement.Escape(g_objWD.Mm1) + "' reportmemo2='" + System.Security.SecurityElement.Escape(g_objWD.Mm2) + "' access-code='" + g_objWD.OTPrtcpntCd + "'/>" + _
                "<BRAND name='" + g_objWD.BrndNm + "'/>" + _
                "</PARAMETERS></WDAPI>"

        LclURL = g_objWD.HstNm + "/register/api/main.asp?xml="

        oWbClnt = New WebClient
        'Send the XML request to the server 
        LclRspns = oWbClnt.DownloadString(LclURL + Uri.EscapeDataString(XMLSnd))
        If InStr(LclRspns, "result='OK'", CompareMethod.Text) <> 0 Then
            DoUpdateAllocatedConference = True
        Else
            MsgBoxMsg("Message ID 8001 - " + WbWrngRspns + LclRspns, MsgBoxStyle.Critical)
            DoUpdateAllocatedConference = False
        End If
        oWbClnt.Dispose()
    End Function

    ''' <summary>
    ''' Reads the report settings of the one-time conference back into g_objWD, the reverse of
    ''' DoUpdateAllocatedConference. On a failed reply it shows message 8002, and g_objWD keeps its
    ''' old values.
    ''' </summary>
    Public Sub DoGetAllocatedConference()
        Dim LclRspns As String
        Dim LclURL As String
        Dim oWbClnt As WebClient
        Dim XMLSnd As String
        Dim Chckd As String

        XMLSnd = "<WDAPI type='call' name='getAllocatedConference'>" + _
                "<PARAMETERS><SUBSCRIBER svc-prov='" + g_objWD.SrvcPrvdr + "' sec-svc-prov='' subscriber-id='' check='' passcode='' info1='' info2='' />" + _
                "<CONFERENCE conference-id='" + g_objWD.OTPrtcpntCd + "'/>" + _
                "<BRAND name='" + g_objWD.BrndNm + "'/>" + _
                "</PARAMETERS></WDAPI>"

        LclURL = g_objWD.HstNm + "/register/api/main.asp?xml="

        oWbClnt = New WebClient
        'Send the XML request to the server 
        LclRspns = oWbClnt.DownloadString(LclURL + Uri.EscapeDataString(XMLSnd))
        If InStr(LclRspns, "result='OK'", CompareMethod.Text) <> 0 Then
            ' The = test ignores case under Option Compare Text, so "True" also gives Checked,
            ' while a missing attribute yields "" and Unchecked.
            Chckd = FndInStr("sendreport", LclRspns)
            If Chckd = "true" Then
                g_objWD.EmlChkVlu = CheckState.Checked
            Else
                g_objWD.EmlChkVlu = CheckState.Unchecked
            End If
            g_objWD.EmlAdrs = FndInStr("reportemail", LclRspns)
            g_objWD.Mm1 = FndInStr("reportmemo1", LclRspns)
            g_objWD.Mm2 = FndInStr("reportmemo2", LclRspns)
        Else
            MsgBoxMsg("Message ID 8002 - " + WbWrngRspns + LclRspns, MsgBoxStyle.Critical)
        End If

        oWbClnt.Dispose()
    End Sub

    Public Function DoRemoveAllocatedConference() As Boolean
        Dim LclRspns As String
        Dim LclURL As String
        Dim oWbClnt As WebClient
        Dim XMLSnd As String

        ' Asks the server to remove the one-time conference named by OTPrtcpntCd.
        XMLSnd = "<WDAPI type='call' name='removeAllocatedConference'>" + _
                "<PARAMETERS><SUBSCRIBER svc-prov='" + g_objWD.SrvcPrvdr + "' sec-svc-prov='' subscriber-id='' check='' passcode='' info1='' info2='' />" + _
                "<CONFERENCE conference-id='" + g_objWD.OTPrtcpntCd + "'/>" + _
                "<BRAND name='" + g_objWD.BrndNm + "'/>" + _
                "</PARAMETERS></WDAPI>"

        LclURL = g_objWD.HstNm + "/register/api/main.asp?xml="

        oWbClnt = New WebClient
        'Send the XML request to the server 
        LclRspns = oWbClnt.DownloadString(LclURL + Uri.EscapeDataString(XMLSnd))
        DoRemoveAllocatedConference = True
        If InStr(LclRspns, "result='OK'", CompareMethod.Text) = 0 Then DoRemoveAllocatedConference = False
        oWbClnt.Dispose()
    End Function

    ''' <summary>
    ''' Returns the quoted value after the first occurrence of ThsTxt, or "" if ThsTxt is absent.
    ''' The +2 skips the =' after the name: for "sendreport" in "sendreport='true'", I = 1 + 10 + 2
    ''' = 13, the quote is at 17, and Mid returns "true".
    ''' </summary>
    Public Function FndInStr(ByVal ThsTxt As String, ByVal ThsStr As String) As String
        Dim I As Integer
        Dim J As Integer
        FndInStr = ""
        I = InStr(ThsStr, ThsTxt, CompareMethod.Text)
        If I <> 0 Then
            I = I + Len(ThsTxt) + 2
            J = InStr(I, ThsStr, "'", CompareMethod.Text)
            ' With no closing quote the value runs to the end, and Math.Max keeps the length from
            ' going negative.
            If J = 0 Then J = Len(ThsStr) + 1
            FndInStr = Mid(ThsStr, I, Math.Max(J - I, 0))
        End If
    End Function

    ''' <summary>
    ''' Index 0 shows the permanent code and clears the one-time box. Any other index shows the
    ''' one-time code and asks the server for one only when none is held, so an item that already
    ''' has a one-time code reuses it. OK is enabled either way.
    ''' </summary>
    Public Sub onOptPrtcpntCd_Click(ByVal Indx As Integer, ByVal m_frmWd As frmWD)
        With g_objWD
            m_frmWd.btnOK.Enabled = True
            If Indx = 0 Then
                m_frmWd.frmPrmnt.Enabled = True
                m_frmWd.txtPrmntPrtcpntCd.Text = .PrmntPrtcpntCd
                m_frmWd.txtOneTmPrtcpntCd.Text = ""
                m_frmWd.frmOT.Enabled = False

            Else
                ' A failed allocation leaves "" here, so the next click on this option asks the
                ' server again.
                If Trim$(.OTPrtcpntCd) = "" Then
                    .OTPrtcpntCd = DoAllocateConference()
                End If
                m_frmWd.frmOT.Enabled = True
                m_frmWd.txtOneTmPrtcpntCd.Text = .OTPrtcpntCd
                m_frmWd.frmPrmnt.Enabled = False
            End If
        End With
    End Sub
End Module
