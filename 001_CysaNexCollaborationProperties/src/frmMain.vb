Option Compare Text
Friend Class frmMain
	
    Private Const frmMain_marker As String = "^*|frmMain.frm,$Revision: 5 $,$Date: 5/30/13 9:21p $|"

    Public g_SafeToResume As Boolean
    Public Logfile As Short
    Public SQL_Qry, SQL_Exec As Object
	
    ''' <summary>
    ''' Each of the five numbered buttons carries its index in Tag ("0" to "4"), so one handler
    ''' serves them all. The index goes into the module-level g_Btn before the dialog is created and
    ''' shown, so any code running while the dialog is open sees the clicked button's number. For
    ''' example, cmdBtn3 gives g_Btn = 3.
    ''' </summary>
    Private Sub cmdBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBtn4.Click, cmdBtn3.Click, cmdBtn2.Click, cmdBtn1.Click, cmdBtn0.Click
		Dim Button As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
		g_Btn = CInt(Button.Tag)
        mdlCollabCustom.ofrmCstmzBtns = New frmCstmzBtns()
        ' ShowDialog blocks until the dialog closes, so the reference is cleared only after the
        ' user is done with it.
        mdlCollabCustom.ofrmCstmzBtns.ShowDialog()
        mdlCollabCustom.ofrmCstmzBtns.Dispose()
        Button = Nothing
        mdlCollabCustom.ofrmCstmzBtns = Nothing
	End Sub
	
    ''' <summary>
    ''' Like the other section handlers, this builds a fresh dialog, stores it in the module field
    ''' and shows it modally. Unlike cmdBtn_Click, the field is not cleared afterwards and keeps the
    ''' last instance.
    ''' </summary>
    Private Sub cmdCB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCB.Click
        mdlCollabCustom.ofrmCstmzCB = New CommandBarForm()
        mdlCollabCustom.ofrmCstmzCB.ShowDialog()
        mdlCollabCustom.ofrmCstmzCB.Dispose()
	End Sub
	
    Private Sub cmdChngLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChngLogo.Click
        mdlCollabCustom.ofrmCstmzLogo = New LogoForm()
        mdlCollabCustom.ofrmCstmzLogo.ShowDialog()
        mdlCollabCustom.ofrmCstmzLogo.Dispose()
	End Sub
	
    Private Sub cmdChngMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChngMsg.Click
        mdlCollabCustom.ofrmCstmzMsg = New MessageForm()
        mdlCollabCustom.ofrmCstmzMsg.ShowDialog()
        mdlCollabCustom.ofrmCstmzMsg.Dispose()
	End Sub
	
    Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
		
        Dim l_rs As Boolean
        Dim i_indx As Short
        Dim l_str As String = String.Empty
		
        ' The run-setup flag is cleared only when it is "1" and no column of CBButtonArray has 4
        ' in row 13. For example, row-13 values 1, 4, 2 leave it at "1", while 1, 3, 2 reset it to
        ' "0".
        Call Parameters.GetPrmtr("RnStUp", l_str)
        If l_str = "1" Then
            For i_indx = 0 To UBound(CBButtonArray, 2)
                If CBButtonArray(CBB_INDX_TYP, i_indx) = BtnTyp.Setup Then l_rs = True
            Next i_indx
            If l_rs = False Then Call Parameters.SetPrmtr("RnStUp", "0") : ParametersINI.UpdateData() 'clears run setup repair
        End If

        ' Unload and exit now
        End
		
    End Sub
	
    Private Sub cmdLcns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLcns.Click
        mdlCollabCustom.ofrmCstmzLcns = New LicenseForm()
        mdlCollabCustom.ofrmCstmzLcns.ShowDialog()
        mdlCollabCustom.ofrmCstmzLcns.Dispose()
	End Sub
	
    Private Sub cmdChngURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChngURL.Click
        mdlCollabCustom.ofrmCstmzUrl = New UrlForm()
        mdlCollabCustom.ofrmCstmzUrl.ShowDialog()
        mdlCollabCustom.ofrmCstmzUrl.Dispose()
	End Sub
	
    Private Sub cmdChngMsclns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChngMsclns.Click
        mdlCollabCustom.ofrmCstmzST = New SeparatorTextForm()
        mdlCollabCustom.ofrmCstmzST.ShowDialog()
        mdlCollabCustom.ofrmCstmzST.Dispose()
	End Sub
	
    ''' <summary>
    ''' Loads and decodes the configuration, fills the About box, then hides and restacks the
    ''' sections depending on the licensee. If ReadData fails, the message is shown and the form
    ''' keeps its designer layout and text.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
        Dim i_indx As Short
        Dim icntr As Integer
        Dim str_Cmp_Nm As String
		
        If ReadData() = False Then
            MsgBox(("Message ID 5004 - Unable to read configuration information for Collaboration Addin." & g_IniFileName), MsgBoxStyle.Critical, "Collaboration Addin for Outlook")
            Exit Sub
        End If

        ' Decoding runs before any GetPrmtr call below, which reads the decoded values.
        Call DeCryptButtons()
        Call DeCryptPrmtrs()
        ' Make sure we aren't running the INI file from a pre-release version.
        Call UpdateNewVersion()
        ' Pick the profile the setup preview edits, as the add-in does at start: the first saved
        ' profile, or a template named after the user when there is none.
        g_objProfiles = New clsProfileCollection
        If g_objProfiles.ProfileCount = 0 Then
            g_objCurrentProfile = g_objProfiles.getProfileTemplate
            g_objCurrentProfile.ProfilePrmtrName = System.Environment.UserName
            g_objCurrentProfile.Action = clsProfile.ProfileAction.Add
        Else
            g_objCurrentProfile = g_objProfiles.getProfileByIndex(0)
            g_objCurrentProfile.Action = clsProfile.ProfileAction.Update
        End If
	
        ' Display the product information, logo, MSI logo, etc.
        On Error Resume Next
        ' Load the logo dynamically from the data folder
        Me.pctLogo.Image = System.Drawing.Image.FromFile(Replace(g_DataFolder & "\" & GetPrmtr("RENRAVELLogo", ""), "\", System.IO.Path.DirectorySeparatorChar))
        ' Because errors were ignored, a missing or unreadable logo file leaves the picture empty
        ' instead of stopping the load.
        On Error GoTo 0
	    ' Display the version from the INI file
        Me.lblVrsn.Text = Me.lblVrsn.Text & GetPrmtr("Version", "")

	    ' Set the standard position for checkboxes and line start for labels, the distance and hight are from the top of the groupbox
        icntr = 2
        str_Cmp_Nm = ""
        ' Human readable company name, Since non-english characters are needed for other languages we will store it in
        '   the inifile after encryption.  We can always prompt the user for it during install/setup.

	    ' MSI Logo
	    On Error Resume Next
        ' Load the logo dynamically from the data folder
        Me.pctCSPLogo.Image = System.Drawing.Image.FromFile(Replace(g_DataFolder & "\" & GetPrmtr("Logo", ""), "\", System.IO.Path.DirectorySeparatorChar))
	    On Error GoTo 0
	    ' pctCSPLogo auto-sizes to its image, so the labels and containers are placed from its
	    ' actual size. A 90x55 logo puts the labels at 4+90+2 = 96, makes the panel 61 high and
	    ' the group 67+61+6 = 134 high.
	    Me.lblLcnsdTo.Left = Me.pctCSPLogo.Left + Me.pctCSPLogo.Width + 2
	    Me.lblCSP.Left = Me.lblLcnsdTo.Left
	    Me.lblCSP.Text = GetPrmtr("CSPName", "")
	    Me.Panel1.Height = pctCSPLogo.Height + 6
	    Me.grpAbt.Height = Me.Panel1.Top + Me.Panel1.Height + 6
	   ' Set display of items and position
        str_Cmp_Nm = GetPrmtr("CSPName", "")

        ' Any licensee name other than this exact text gets the reduced reseller view. Sections
        ' are then stacked from a top of 2 with 4-pixel gaps.
        If str_Cmp_Nm <> "RENRAVEL Technologies, Inc." Then
            Me.grpLicense.Visible = False
            Me.grpCmdBr.Visible = False
            Me.grpLogo.Visible = False
            Me.grpMsgLnk.Visible = False
            Me.grpCstmURL.Visible = False
            Me.grpMsclns.Visible = False
            Me.btnGlblStngs.Visible = False

            str_Cmp_Nm = GetPrmtr("EditAccess", "")
            ' The button group is shown to resellers only when EditAccess is exactly "1". The flag
            ' is kept globally for the other forms.
            g_ShowBtnTypGrp = (str_Cmp_Nm = "1")
            If g_ShowBtnTypGrp Then
                Me.grpBtns.Top = icntr
                icntr = icntr + Me.grpBtns.Height + 4
            Else
                Me.grpBtns.Visible = False
            End If
		
            Me.grpAbt.Top = icntr
            icntr = icntr + Me.grpBtns.Height + 4

            'Set the license to not visible for all but RENRAVELTech until dealing with licensing and activation.
            Me.grpLicense.Visible = False
        Else
            Me.grpLicense.Visible = False 'incase it needs to be set back to true/visible for RENRAVEL licensing.
            ' With the license group hidden, the command bar group takes its place at 12, and each
            ' later group sits 4 pixels below the one before. For example, grpBtns lands at
            ' 12+52+4 = 68 and grpLogo at 68+54+4 = 126.
            Me.grpCmdBr.Top = Me.grpLicense.Top
            Me.grpBtns.Top = Me.grpCmdBr.Top + Me.grpCmdBr.Height + 4
            Me.grpLogo.Top = Me.grpBtns.Top + Me.grpBtns.Height + 4
            Me.grpMsgLnk.Top = Me.grpLogo.Top + Me.grpLogo.Height + 4
            Me.grpCstmURL.Top = Me.grpMsgLnk.Top + Me.grpMsgLnk.Height + 4
            Me.grpMsclns.Top = Me.grpCstmURL.Top + Me.grpCstmURL.Height + 4
            Me.grpAbt.Top = Me.grpMsclns.Top + Me.grpMsclns.Height + 4
        End If
        ' The Done button and the form height follow whichever layout was chosen, so no empty
        ' space is left where groups were hidden.
        Me.cmdDone.Top = Me.grpAbt.Top + Me.grpAbt.Height + 6
        Me.Height = Me.cmdDone.Top + Me.cmdDone.Height + 45
	
        ' Figure out which is the host button for the collaboration addin, will be used to enable it.
        For i_indx = 0 To g_MAX_BTN_INDX
            ' Takes the first of columns 0 to 4 whose row 23 is 1. If none matches, g_AdminBtnIndx
            ' keeps whatever value it already had.
            If CBButtonArray(CBB_INDX_STYLE, i_indx) = BtnStyle.Profile Then
                g_AdminBtnIndx = i_indx
                Exit For
            End If
        Next i_indx
	
    End Sub

    ''' <summary>
    ''' This button is visible only in the full vendor view, since the reseller branch hides it.
    ''' </summary>
    Private Sub btnGlblStngs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlblStngs.Click
        mdlCollabCustom.ofrmCstmzGlblBtnVlus = New GlobalButtonValuesForm()
        mdlCollabCustom.ofrmCstmzGlblBtnVlus.ShowDialog()
        mdlCollabCustom.ofrmCstmzGlblBtnVlus.Dispose()

    End Sub
End Class
