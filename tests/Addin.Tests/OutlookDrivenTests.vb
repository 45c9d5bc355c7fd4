Imports System.Linq
Imports System.Windows.Forms
Imports Microsoft.Office.Core
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The add-in, driven as Outlook drives it: ribbon clicks through
''' Connect.RbnBtnClck, item Send/Close and inspector command-bar clicks raised on the Outlook
''' stand-in. Settings are a copy of the shipped "Collaboration Addin" folder (ShippedSettings).
''' A timer answers the modal dialogs: each frmSchdl shown gets the next click of qClcks, and each
''' message box is noted in lstMsgs and closed.
''' </summary>
Public Class OutlookDrivenTests
    Implements IDisposable

    Private ReadOnly qClcks As New Queue(Of String)
    Private ReadOnly lstMsgs As New List(Of String)
    Private WithEvents tmrDlg As New System.Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly oCnnct As New Connect

    Public Sub New()
        LoadShippedSettings()
        m_OutAddin = New OutAddin
        g_objSchdl = Nothing
        tmrDlg.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrDlg.Stop()
    End Sub

    Private Sub tmrDlg_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrDlg.Tick
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf frmOpen Is frmMsg Then lstMsgs.Add(CType(frmOpen, frmMsg).lblMsg.Text) : frmOpen.Close()
            If TypeOf frmOpen Is frmSchdl AndAlso frmOpen.Visible AndAlso qClcks.Count > 0 Then CType(frmOpen.Controls(qClcks.Dequeue), Button).PerformClick()
        Next
    End Sub

    ''' <summary>Opens a new item and clicks button BtnIndx of the ribbon in its window.</summary>
    Private Function OpenAndClick(ByVal ItmTyp As Outlook.OlItemType, ByVal BtnIndx As Integer) As Object
        Dim oItm As Object = m_oApp.CreateItem(ItmTyp)
        oItm.Display()
        Click(oItm, BtnIndx)
        Return oItm
    End Function

    Private Sub Click(ByVal oItm As Object, ByVal BtnIndx As Integer)
        oCnnct.RbnBtnClck(New IRibbonControl With {.Id = "HmGrp1Btn" & BtnIndx & "Std", .Tag = CStr(BtnIndx), .Context = oItm.GetInspector})
    End Sub

    <Fact>
    Public Sub ItemKeepsOneSlotUntilItCloses()
        m_oApp = New Outlook.Application("14.0.0.7000")
        Dim oApt As Outlook.AppointmentItem = OpenAndClick(Outlook.OlItemType.olAppointmentItem, 0)
        Dim intApt As Integer = CInt(oApt.UserProperties("Indx").Value)
        oApt.RaiseClose()
        oApt = OpenAndClick(Outlook.OlItemType.olAppointmentItem, 0)
        Assert.Equal(intApt, CInt(oApt.UserProperties("Indx").Value))

        Dim oMail As Outlook.MailItem = OpenAndClick(Outlook.OlItemType.olMailItem, 0)
        Click(oMail, 0)
        Dim oMail2 As Outlook.MailItem = OpenAndClick(Outlook.OlItemType.olMailItem, 0)
        Assert.Equal(CInt(oMail.UserProperties("Indx").Value) + 1, CInt(oMail2.UserProperties("Indx").Value))
        oApt.RaiseClose() : oMail.RaiseClose() : oMail2.RaiseClose()
        Assert.Empty(lstMsgs)
    End Sub

    <Fact>
    Public Sub ScheduleRemoveTakesLocationOutAndSendCarriesInvitation()
        Const intSchdl As Integer = 1
        ParametersINI.CBButtonArray(ParametersINI.CBBIndxApntmntLctn, intSchdl) = "Room 42"
        m_oApp = New Outlook.Application("14.0.0.7000")
        qClcks.Enqueue("cmdOK")
        Dim oMail As Outlook.MailItem = OpenAndClick(Outlook.OlItemType.olMailItem, intSchdl)
        Assert.Contains("Room 42", String.Join("|", g_LctnStrng))
        qClcks.Enqueue("cmdRmv")
        Click(oMail, intSchdl)
        Assert.DoesNotContain("Room 42", String.Join("|", g_LctnStrng))
        qClcks.Enqueue("cmdOK")
        Click(oMail, intSchdl)

        Assert.True(oMail.RaiseSend())
        Assert.Contains("Invitation.ics", oMail.Attachments.Select(Function(oAtt) oAtt.FileName))
        Assert.Empty(lstMsgs)
    End Sub

    <Fact>
    Public Sub Outlook2003CommandBarsShowGroupCaptionAndInsertBothLines()
        ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L2_DO_URL, 0) = "1"
        ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L2_URL_ADRS, 0) = "http://www.example.com/line2"
        ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L2_TXT_TO_DSPLY, 0) = "Line 2"
        ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L1_FNT_SZ, 0) = "1"
        Parameters.SetPrmtr("CBExplr", "1")
        For intBtn As Integer = 0 To 4 : ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_SHW_BTN, intBtn) = "3" : Next ' no button in the custom group
        m_oApp = New Outlook.Application("11.0.0.8312")
        g_OLVrsn = 11
        g_OECmdBrNm = Parameters.GetPrmtr("OECmdBrNm")
        AddCmdBrExpl(m_oApp.ActiveExplorer.CommandBars, g_OECmdBrNm)
        Assert.Equal(" Email ", m_oApp.ActiveExplorer.CommandBars(g_OECmdBrNm & "Eml").FindControl(Tag:="JCSCBB100Eml").Caption)
        ' the profile button's switch hides the bars there are, the custom group having none
        m_olExplorer = m_oApp.ActiveExplorer
        g_ShowProfileBtn = True
        ResetCmdBarBtns()
        g_ShowProfileBtn = False
        Assert.False(m_oApp.ActiveExplorer.CommandBars(g_OECmdBrNm & "Eml").Visible)

        ' OnConnection hands Outlook's inspectors to Connect after InitHandler; here they are handed on alone.
        GetType(Connect).GetProperty("m_colInspectors", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(New Connect, m_oApp.Inspectors)
        Dim oMail As Outlook.MailItem = m_oApp.CreateItem(Outlook.OlItemType.olMailItem)
        oMail.Display()
        CType(oMail.GetInspector.CommandBars(g_OECmdBrNm).FindControl(Tag:="JCSCBB0"), CommandBarButton).Execute()
        Assert.Contains("<FONT SIZE=1 FACE='Times New Roman'>Join the meeting: <A href='http://www.example.com/join'>Join</A>", oMail.HTMLBody)
        Assert.Contains("<A href='http://www.example.com/line2'>Line 2</A>", oMail.HTMLBody)
        CType(oMail.GetInspector.CommandBars(g_OECmdBrNm).FindControl(Tag:="JCSCBB0"), CommandBarButton).Execute()
        Assert.Equal(1, oMail.Attachments.Count) ' the logo, once
        oMail.RaiseClose()
    End Sub

    ''' <summary>
    ''' The plain-text routine: line 2 goes where its own position row (16) says, and a schedule line
    ''' cleared or replaced with nothing remembered leaves the body's text alone.
    ''' </summary>
    <Fact>
    Public Sub PlainTextBodyPlacesLine2ByItsRowAndClearsOnlyRememberedText()
        ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L2_PSTN, 0) = "1"
        ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L2_FNT_SZ, 0) = "0"
        g_LineChanges = g_ADD
        Dim strBdy As String = "Hello"
        EditTextBody(strBdy, "", "", "Logo", "", "Second line", 0, 0)
        Assert.Contains("Logo" & vbCrLf & "Second line", strBdy)

        g_LineChanges = g_DELETE
        EditTextBody(strBdy, "", "", "", "Signature", "", 1, 1) ' forgets what an earlier click left
        strBdy = "Hello there world"
        EditTextBody(strBdy, "", "", "", "Signature", "", 1, 1)
        Assert.StartsWith("Hello there world", strBdy)
    End Sub

    ''' <summary>A logo handed in by the cookies is written to the data folder and its checksum stored.</summary>
    <Fact>
    Public Sub CookieLogoIsWrittenWithItsChecksum()
        Parameters.SetPrmtr("DsplyLogoLcns", "1")
        Parameters.SetPrmtr("UseDsplyLogo", "1")
        Parameters.SetPrmtr("DsplyLogo", "Mine.png")
        Dim tpCstm As Type = GetType(Connect).Assembly.GetType("CysaNex.CollabAddin.modCstmPrmtrs")
        tpCstm.GetField("g_Cookies", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, "Logo=" & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("123456789")) & "|;")
        tpCstm.GetMethod("ReadCstmLogo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing)
        Assert.Empty(lstMsgs)
        Assert.Equal("123456789", File.ReadAllText(g_DataFolder & "\Mine.png"))
        Assert.Equal("CBF43926", Parameters.GetPrmtr("DsplyLogoCRC")) ' CRC-32 of "123456789"
    End Sub

    <Fact>
    Public Sub CookieRibbonLabelsAreStored()
        ChngPrmtrArray("Ribbon Tab Label=Meetings|Ribbon Group Label=Plan|")
        Assert.Equal("Meetings", Parameters.GetPrmtr("CstmTbLbl"))
        Assert.Equal("Plan", Parameters.GetPrmtr("CstmGrpLbl"))
    End Sub
End Class
