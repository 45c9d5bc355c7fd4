''' <summary>
''' Each button job of 001's main window, through the program's own dialogs and handlers: the
''' program starts (frmMain's Load) on a copy of the shipped settings folder, a dialog opens filled
''' from the settings, its OK saves, and the settings file read again shows the value.
''' </summary>
Public Class DialogTests

    Private Shared frmMn As frmMain
    Private Shared ReadOnly lstMsgs As New List(Of String)
    Private Shared rsltMsg As DialogResult = DialogResult.OK

    ''' <summary>Starts the program once, with ApplicationData pointing at a fresh copy of the settings folder.</summary>
    Public Sub New()
        If frmMn IsNot Nothing Then Return
        Dim strCfg As String = Path.Combine(Path.GetTempPath(), "PropertiesTests" & Guid.NewGuid.ToString("N"))
        My.Computer.FileSystem.CopyDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Collaboration Addin"), Path.Combine(strCfg, "Collaboration Addin"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", strCfg)
        ' Message boxes the handlers show are read and closed, as a user pressing OK (rsltMsg) would.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     Dim fld = frmOpen.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                     If fld IsNot Nothing Then lstMsgs.Add(CStr(fld.GetValue(frmOpen))) : frmOpen.DialogResult = rsltMsg
                                 Next
                             End Sub
        tmr.Start()
        frmMn = New frmMain
        frmMn.Show()
        Assert.Equal(ParametersINI.g_DataFolder & "\JCSOAdIn.ini", ParametersINI.g_IniFileName)
    End Sub

    ''' <summary>Reads the settings file again, as the next start of the program does.</summary>
    Private Shared Sub Reread()
        ReDim ParametersINI.PrmtrArray(ParametersINI.PrmIndxMemo, ParametersINI.g_MxmPrmtr)
        ReDim ParametersINI.CBButtonArray(ParametersINI.g_MAX_BTN_PRMTRS, ParametersINI.g_MAX_BTN_INDX)
        Assert.True(ParametersINI.ReadData())
        Parameters.DeCryptButtons()
        Parameters.DeCryptPrmtrs()
    End Sub

    ''' <summary>Shows a dialog as the main window's button does, lets a step run in it, and returns once it closed.</summary>
    Private Shared Sub RunDialog(frm As Form, actn As Action, Optional cmdOK As Button = Nothing)
        lstMsgs.Clear()
        frm.Show()
        actn()
        If cmdOK IsNot Nothing Then cmdOK.PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub MessageLinkIsSaved()
        ofrmCstmzMsg = New MessageForm
        RunDialog(ofrmCstmzMsg, Sub()
                                     Assert.Equal(Parameters.GetPrmtr("Message"), ofrmCstmzMsg.txtMsgURL.Text)
                                     ofrmCstmzMsg.txtMsgTxt.Text = "Join us online"
                                 End Sub, ofrmCstmzMsg.cmdOK)
        Assert.Equal({"Data has been updated."}, lstMsgs)
        Assert.False(ofrmCstmzMsg.Visible)
        Reread()
        Assert.Equal("Join us online", Parameters.GetPrmtr("AltMsgTxt"))
    End Sub

    <Fact>
    Public Sub CustomUrlIsSaved()
        ofrmCstmzUrl = New UrlForm
        RunDialog(ofrmCstmzUrl, Sub()
                                     ofrmCstmzUrl.chkCookie.CheckState = CheckState.Checked
                                     ofrmCstmzUrl.txtCkURL.Text = "http://localhost/cstm.txt"
                                 End Sub, ofrmCstmzUrl.cmdOK)
        Reread()
        Assert.Equal("1", Parameters.GetPrmtr("Use Cookies"))
        Assert.Equal("http://localhost/cstm.txt", Parameters.GetPrmtr("CstmztnFlNm"))
    End Sub

    <Fact>
    Public Sub CancelSavesNothing()
        ofrmCstmzST = New SeparatorTextForm
        Dim strOld As String = Parameters.GetPrmtr("SeparatorTxt")
        RunDialog(ofrmCstmzST, Sub() ofrmCstmzST.txtSprtrTxt.Text = "not saved", ofrmCstmzST.cmdCncl)
        Assert.False(ofrmCstmzST.Visible)
        Reread()
        Assert.Equal(strOld, Parameters.GetPrmtr("SeparatorTxt"))
    End Sub

    <Fact>
    Public Sub SeparatorTextIsSaved()
        ofrmCstmzST = New SeparatorTextForm
        RunDialog(ofrmCstmzST, Sub()
                                    Assert.Equal(0, ofrmCstmzST.cmbLngge.SelectedIndex)
                                    ofrmCstmzST.txtSprtrTxt.Text = "-- Conference --"
                                End Sub, ofrmCstmzST.cmdOK)
        Reread()
        Assert.Equal("-- Conference --", Parameters.GetPrmtr("SeparatorTxt"))
    End Sub

    <Fact>
    Public Sub GlobalButtonValuesAreSaved()
        ofrmCstmzGlblBtnVlus = New GlobalButtonValuesForm
        RunDialog(ofrmCstmzGlblBtnVlus, Sub()
                                             ofrmCstmzGlblBtnVlus.radUserChoice.Checked = True
                                             ofrmCstmzGlblBtnVlus.chkShowProfileButton.Checked = True
                                             ofrmCstmzGlblBtnVlus.rdoInsrtAbvSgntr.Checked = True
                                         End Sub, ofrmCstmzGlblBtnVlus.cmdOK)
        Reread()
        Assert.Equal({"2", "1", "_MailAutoSig"}, {Parameters.GetPrmtr("PrflBtnRadio"), Parameters.GetPrmtr("ShwPrflBtn"), Parameters.GetPrmtr("Insert")})
    End Sub

    ''' <summary>The licensed logo passes its CRC check against the shipped LogoCRC, so OK saves without message 6003.</summary>
    <Fact>
    Public Sub LogoTextIsSaved()
        ofrmCstmzLogo = New LogoForm
        RunDialog(ofrmCstmzLogo, Sub()
                                      Assert.Equal(Parameters.GetPrmtr("Logo"), ofrmCstmzLogo.txtLogoFlNm.Text)
                                      ofrmCstmzLogo.txtLogoTxt.Text = "Our logo"
                                  End Sub, ofrmCstmzLogo.cmdOK)
        Assert.Equal({"Data has been updated."}, lstMsgs)
        Reread()
        Assert.Equal("Our logo", Parameters.GetPrmtr("AltLogoTxt"))
    End Sub

    <Fact>
    Public Sub LicenseFormShowsLicensee()
        Dim frm As New LicenseForm
        RunDialog(frm, Sub() Assert.Equal("RENRAVEL Technologies, Inc.", frm.txtCrprtnNm.Text), frm.cmdCncl)
    End Sub

    ''' <summary>Ticking an Open Email box unticks its Open Appointment partner, and the tab row's bits are saved as 1s.</summary>
    <Fact>
    Public Sub CommandBarGroupsAreSaved()
        ofrmCstmzCB = New CommandBarForm
        RunDialog(ofrmCstmzCB, Sub()
                                    With ofrmCstmzCB.grdGroupLocations
                                        .Rows(4).Cells(3).Value = True
                                        ON_grdGroupLocations_CellContentClick(4, 3)
                                        Assert.False(.Rows(5).Cells(3).ReadOnly)
                                        .Rows(5).Cells(3).Value = True
                                        ON_grdGroupLocations_CellContentClick(5, 3)
                                        Assert.Equal(0, CInt(.Rows(6).Cells(3).Value))
                                    End With
                                    ofrmCstmzCB.txtGrp3Lbl.Text = "Team"
                                End Sub, ofrmCstmzCB.cmdOK)
        Reread()
        Assert.Equal(4, Parameters.GetPrmtrInt("Inbox Home") And 4)
        Assert.Equal(4, Parameters.GetPrmtrInt("Inbox Open Email") And 4)
        Assert.Equal({"Team", "1"}, {Parameters.GetPrmtr("Group 3 Label"), Parameters.GetPrmtr("RbnExplr")})
    End Sub

    <Fact>
    Public Sub ButtonCaptionIsSaved()
        g_Btn = 0
        ofrmCstmzBtns = New frmCstmzBtns
        RunDialog(ofrmCstmzBtns, Sub()
                                      Assert.Equal(ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_CPTN, 0), ofrmCstmzBtns.txtCptn.Text)
                                      ofrmCstmzBtns.txtCptn.Text = "Meeting"
                                  End Sub, ofrmCstmzBtns.cmdOK)
        Reread()
        Assert.Equal("Meeting", ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_CPTN, 0))
    End Sub

    <Fact>
    Public Sub FinePrintShrinksTheLine()
        g_Btn = 0
        ofrmCstmzBtns = New frmCstmzBtns
        RunDialog(ofrmCstmzBtns, Sub()
                                      ofrmCstmzBtns.FinePrintCheckBox0.CheckState = CheckState.Checked
                                      Assert.Equal(6.0F, ofrmCstmzBtns.txtTHTxt0.Font.Size)
                                  End Sub, ofrmCstmzBtns.cmdCancel)
    End Sub

    <Fact>
    Public Sub WebDialogsHostIsSaved()
        ofrmCstmzWD = New frmCstmzWD
        RunDialog(ofrmCstmzWD, Sub()
                                    Assert.Equal(Parameters.GetPrmtr("BrndNm"), ofrmCstmzWD.txtBrndNm.Text)
                                    ofrmCstmzWD.txtHstNm.Text = "http://localhost:18085"
                                End Sub, ofrmCstmzWD.cmdOK)
        Reread()
        Assert.Equal("http://localhost:18085", Parameters.GetPrmtr("HstNm"))
    End Sub

    ''' <summary>Once the setup form (frmStUp) shows, lets a step run in it and presses its OK.</summary>
    Private Shared Sub OnStUpShown(actn As Action(Of frmStUp))
        Dim tmr As New Timer With {.Interval = 300}
        AddHandler tmr.Tick, Sub()
                                 For Each frm As frmStUp In Application.OpenForms.OfType(Of frmStUp).ToList()
                                     tmr.Stop()
                                     actn(frm)
                                     frm.btnOK.PerformClick()
                                 Next
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>The setup preview saves the typed value into the profile started with the program.</summary>
    <Fact>
    Public Sub SetupPreviewSavesProfile()
        OnStUpShown(Sub(frm) frm.Panel1.Controls("CSPPrmtr0").Text = "5550000")
        HndlStUpBtn_Click()
        Assert.False(g_Cancel)
        Assert.Contains("<CSPPrmtr0>5550000</CSPPrmtr0>", File.ReadAllText(ParametersINI.g_DataFolder & "\Profiles.xml"))
    End Sub

    ''' <summary>A profile renamed to a name in use keeps its own name when the user cancels at the prompt.</summary>
    <Fact>
    Public Sub CancelledRenameKeepsTheProfile()
        Dim strNm As String = g_objCurrentProfile.ProfilePrmtrName
        Dim oOthr As clsProfile = g_objProfiles.getProfileTemplate
        oOthr.ProfilePrmtrName = "Other " & strNm
        g_objProfiles.addProfile(oOthr)
        If Not g_objProfiles.containsProfileName(strNm) Then g_objProfiles.addProfile(g_objCurrentProfile)
        g_objCurrentProfile.ProfilePrmtrName = oOthr.ProfilePrmtrName
        rsltMsg = DialogResult.Cancel
        Try
            g_objProfiles.updateProfile(strNm, g_objCurrentProfile)
        Finally
            rsltMsg = DialogResult.OK
        End Try
        Assert.Same(g_objCurrentProfile, g_objProfiles.getProfileByName(strNm))
        Assert.Contains("<ProfilePrmtrName>" & strNm & "</ProfilePrmtrName>", File.ReadAllText(ParametersINI.g_DataFolder & "\Profiles.xml"))
    End Sub

    ''' <summary>The welcome preview shows the typed text also when the data folder holds no custom image.</summary>
    <Fact>
    Public Sub WelcomePreviewShowsWithoutCustomImage()
        Dim strImg As String = ParametersINI.g_DataFolder & "\ca499x58.bmp"
        File.Move(strImg, strImg & ".away")
        Dim strShwn As String = Nothing
        OnStUpShown(Sub(frm) strShwn = frm.lblWlcm.Text)
        Try
            g_Btn = 4
            ofrmCstmzBtns = New frmCstmzBtns
            RunDialog(ofrmCstmzBtns, Sub()
                                         ofrmCstmzBtns.txtWlcm.Text = "Welcome aboard"
                                         ofrmCstmzBtns.cmdWlcm.PerformClick()
                                     End Sub, ofrmCstmzBtns.cmdCancel)
        Finally
            File.Move(strImg & ".away", strImg)
        End Try
        Assert.Equal("Welcome aboard", strShwn)
    End Sub

    ''' <summary>A setup button's list saved with two lines shows two lines when the dialog opens again.</summary>
    <Fact>
    Public Sub SetupListKeepsItsLines()
        g_Btn = 4
        ofrmCstmzBtns = New frmCstmzBtns
        RunDialog(ofrmCstmzBtns, Sub() ofrmCstmzBtns.txtLst0.Text = "East" & vbCrLf & "West", ofrmCstmzBtns.cmdOK)
        Reread()
        ofrmCstmzBtns = New frmCstmzBtns
        RunDialog(ofrmCstmzBtns, Sub() Assert.Equal("East" & vbCrLf & "West", ofrmCstmzBtns.txtLst0.Text), ofrmCstmzBtns.cmdCancel)
    End Sub

    ''' <summary>With no setup button, Done clears the run-setup flag in the settings file, so the add-in runs no setup again.</summary>
    <Fact>
    Public Sub DoneClearsRunSetupInTheFile()
        ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_TYP, 4) = 0
        Parameters.SetPrmtr("RnStUp", "1")
        Assert.True(ParametersINI.UpdateData())
        Try
            Using prc As Process = Process.Start(New ProcessStartInfo("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Properties.Tests.exe")) With {.UseShellExecute = False})
                Assert.True(prc.WaitForExit(60000))
            End Using
            Reread()
            Assert.Equal("0", Parameters.GetPrmtr("RnStUp"))
        Finally
            ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_TYP, 4) = 4
            ParametersINI.UpdateData()
        End Try
    End Sub
End Class
