' Calls modOutlook.HndlBtnClck directly on a displayed mail whose inspector's WordEditor is a Word
' document. xUnit builds a new instance for each test, so each test starts from freshly loaded
' shipped settings. Tests either read button 0's rows in ParametersINI.CBButtonArray to build the
' text they expect, or overwrite position rows before clicking.
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' The add-in's button click (modOutlook.HndlBtnClck) on a mail of the Outlook stand-in, whose
''' inspector edits through a Word document as Outlook 2010 does. Settings are a copy of the shipped
''' "Collaboration Addin" folder (ShippedSettings).
''' </summary>
Public Class HndlBtnClckTests

    Public Sub New()
        ' The settings are reloaded for each test, so rows changed by one test do not carry over
        ' to the next.
        LoadShippedSettings()
    End Sub

    <Fact>
    Public Sub TextHyperlinkButtonInsertsItsLineOnceAndReplacesItOnTheNextClick()
        Const intBtn As Integer = 0
        Assert.Equal("0", ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_TYP, intBtn))
        Assert.Equal("1", ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L1_DO_URL, intBtn))
        Dim strUrl As String = ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L1_URL_ADRS, intBtn)
        Dim strLnkTxt As String = ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L1_TXT_TO_DSPLY, intBtn)
        ' The expected line is the text before, the link text and the text after, joined with
        ' single spaces.
        Dim strLn As String = ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L1_TXT_BFR, intBtn) & " " & strLnkTxt & " " &
            ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L1_TXT_AFTR, intBtn)

        m_oApp = New Outlook.Application("14.0.0.7000")
        Dim oMail As Outlook.MailItem = CType(m_oApp.CreateItem(Outlook.OlItemType.olMailItem), Outlook.MailItem)
        oMail.Display()
        Dim oDoc As Word.Document = CType(oMail.GetInspector.WordEditor, Word.Document)
        ' vbCr ends a Word paragraph, so the body starts with the line "Hello".
        oDoc.Content.Text = "Hello" & vbCr

        HndlBtnClck(intBtn, 1, "")
        ' The link text is HTML-encoded inside the anchor.
        Dim strAnchr As String = "<a href=""" & strUrl & """>" & System.Net.WebUtility.HtmlEncode(strLnkTxt) & "</a>"
        Dim strFrst As String = oMail.Body
        Assert.Equal(1, CountOf(strFrst, strLn))
        Assert.Equal(1, CountOf(oMail.HTMLBody, strAnchr))
        Assert.StartsWith("Hello", strFrst)

        ' The second click replaces the line instead of adding one, so the body stays exactly as
        ' it was after the first click.
        HndlBtnClck(intBtn, 1, "")
        Assert.Equal(1, CountOf(oMail.Body, strLn))
        Assert.Equal(strFrst, oMail.Body)
        Assert.Equal(1, CountOf(oMail.HTMLBody, strAnchr))
    End Sub

    <Fact>
    Public Sub Line2GoesWhereItsOwnPositionRowSays()
        Const intBtn As Integer = 0
        ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L1_PSTN, intBtn) = "0"
        ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L2_PSTN, intBtn) = "1"
        m_oApp = New Outlook.Application("14.0.0.7000")
        Dim oMail As Outlook.MailItem = CType(m_oApp.CreateItem(Outlook.OlItemType.olMailItem), Outlook.MailItem)
        oMail.Display()

        HndlBtnClck(intBtn, 1, "")
        Assert.Contains(ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L1_TXT_BFR, intBtn), oMail.Body)
        Assert.Contains(RplcVrbls(ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_L2_TXT_BFR, intBtn), "Text"), oMail.Body)
    End Sub

    Private Shared Function CountOf(ByVal strIn As String, ByVal strWhat As String) As Integer
        ' Counts non-overlapping matches from the length the removal takes away. For example,
        ' "abab" with "ab" gives (4 - 0) \ 2 = 2. An empty strWhat makes the divisor zero.
        Return (strIn.Length - strIn.Replace(strWhat, "").Length) \ strWhat.Length
    End Function
End Class
