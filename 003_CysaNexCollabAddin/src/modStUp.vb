Option Compare Text

Imports Microsoft.Office.Interop
Imports System.Windows.Forms

''' <summary>
''' Runs the setup dialog for the conferencing profile: an optional welcome screen, a dialog laid
''' out at runtime from configured labels, branding of the form, and a handler that writes the
''' entered values back to the current profile. ShwWlcm and HndlStUpBtn_Click each build a frmStUp,
''' fill it from getPrmtr values, show it modally through ShwMsgMdl and close it afterwards.
''' HndlStUpBtn_Click names each generated text box after the profile property it edits (OLUserName,
''' CSPPrmtr0 to CSPPrmtr9, CSPLst0 and CSPLst1), and it turns #NewLine# markers into real newlines.
''' ON_frmStUp_btnOK_Click finds those same control names in Panel1, reverses the newline conversion
''' and saves through g_objCurrentProfile and g_objProfiles. Shared state lives in module-level
''' globals such as g_ShowProfileBtn and g_Cancel.
''' </summary>
Module modStUp

    ' marker to track revision at runtime
    Private Const modStUp_marker As String = "^*|modStUp.bas,$Revision: 33 $,$Date: 4/29/13 11:50p $|"

    ' Displays welcome message and startup instructions
    ' No enhancements for CSPs should be made here. Customize this using the startup wizard
    ' for cstm customizations.
    Friend Sub ShwWlcm()
        Dim WlcmTxt As String = ""
        Dim CSPName As String = ""

        ' Both values default to empty strings, so an unconfigured welcome text skips the screen
        ' entirely.
        Call getPrmtr("WlcmTxt", WlcmTxt)
        Call getPrmtr("CSPName", CSPName)

        ' If the starup message is configured then display it.
        If CSPName <> "SylaBex Ltd" _
        AndAlso WlcmTxt <> "" Then
            ' The form is only used to show the welcome text, so the instructions, the Cancel
            ' button and the DAA checkbox are hidden below.
            Dim frmStUp As New frmStUp

            ' replace the newline markers with newlines.  This allows
            ' paragraphs of continous text to be displayed as written in the properties
            WlcmTxt = Replace(WlcmTxt, "#NewLine#", System.Environment.NewLine, , , CompareMethod.Text)
            With frmStUp
                ' allow for custom images, when the data folder holds one, as CstmImg does
                If Dir(ParametersINI.g_DataFolder & "\ca499x58.bmp") <> "" Then .imgLgo.Image = System.Drawing.Image.FromFile( _
                    Replace(ParametersINI.g_DataFolder & "\ca499x58.bmp", "\", System.IO.Path.DirectorySeparatorChar))
                .lblInstrctns.Visible = False
                .lblWlcm.Text = WlcmTxt
                .lblWlcm.Visible = True
                .btnOK.Text = "Next >"
                ' Cancel is hidden, so OK takes its place and the single button sits where Cancel
                ' would have been.
                .btnOK.Left = .btnCncl.Left
                .btnCncl.Visible = False

                ' use the frm title for both messages
                Call getPrmtr("CSPStUpFrmTtl", WlcmTxt)
                .Text = WlcmTxt

                .chkDAA.Visible = False

            End With

            ' The welcome message is always displayed modally
            Call ShwMsgMdl(frmStUp)

            frmStUp.Close()
        End If

    End Sub
    ' This routine is called when the StartUp Button is activated from the backstage settings tab
    Public Sub HndlStUpBtn_Click(Optional ByVal DsplyWlcmFrm As Boolean = False)

        Dim OLUserName As String = ""
        Dim lblPrmtr As System.Windows.Forms.Label
        Dim txbPrmtr As System.Windows.Forms.TextBox
        Dim txbLst As System.Windows.Forms.TextBox
        Dim lblLst As System.Windows.Forms.Label
        Dim PrmtrCntr, LstCntr As Integer
        Dim EditAccess As Boolean
        Dim LstLft As Integer
        Dim WdthLbls As Integer
        Dim WdthTxbs As Integer
        Dim LctnLblVrbls As Integer
        Dim HghtTxbs As Integer
        Dim TpLnLft As Integer
        Dim ShwPrflOptn As String = ""

        ' OLUserName serves as a scratch buffer for every getPrmtr read in this method, and here
        ' it holds the EditAccess setting. Editing is enabled only when that setting is exactly
        ' "1".
        Call getPrmtr("EditAccess", OLUserName)

        EditAccess = (OLUserName = "1")

        ' get the welcome message.
        If DsplyWlcmFrm Then
            Call ShwWlcm()
        End If

        ' A fresh form is built on every call, so the runtime controls added below never pile up
        ' across invocations.
        Dim CSPfrmStUp As New frmStUp
        With CSPfrmStUp


            .lblWlcm.Visible = False

            ' change the form title to the CSP startup form title
            Call getPrmtr("CSPStUpFrmTtl", OLUserName)
            .Text = OLUserName

            ' change the instructions to those of the CSP
            Call getPrmtr("CSPStUpInstrctns", OLUserName)
            ' make sure the newlines are honoured
            OLUserName = Replace(OLUserName, "#NewLine#", System.Environment.NewLine, , , CompareMethod.Text)
            .lblInstrctns.Text = OLUserName
            .lblInstrctns.Visible = True
            Dim Ctls As System.Windows.Forms.Control.ControlCollection
            Ctls = .Panel1.Controls
            ' TpLn is the running vertical cursor. It starts 10 pixels under the instructions, and
            ' each row below moves it down.
            Dim TpLn As Integer = .lblInstrctns.Top + .lblInstrctns.Height + 10
            TpLnLft = 10
            WdthLbls = 200
            HghtTxbs = 80
            ' Worked layout: labels span x 10 to 210 and value boxes start at LstLft = 212. With
            ' edit access the boxes are 210 wide (212 to 422) and the variable labels start at
            ' 424. Without it the boxes widen to 280 and end at 492.
            LstLft = TpLnLft + WdthLbls + 2
            LctnLblVrbls = 0

            If EditAccess Then
                WdthTxbs = 210
                LctnLblVrbls = LstLft + WdthTxbs + 2
            Else
                WdthTxbs = 280

            End If
            ' show the substitution variables if editing is allowed.
            .LblSbstnVrbls.Visible = EditAccess

            lblPrmtr = New Windows.Forms.Label
            With lblPrmtr
                .Name = "lblName"
                .Location = New System.Drawing.Point(TpLnLft, TpLn)
                .Width = WdthLbls
                .TextAlign = Drawing.ContentAlignment.TopRight
                Call getPrmtr("PrflNmLbl", OLUserName)
                .Text = OLUserName
                Ctls.Add(lblPrmtr)
            End With

            ' OL Name Text Box
            txbPrmtr = New Windows.Forms.TextBox
            With txbPrmtr
                .Name = "OLUserName"
                .Location = New System.Drawing.Point(LstLft, TpLn)
                .Width = WdthTxbs
                ' PrmtrCntr still holds its default of 0 here, so this box gets TabIndex 1.
                .TabIndex = PrmtrCntr + 1
                ' display only. CSP read only properties should not be changed in cstm dlogs.
                .Text = g_objCurrentProfile.ProfilePrmtrName
                Ctls.Add(txbPrmtr)
                TpLn = TpLn + 22
            End With

            ' display the CNS template variables
            For PrmtrCntr = 0 To 9

                Call getPrmtr("CSPPrmtrLbl" & CStr(PrmtrCntr), OLUserName)
                ' Labels are read in order, so the first empty CSPPrmtrLblN ends the parameter
                ' rows. After the loop, PrmtrCntr is that index, or 10 when all ten labels are
                ' set.
                If OLUserName = "" Then
                    ' if the label is blank then all subsequent labels are blank
                    Exit For
                End If

                ' Customization Primary Parameters label
                lblPrmtr = New Windows.Forms.Label
                With lblPrmtr
                    .Name = "lblPrmtr" & PrmtrCntr
                    .Location = New System.Drawing.Point(TpLnLft, TpLn)
                    .Width = WdthLbls
                    .TextAlign = Drawing.ContentAlignment.TopRight
                    .Text = OLUserName
                    Ctls.Add(lblPrmtr)
                End With

                ' default to the value in g_intProfile and overide with the cstm values
                txbPrmtr = New Windows.Forms.TextBox
                With txbPrmtr
                    .Name = "CSPPrmtr" & PrmtrCntr
                    .Location = New System.Drawing.Point(LstLft, TpLn)
                    .Width = WdthTxbs
                    .TabIndex = PrmtrCntr + 1
                    ' The control name doubles as the profile property key, for example
                    ' "CSPPrmtr3". The OK handler writes the value back under the same name.
                    .Text = g_objCurrentProfile.getPropertyByName(.Name)
                    Ctls.Add(txbPrmtr)
                End With

                If EditAccess Then
                    ' substitution variables
                    Dim lblVrbl As New System.Windows.Forms.Label
                    With lblVrbl
                        .Name = "lblVrbl" & PrmtrCntr
                        .Location = New System.Drawing.Point(LctnLblVrbls, TpLn)
                        ' The label shows the #CSPPrmtrN# token for each row, so an editor can see
                        ' which substitution variable the row supplies.
                        .Text = "#CSPPrmtr" & CStr(PrmtrCntr) & "#"
                        Ctls.Add(lblVrbl)
                    End With
                End If

                TpLn = TpLn + 22

            Next PrmtrCntr

            ' display the CNS List variables
            For LstCntr = 0 To 1

                ' Same cutoff rule as the parameters: the first empty CSPLstLbl stops the loop.
                ' LstCntr then holds the number of list rows shown, from 0 to 2.
                Call getPrmtr("CSPLstLbl" & CStr(LstCntr), OLUserName)
                If OLUserName = "" Then
                    ' if the label is blank then all subsequent labels are blank
                    Exit For
                End If


                ' Customization Primary Parameters Lists Label
                lblLst = New Windows.Forms.Label
                With lblLst
                    .Name = "lblLst" & LstCntr
                    .Location = New System.Drawing.Point(TpLnLft, TpLn)
                    .Width = WdthLbls
                    .TextAlign = Drawing.ContentAlignment.TopRight
                    .Text = OLUserName
                    Ctls.Add(lblLst)
                End With

                ' default to the value in g_intProfile and overide with the cstm values
                txbLst = New Windows.Forms.TextBox
                With txbLst
                    .Name = "CSPLst" & LstCntr
                    .Location = New System.Drawing.Point(LstLft, TpLn)
                    ' List boxes use the label width and the list height, giving a 200 by 80
                    ' multiline area instead of a single-line field.
                    .Size = New Drawing.Size(WdthLbls, HghtTxbs)
                    .Multiline = True
                    .ScrollBars = Windows.Forms.ScrollBars.Both
                    .WordWrap = False

                    ' The parameter loop has finished, so PrmtrCntr is its exit value. With three
                    ' parameters, list 0 gets TabIndex 3 and list 1 gets TabIndex 4.
                    .TabIndex = LstCntr + PrmtrCntr
                    OLUserName = g_objCurrentProfile.getPropertyByName(.Name)
                    ' Stored lists keep line breaks as #NewLine# markers. The OK handler converts
                    ' them back before saving.
                    OLUserName = Replace(OLUserName, "#NewLine#", System.Environment.NewLine, , , CompareMethod.Text)
                    .Text = OLUserName
                    Ctls.Add(txbLst)
                End With

                If EditAccess Then
                    ' substitution variables
                    Dim lblVrblLst As New System.Windows.Forms.Label
                    With lblVrblLst
                        .Name = "lblVrblLst" & LstCntr
                        ' The token label is placed halfway down the 80-pixel list box, at TpLn +
                        ' 40.
                        .Location = New System.Drawing.Point(LctnLblVrbls, TpLn + CInt(HghtTxbs / 2))
                        .Text = "#CSPLst" & CStr(LstCntr) & "#"
                        Ctls.Add(lblVrblLst)
                    End With

                End If

                ' Each list row advances the cursor by its height plus a 2-pixel gap, so 82 pixels
                ' per list.
                TpLn = TpLn + HghtTxbs + 2

            Next LstCntr

            ' moved out of edit access loop
            If g_OLVrsn >= OlVrsn.OL2007 Then
                Call getPrmtr("ShwPrflOptnChkBx", ShwPrflOptn)
                ' The checkbox is added only when ShwPrflOptnChkBx is "1" and g_ShowProfileBtn is
                ' currently False.
                If ShwPrflOptn = CStr(1) AndAlso g_ShowProfileBtn = False Then
                    'display the In Edit mode settings
                    OLUserName = getPrmtr("PrflOptnChkBxLbl", "")
                    ' moved checkbox creation inside of if block
                    'create as new here so multiple instances aren't created on subsequent calls
                    Dim chk As New System.Windows.Forms.CheckBox
                    chk.Name = "chkProfileOption"
                    chk.AutoSize = True
                    chk.CheckAlign = ContentAlignment.MiddleRight
                    chk.Text = OLUserName
                    chk.Checked = CBool(getPrmtrInt("ShwPrflBtn"))
                    Ctls.Add(chk)
                    ' The position is set after Ctls.Add so that the AutoSize width is known. The
                    ' right edge lands at LstLft + 15, which with the text on the left lines the
                    ' box up with the value column.
                    chk.Location = New System.Drawing.Point(LstLft - chk.Width + 15, TpLn)
                    chk.Visible = True
                    ' Moved inside of if since this was adding space for the checkbox
                    ' even if it wasn't present.
                    TpLn = TpLn + 22
                End If
            End If

            ' LstCntr is above zero only when at least one multiline list was shown. Enter must
            ' then insert newlines in the list instead of clicking OK.
            If LstCntr > 0 Then
                ' disble the default enter to press OK
                .AcceptButton = Nothing
            End If

            .btnOK.Text = "OK"
            ' Panel height follows the last row. For example, a final TpLn of 300 gives a panel of
            ' 315 and a form height of 400, and OK then sits 48 pixels plus its own height above
            ' the form's bottom.
            .Panel1.Height = TpLn + 15  ' cause viewable area. Allow for border
            .Height = .Panel1.Height + 85 ' based on form design
            .btnOK.Top = .Height - .btnOK.Height - 48
            .btnCncl.Top = .btnOK.Top
        End With

        ' CSPCstmStUp can customize the built form or veto it. A False result skips the dialog and
        ' sets g_Cancel.
        If CSPCstmStUp(CSPfrmStUp) Then
            Call ShwMsgMdl(CSPfrmStUp)
        Else
            ' in case CSP did not want the dialog displayed
            g_Cancel = True
        End If

        ' ShwMsgMdl shows the form modally, so Close runs only after the user has dismissed it.
        CSPfrmStUp.Close()

    End Sub
    Public Sub CstmImg(ThsFrm As frmStUp)
        Dim FrmTtl As String = ""
        Dim Prpty As String = ""

        With ThsFrm

            Prpty = ParametersINI.g_DataFolder & "\ca499x58.bmp"
            ' Dir returns an empty string for a missing file, so the image and icon below are
            ' applied only when the files exist.
            If Dir(Prpty) <> "" Then
                ' allow for custom images. note this hack is required because the designer does not persist
                ' the image sized greater than the picture box size
                ' This hack assumes using the standard CS image in the property sheet
                .imgLgo.Image = System.Drawing.Image.FromFile(Replace(Prpty, "\", System.IO.Path.DirectorySeparatorChar))
                .imgLgo.Visible = True
                ' A left padding equal to the spare width draws the image against the picture
                ' box's right edge. For example, a 600-wide box holding a 450-wide image gets 150
                ' pixels of padding.
                Dim iPadding As Integer = .imgLgo.Width - .imgLgo.Image.Width
                .imgLgo.Padding = New System.Windows.Forms.Padding(iPadding, 0, 0, 0)
            End If

            ' handle CSP icon if present
            Prpty = ParametersINI.g_DataFolder & "\ca32x32x256.ico"
            If Dir(Prpty) <> "" Then
                ' allow for custom icon
                .Icon = New Icon(Prpty)
            End If

            ' change the form title. In case a distributed outlook user does not
            ' have permission to modify outlook properties
            Call getPrmtr("CSPStUpFrmTtl", FrmTtl)
            .Text = FrmTtl

        End With

    End Sub

    Public Sub ON_frmStUp_btnOK_Click(ths_frmStUp As frmStUp)
        Dim OLUserName As String = ""
        Dim PrflCBCntrl As System.Windows.Forms.CheckBox = Nothing
        Dim OLUserNameTxbCntrl As System.Windows.Forms.TextBox = Nothing
        Dim ctrls() As System.Windows.Forms.Control
        Dim Ctls As System.Windows.Forms.Control.ControlCollection
        Dim OLUsrNmTxbPrflSts As String = String.Empty
        Dim ProfileName As String = ""
        Dim ProfileSaved As Boolean = True

        With ths_frmStUp
            Ctls = .Panel1.Controls
            ' Find searches only the panel's direct children, which is where HndlStUpBtn_Click
            ' adds its controls. Exactly one match is required to continue.
            ctrls = Ctls.Find("OLUserName", False)
            If ctrls.Length = 1 Then
                OLUserNameTxbCntrl = CType(ctrls(0), System.Windows.Forms.TextBox)
                OLUsrNmTxbPrflSts = OLUserNameTxbCntrl.Text
                ' process the CSP UI values. cannot use standard button for the dialog since cs is not saving the value.
                ' CSP does their own manipulations.
                If CSPCstmStUpRslt(ths_frmStUp) Then
                    ' this does not modify the primary or secondary storage ini file, just
                    ' modifies the prflObj

                    For Each prmtr As System.Windows.Forms.Control In Ctls
                        ' With Option Compare Text the prefix tests ignore case. Labels such as
                        ' lblPrmtr0 never match, because their names start with "lbl".
                        If Left(prmtr.Name, 8) = "CSPPrmtr" _
                        OrElse Left(prmtr.Name, 6) = "CSPLst" Then
                            ' Real newlines are turned back into markers before storage, so
                            ' multiline lists survive the reload in HndlStUpBtn_Click. The reload
                            ' matches "#Newline#" because that replace ignores case.
                            OLUserName = Replace(prmtr.Text, System.Environment.NewLine, "#Newline#", , , CompareMethod.Text)
                            Call g_objCurrentProfile.setPropertyByName(prmtr.Name, OLUserName)
                        ElseIf prmtr.Name = "chkProfileOption" Then
                            PrflCBCntrl = CType(prmtr, CheckBox)
                            If PrflCBCntrl.CheckState = System.Windows.Forms.CheckState.Checked Then
                                ' The choice is kept both in the global and in the ShwPrflBtn
                                ' parameter, and ResetGroups then runs with the new value in
                                ' place.
                                g_ShowProfileBtn = True
                                setPrmtr("ShwPrflBtn", "1")
                            Else
                                g_ShowProfileBtn = False
                                setPrmtr("ShwPrflBtn", "0")
                            End If
                            Call ResetGroups()
                        End If
                    Next

                    ' The old name is captured before it is overwritten, because updateProfile
                    ' receives it to identify the existing entry.
                    ProfileName = g_objCurrentProfile.ProfilePrmtrName
                    g_objCurrentProfile.ProfilePrmtrName = OLUsrNmTxbPrflSts
                    ' A new profile is added once and then switched to Edit, so later saves of
                    ' this profile go through updateProfile.
                    If g_objCurrentProfile.Action = clsProfile.ProfileAction.Add Then
                        ' this should be the first save for the profile
                        If g_objProfiles.addProfile(g_objCurrentProfile, True) = False Then
                            ' Only a failed addProfile clears ProfileSaved in this branch. The
                            ' return of updateProfile is not checked.
                            ProfileSaved = False
                        Else
                            ' set the profile to existing so column widths are saved.
                            g_objCurrentProfile.Action = clsProfile.ProfileAction.Update
                        End If

                    Else
                        g_objProfiles.updateProfile(ProfileName, g_objCurrentProfile)
                    End If

                    If ProfileSaved Then
                        ' on the next startup the ribbon will display the startup wizard dialog
                        Call setPrmtr("RnOnc", "False")
                        Call UpdateData()
                    End If

                Else
                    ProfileSaved = False
                End If

            Else
                ' this should never happen
                MsgBox("You must enter a Profile Name.")
                ProfileSaved = False
            End If

            ' HideForm is True only when every step above succeeded.
            .HideForm = ProfileSaved

        End With

    End Sub
End Module
