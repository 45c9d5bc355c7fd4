Option Compare Text
Option Explicit On
Option Strict Off

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Globalization

''' <summary>
''' Drives a scheduling dialog for an email being written and turns the user's choices into a
''' meeting that is attached to that email. DoSchdl creates the shared g_objSchdl state object and
''' the frmSchdl dialog. onSchdlFormLoad copies that state into the controls, UpdtEndDtTm keeps the
''' end time tied to the start time plus the duration, and onSchdlcmdOKClick checks the reminder
''' text and writes the controls back into g_objSchdl. AtchClndrFl later reads the same object to
''' build an Outlook appointment, copies the mail body into it with some text removed, saves it as
''' an .ics file and attaches that file to the mail. Because g_objSchdl is one shared object tagged
''' with a button instance and index, only one email and one schedule button can hold it at a time.
''' </summary>
Friend Module modSchdl
    Private Const modSchdl_marker As String = "^*|modSchdl.bas,$Revision: 6 $,$Date: 12/24/12 11:34a $|"
    ''' <summary>
    ''' The dialog instance that the procedures below share; DoSchdl creates a new one only when
    ''' g_objSchdl.FrmNw is set, and otherwise shows the existing one again, so its controls keep
    ''' their earlier values.
    ''' </summary>
    Friend m_frmSchdl As frmSchdl
    ''' <summary>
    ''' A Win32 call used after the modal dialog closes, to give focus back to the mail window that
    ''' DoSchdl found.
    ''' </summary>
    Declare Function SetForegroundWindow Lib "USER32" (ByVal hwnd As Int32) As Int32

    ''' <summary>
    ''' Takes the end date from the start time picker plus g_objSchdl.Drtn minutes and copies it
    ''' into the end time picker, so both end controls show the same moment; for example, a 09:00
    ''' start with Drtn 45 gives 09:45.
    ''' </summary>
    Public Sub UpdtEndDtTm()

        With m_frmSchdl
            .dtpEndDt.Value = DateAdd(DateInterval.Minute, g_objSchdl.Drtn, .dtpStrtTm.Value)
            .dtpEndTm.Value = .dtpEndDt.Value
        End With

    End Sub

    ''' <summary>
    ''' Fills the dialog from g_objSchdl, so m_frmSchdl and g_objSchdl must both exist before this
    ''' runs.
    ''' </summary>
    Public Sub onSchdlFormLoad()

        '' Setup the form controls.
        With m_frmSchdl
            '' Setup reminder defaults.
            .ckRmdr.Enabled = True
            .cmbRmdr.Enabled = True

            '' Set reminder options.
            With .cmbRmdr
                ' Every entry uses the "number space unit" form that onSchdlcmdOKClick checks and
                ' AtchClndrFl converts to minutes.
                .Items.Add("0 minutes")
                .Items.Add("5 minutes")
                .Items.Add("10 minutes")
                .Items.Add("15 minutes")
                .Items.Add("30 minutes")
                .Items.Add("1 hour")
                .Items.Add("2 hours")
                .Items.Add("3 hours")
                .Items.Add("4 hours")
                .Items.Add("5 hours")
                .Items.Add("6 hours")
                .Items.Add("7 hours")
                .Items.Add("8 hours")
                .Items.Add("9 hours")
                .Items.Add("10 hours")
                .Items.Add("11 hours")
                .Items.Add("12 hours")
                .Items.Add("18 hours")
                .Items.Add("1 day")
                .Items.Add("2 days")
                .Items.Add("3 days")
                .Items.Add("4 days")
                .Items.Add("1 week")
                .Items.Add("2 weeks")
            End With

            .txtLctn.Text = g_objSchdl.Lctn
            .dtpStrtDt.Value = g_objSchdl.StrtDtTm
            ' The end comes from the stored duration, not from g_objSchdl.EndDtTm.
            .dtpEndDt.Value = DateAdd(DateInterval.Minute, g_objSchdl.Drtn, .dtpStrtDt.Value)

            ' Removes seconds from the culture's short time pattern, so "HH:mm:ss" becomes "HH:mm"
            ' while "h:mm tt" stays as it is; the result is stored so that both time pickers use
            ' the same format.
            g_objSchdl.TmFrmt = Replace(DateTimeFormatInfo.CurrentInfo.ShortTimePattern, ":ss", "", _
                                        1, -1, CompareMethod.Text)
            .dtpStrtTm.Value = .dtpStrtDt.Value
            .dtpStrtTm.CustomFormat = g_objSchdl.TmFrmt
            .dtpStrtTm.Format = DateTimePickerFormat.Custom

            .dtpEndTm.Value = .dtpEndDt.Value
            .dtpEndTm.CustomFormat = g_objSchdl.TmFrmt
            .dtpEndTm.Format = DateTimePickerFormat.Custom

            ' Option Strict Off lets the stored values convert to CheckState without a cast, here
            ' and in the lines below.
            .ckRmdr.CheckState = g_objSchdl.RmdrVlu

            .cmbRmdr.Text = g_objSchdl.RmdrTm

            .ckAdTClndr.CheckState = g_objSchdl.AdTClndr

        End With

    End Sub

    ''' <summary>
    ''' Returns True only when the reminder text passes the checks, after every dialog value has
    ''' been copied into g_objSchdl; on False a message is shown, focus goes back to the reminder
    ''' box and g_objSchdl is left as it was.
    ''' </summary>
    Public Function onSchdlcmdOKClick() As Boolean
        Dim RtrnVlu As String
        Dim RmdrTxt As String
        Dim RmdrPrt As String
        Dim IndxVlu As Integer
        Dim bl As Boolean

        '' Check the reminder time value.
        RtrnVlu = ""
        bl = False
        ' The Do loop runs only once; it acts as a block that Exit Do can leave at the first
        ' failed check.
        Do
            RmdrTxt = Trim(m_frmSchdl.cmbRmdr.Text)

            ' Blank input is treated as no lead time, and this text is also what gets stored in
            ' RmdrTm.
            If RmdrTxt = "" Then RmdrTxt = "0 minutes"

            '' Check reminder format.
            IndxVlu = InStr(RmdrTxt, " ", CompareMethod.Text)

            If IndxVlu = 0 Then
                RtrnVlu = "Message ID 6000, The reminder time is invalid."
                Exit Do
            End If

            ' The text before the first space must be numeric; for example, "2 hours" gives "2". A
            ' value with no space, such as "30", has already failed the check above.
            RmdrPrt = Left(RmdrTxt, IndxVlu - 1)

            If Not IsNumeric(RmdrPrt) Then
                RtrnVlu = "Message ID 6000, The reminder time is invalid."
                Exit Do
            End If

            ' The text after the space must be one of the listed units; Option Compare Text makes
            ' the match ignore case, so "Hours" passes while the singular "minute" is rejected.
            RmdrPrt = Mid(RmdrTxt, IndxVlu + 1, Len(RmdrTxt))

            '' Tokenize with relevant duration spans.
            Select Case RmdrPrt
                Case "minutes"
                Case "hour"
                Case "hours"
                Case "day"
                Case "days"
                Case "week"
                Case "weeks"
                Case Else
                    RtrnVlu = "Message ID 6000, The reminder time is invalid."
                    Exit Do
            End Select

            Exit Do
        Loop

        '' Display error message.
        If RtrnVlu <> "" Then
            MsgBoxMsg(RtrnVlu, vbInformation)
            m_frmSchdl.cmbRmdr.Focus()

        Else
            '' Populate the values in the schedule object, so when inserting commands can pick up the correct values.
            With g_objSchdl
                ' AtchClndrFl reads these values later, so this block must run before it.
                .StrtDtTm = m_frmSchdl.dtpStrtDt.Value       '' Set start date time.
                .EndDtTm = m_frmSchdl.dtpEndDt.Value         '' Set end date time.
                .Lctn = m_frmSchdl.txtLctn.Text              '' Set location.
                .RmdrTm = RmdrTxt                            '' Set reminder time.
                .RmdrVlu = m_frmSchdl.ckRmdr.CheckState      '' Set reminder value.
                .SvDfltVlus = m_frmSchdl.ckSvDfltVlus.CheckState   '' Save the defaults.
                .AdTClndr = m_frmSchdl.ckAdTClndr.CheckState    '' Add to the calendar at creation time.
                .Sbjct = m_frmSchdl.lblSbjct.Text               '' Set subject text.
            End With
            bl = True
        End If

        onSchdlcmdOKClick = bl

    End Function

    ''' <summary>
    ''' Builds the meeting from g_objSchdl, which onSchdlcmdOKClick must already have filled; the
    ''' location comes from g_LctnStrng at Indx, not from g_objSchdl.Lctn.
    ''' </summary>
    Public Sub AtchClndrFl(ByVal ThisMailItem As Outlook.MailItem, ByVal Indx As Integer, ByRef Cancel As Boolean)
        Dim oApt As AppointmentItem
        Dim oAttach As Attachment
        Dim fname As String
        Dim URLFrst As String = ""
        Dim TxtBfr As String = ""
        Dim TxtTDsply As String = ""
        Dim TxtAftr As String = ""
        Dim LgoPrmtr As String = ""
        Dim AltMsgTxt As String = ""
        Dim AltLogoTxt As String = ""
        Dim AltMsgLink As String = ""
        Dim UrlAdd As String
        Dim MailBody As String
        Dim Frmt As Integer
        Dim rv As Integer
        Dim i As Integer

        oApt = GlobalDeclarations.m_oApp.CreateItem(OlItemType.olAppointmentItem)
        oApt.MeetingStatus = OlMeetingStatus.olMeeting
        With oApt
            .Start = g_objSchdl.StrtDtTm
            ' The duration is taken from Drtn in minutes; EndDtTm is not used.
            .Duration = g_objSchdl.Drtn
            .Subject = g_objSchdl.Sbjct
            .Location = g_LctnStrng(Indx)

            If g_objSchdl.RmdrVlu = CheckState.Checked Then
                .ReminderSet = True
                .ReminderOverrideDefault = True

                '' Tokenize with relevant duration spans.
                Select Case True
                    ' Select Case True takes the first unit it finds in RmdrTm. Left up to and
                    ' including the first space gives the number with a trailing space, which CInt
                    ' accepts; for example, "2 hours" gives "2 " and then 2 * 60 = 120 minutes,
                    ' and "1 week" gives 1 * 60 * 24 * 7 = 10080.
                    Case InStr(g_objSchdl.RmdrTm, "minutes", CompareMethod.Text) > 0
                        .ReminderMinutesBeforeStart = CInt(Left(g_objSchdl.RmdrTm, InStr(g_objSchdl.RmdrTm, " ", _
                                                       CompareMethod.Text)))
                    ' The "hour" test also matches "hours", and the same holds for day and week
                    ' below.
                    Case InStr(g_objSchdl.RmdrTm, "hour", CompareMethod.Text) > 0 Or _
                         InStr(g_objSchdl.RmdrTm, "hours", CompareMethod.Text) > 0
                        .ReminderMinutesBeforeStart = CInt(Left(g_objSchdl.RmdrTm, InStr(g_objSchdl.RmdrTm, " ", _
                                                      CompareMethod.Text))) * 60
                    Case InStr(g_objSchdl.RmdrTm, "day", CompareMethod.Text) > 0 Or _
                         InStr(g_objSchdl.RmdrTm, "days", CompareMethod.Text) > 0
                        .ReminderMinutesBeforeStart = CInt(Left(g_objSchdl.RmdrTm, InStr(g_objSchdl.RmdrTm, " ", _
                                                          CompareMethod.Text))) * 60 * 24
                    Case InStr(g_objSchdl.RmdrTm, "week", CompareMethod.Text) > 0 Or _
                         InStr(g_objSchdl.RmdrTm, "weeks", CompareMethod.Text) > 0
                        .ReminderMinutesBeforeStart = CInt(Left(g_objSchdl.RmdrTm, InStr(g_objSchdl.RmdrTm, " ", _
                                                          CompareMethod.Text))) * 60 * 24 * 7
                End Select

            Else
                .ReminderOverrideDefault = False
            End If

            ' The appointment body always starts from the mail's plain Body text, whatever the
            ' mail's format.
            MailBody = ThisMailItem.Body
            MailBody = UnEscape(MailBody)
            '' remove all alt-0160 in the Body.
            MailBody = Replace(MailBody, Chr(160), "", 1, -1, CompareMethod.Text)

            Frmt = ThisMailItem.BodyFormat
            Select Case Frmt
                Case OlBodyFormat.olFormatRichText, OlBodyFormat.olFormatHTML
                    ' LgoPrmtr decides which parameter fills AltLogoTxt: "AltLogoTxt" when it is
                    ' "0", otherwise "Dsplytxt".
                    GetPrmtr("UseDsplyLogo", LgoPrmtr)

                    If LgoPrmtr = "0" Then
                        GetPrmtr("AltLogoTxt", AltLogoTxt)
                    Else
                        GetPrmtr("Dsplytxt", AltLogoTxt)
                    End If

                    GetPrmtr("AltMsgTxt", AltMsgTxt)
                    GetPrmtr("MessageLink", AltMsgLink)

                    '' strip duplicated cr_lf in Mail body.
                    MailBody = Replace(MailBody, Environment.NewLine & Environment.NewLine, Environment.NewLine, 1, -1, CompareMethod.Text)

                    '' strip hyperlinks out of the body.
                    For i = 0 To UBound(CBButtonArray, 2)
                        ' The newline collapse above makes only one pass, so three or four line
                        ' breaks in a row both end up as two. Only buttons whose row 13 is 0 or 2
                        ' are processed; rows 4 and 9 hold the URLs for the first and second
                        ' lines.
                        If CInt(CBButtonArray(CBB_INDX_TYP, i)) = BtnTyp.TextHyperlink Or CInt(CBButtonArray(CBB_INDX_TYP, i)) = BtnTyp.WebDialogs Then
                            If CBButtonArray(CBB_INDX_L1_URL_ADRS, i) <> "" Then
                                ' put the first line in a variable
                                FllLnVrbls("L1", i, URLFrst, TxtBfr, TxtTDsply, TxtAftr)
                                ' FllLnVrbls has just set URLFrst and TxtTDsply for this line;
                                ' each occurrence of HYPERLINK, the quoted URL and the display
                                ' text is reduced to the bare URL.
                                MailBody = Replace(MailBody, "HYPERLINK " & Chr(34) & URLFrst & Chr(34) & TxtTDsply, URLFrst, 1, -1, CompareMethod.Text)
                            End If

                            If CBButtonArray(CBB_INDX_L2_URL_ADRS, i) <> "" Then
                                ' put the second line in a variable.
                                FllLnVrbls("L2", i, URLFrst, TxtBfr, TxtTDsply, TxtAftr)
                                MailBody = Replace(MailBody, "HYPERLINK " & Chr(34) & URLFrst & Chr(34) & TxtTDsply, URLFrst, 1, -1, CompareMethod.Text)
                            End If
                        End If
                    Next

                    ' Makes sure the logo link ends with "/", so the text matched below is the
                    ' same whether or not the parameter already had the slash; that text is
                    ' removed completely.
                    If Right(g_LogoLink, 1) = "/" Then
                        UrlAdd = g_LogoLink
                    Else
                        UrlAdd = g_LogoLink & "/"
                    End If

                    MailBody = Replace(MailBody, "HYPERLINK " & Chr(34) & UrlAdd & Chr(34), "", 1, -1, CompareMethod.Text)

            End Select

            .Body = MailBody

            '' Add the item to the calendar if selected.
            If g_objSchdl.AdTClndr = CheckState.Checked Then
                ' Saving places the appointment in the calendar; without this step the item is
                ' used only to produce the file below.
                .Save()
            End If
        End With

        With oApt
            rv = vbIgnore
            ' Errors from SaveAs are read through Err instead of being raised.
            On Error Resume Next

            Err.Clear()
            ' The same fixed path is used for every invitation.
            fname = ParametersINI.g_DataFolder & "\Invitation.ics"
            .SaveAs(fname, Outlook.OlSaveAsType.olICal)

            ' Only this error code prompts the user; any other error leaves rv at vbIgnore, so the
            ' attach is still attempted.
            If Err.Number = -2147467260 Then '' user response with Cancel.
                rv = MsgBox("Message ID 6001 Creation of the calendar file has been aborted." & _
                            Environment.NewLine & "Select OK to send the email without a calendar " & _
                            "file, select Cancel to return to the email.", MsgBoxStyle.OkCancel, "Collaboration Addin for Outlook")

            End If

            ' The file is attached only when no prompt was shown; choosing OK returns vbOK, which
            ' matches neither branch, so the mail goes without an attachment.
            If rv = vbIgnore Then
                oAttach = ThisMailItem.Attachments.Add(fname)
                '' Dont delete the ICS file (needed to reload email for resend after care related to previously deleted current email).
            ElseIf rv = vbCancel Then
                Cancel = True
            End If

        End With

        On Error Resume Next
        oApt = Nothing
        oAttach = Nothing

    End Sub

    ''' <summary>
    ''' Copies one display line of button Indx from CBButtonArray into the four ByRef outputs,
    ''' passing each value through RplcVrbls with "Text". "L1" reads rows 4, 2, 6 and 5, and "L2"
    ''' reads rows 9, 7, 11 and 10, for the URL, the text before, the text after and the display
    ''' text. Any other Line value leaves the outputs unchanged.
    ''' </summary>
    Public Sub FllLnVrbls(ByRef Line As String, ByRef Indx As Integer, ByRef URLAdrs As String, ByRef TxtBfr As String, _
                          ByRef TxtTDsply As String, ByRef TxtAftr As String)
        Select Case Line
            Case "L1"
                URLAdrs = CBButtonArray(CBB_INDX_L1_URL_ADRS, Indx)
                URLAdrs = RplcVrbls(URLAdrs, "Text")
                TxtBfr = CBButtonArray(CBB_INDX_L1_TXT_BFR, Indx)
                TxtBfr = RplcVrbls(TxtBfr, "Text")
                TxtAftr = CBButtonArray(CBB_INDX_L1_TXT_AFTR, Indx)
                TxtAftr = RplcVrbls(TxtAftr, "Text")
                TxtTDsply = CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, Indx)
                TxtTDsply = RplcVrbls(TxtTDsply, "Text")
            Case "L2"
                URLAdrs = CBButtonArray(CBB_INDX_L2_URL_ADRS, Indx)
                URLAdrs = RplcVrbls(URLAdrs, "Text")
                TxtBfr = CBButtonArray(CBB_INDX_L2_TXT_BFR, Indx)
                TxtBfr = RplcVrbls(TxtBfr, "Text")
                TxtAftr = CBButtonArray(CBB_INDX_L2_TXT_AFTR, Indx)
                TxtAftr = RplcVrbls(TxtAftr, "Text")
                TxtTDsply = CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, Indx)
                TxtTDsply = RplcVrbls(TxtTDsply, "Text")
        End Select
    End Sub

    ''' <summary>
    ''' Runs for a schedule button. On first use it creates g_objSchdl, tags it with the button
    ''' instance and index, and takes the location from CBButtonArray row 19; the dialog is then
    ''' shown only when that same instance and index own the object.
    ''' </summary>
    Public Sub DoSchdl(ByVal MyMailItem As Outlook.MailItem, ByVal BtnInstncId As Integer, ByVal ThsHndl As Integer, _
                       ByVal UsingWordMail As Boolean, ByVal BtnIndx As Integer)
        Dim FindHndl As Integer
        Dim FindTtle As String

        '' Create the new schedule item object and add the necessary information.
        If g_objSchdl Is Nothing Then
            g_objSchdl = New clsSchdl

            With g_objSchdl
                .Lctn = ParametersINI.CBButtonArray(CBBIndxApntmntLctn, BtnIndx)
                .BtnInstncId = BtnInstncId
                .BtnIndx = BtnIndx
            End With
        End If

        '' FEATURE req: 20100304-01
        If g_objSchdl.BtnInstncId = BtnInstncId Then
            If g_objSchdl.BtnIndx = BtnIndx Then
                ' The first showing builds the dialog; a later showing reuses it, tags OK and
                ' Cancel as REPLACE and IGNORE, and enables Remove.
                If g_objSchdl.FrmNw Then
                    m_frmSchdl = New frmSchdl
                    g_objSchdl.FrmNw = False
                Else
                    m_frmSchdl.cmdOK.Tag = "REPLACE"
                    m_frmSchdl.cmdCncl.Tag = "IGNORE"
                    m_frmSchdl.cmdRmv.Enabled = True
                End If

                m_frmSchdl.lblSbjct.Text = MyMailItem.Subject
                ' The mail window handle is looked up by its caption before the modal dialog
                ' opens, so that focus can be returned to it afterwards.
                FindTtle = GlobalDeclarations.m_oApp.ActiveInspector.Caption
                FindHndl = FindWindow("rctrl_renwnd32", FindTtle)
                m_frmSchdl.ShowDialog()
                SetForegroundWindow(FindHndl)

                ' Clearing g_objSchdl when Unld is set frees the schedule for another button or
                ' email.
                If g_objSchdl.Unld Then
                    g_objSchdl = Nothing
                End If
            Else
                MsgBoxMsg("Message ID 2005 - Only one Schedule Button can be " & _
                          "used on an E-Mail." & vbCrLf & "Open the current " & _
                          "Schedule Button and select Remove, or Send the " & _
                          "E-Mail, or Close the E-Mail.", vbInformation)
                ' g_LineChanges is reset on both refusal paths.
                g_LineChanges = g_NONE
            End If

        Else
            MsgBoxMsg("Message ID 2004 - Another E-mail is using the " & _
                      "Schedule Function." & Environment.NewLine & _
                      "Send or Close the other E-Mail and try again.", _
                      vbInformation)
            g_LineChanges = g_NONE
        End If

    End Sub


End Module
