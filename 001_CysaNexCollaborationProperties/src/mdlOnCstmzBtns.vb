Option Compare Text

Imports System.Text
Imports System.Drawing

Module mdlOnCstmzBtns
    Private Const mdlOnCstmzBtns_marker As String = "^*|mdlOnCstmzBtns.bas,$Revision: 6 $,$Date: 6/01/13 8:37p $|"
    ''' <summary>
    ''' Set True by onBtnsForm_Load while it copies stored settings into the controls, and reset
    ''' when that routine ends. onChkTHAdURL_Click ignores clicks while it is True, so check boxes
    ''' set by code during loading do not raise the selection warning.
    ''' </summary>
    Public g_FrmLd As Boolean
    ''' <summary>
    ''' Column of ParametersINI.CBButtonArray being edited. Every read and write in this module uses
    ''' it as the second index, and onBtnsForm_Load shows it after the dialog title. The admin loop
    ''' in ToBtnArray covers columns 0 to 4.
    ''' </summary>
    Public g_Btn As Short
    Public L1SelStart As String
    Public L1SelLength As Short
    Public L1SelText As String
    Public L2SelStart As String
    Public L2SelLength As Short
    Public L2SelText As String
    ''' <summary>
    ''' Routine to prevent entry of a hyperlink of an invalid bookmark format
    ''' into a text field
    ''' </summary>
    Public Sub onChkTHAdURL_Click(ByRef ofrmCstmzBtns As frmCstmzBtns, ByVal Indx As Integer)

        Select Case Indx

            Case 0
                If Not g_FrmLd Then
                    With ofrmCstmzBtns
                        If .chkTHAdUrl0.CheckState = CheckState.Checked Then
                            ' A hyperlink needs non-blank selected text because ToBtnArray later
                            ' splits the line around the current selection into the text before,
                            ' the link and the text after. Without a selection the box is put back
                            ' to unchecked and the URL field is not enabled.
                            If Trim(.txtTHTxt0.SelectedText) = "" Then
                                MsgBox("Message ID 5005 - You must select text in the Text field for Line " _
                                   & Indx + 1 & " to create a Hyperlink.", MsgBoxStyle.Exclamation, "Collaboration Addin for Outlook")
                                .chkTHAdUrl0.CheckState = CheckState.Unchecked
                            Else
                                .txtTHURL0.Enabled = True
                            End If
                        Else
                            ' Clearing the box disables the URL field but keeps its text. When the
                            ' box is unchecked, ToBtnArray stores an empty URL regardless.
                            .txtTHURL0.Enabled = False
                        End If
                    End With
                End If

            Case 1
                If Not g_FrmLd Then
                    If ofrmCstmzBtns.chkTHAdUrl1.CheckState = CheckState.Checked Then
                        If Trim(ofrmCstmzBtns.txtTHTxt1.SelectedText) = "" Then
                            MsgBox("Message ID 5005 - You must select text in the Text field for Line " _
                               & Indx + 1 & " to create a Hyperlink.", MsgBoxStyle.Exclamation, "Collaboration Addin for Outlook")
                            ofrmCstmzBtns.chkTHAdUrl1.CheckState = CheckState.Unchecked
                        Else
                            ofrmCstmzBtns.txtTHURL1.Enabled = True
                        End If
                    Else
                        ofrmCstmzBtns.txtTHURL1.Enabled = False
                    End If
                End If

            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' Save the current button data
    ''' </summary>
    Public Function onBtnsOK_Click(ByRef ofrmCstmzBtns As frmCstmzBtns) As Boolean

        ' The order matters: the values are validated, copied from the form into the shared
        ' arrays, then written out by UpdateData. A validation failure returns False before the
        ' arrays change. The validation and copy steps read mdlCollabCustom.ofrmCstmzBtns, not the
        ' ofrmCstmzBtns argument, so that variable must hold this dialog.
        If ValidateBtnData() Then
            ToBtnArray()
            If ParametersINI.UpdateData Then
                MsgBox("Message ID 7004 - Data has been saved. You must restart Outlook before these changes will take effect.", MsgBoxStyle.OkOnly, _
                       "Collaboration Addin for Outlook")
                onBtnsOK_Click = True
            Else
                MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, _
                       "Collaboration Addin for Outlook")
                onBtnsOK_Click = False
            End If
            ' The read and decrypt sequence from onBtnsForm_Load runs again whether or not the
            ' write succeeded, so the in-memory arrays are reloaded after every save attempt.
            ParametersINI.ReadData()
            Call Parameters.DeCryptButtons()
            Call Parameters.DeCryptPrmtrs()
        Else
            onBtnsOK_Click = False
        End If

    End Function
    ''' <summary>
    ''' Code to initialize the form
    ''' </summary>
    Public Sub onBtnsForm_Load(ByRef ofrmCstmzBtns As frmCstmzBtns)
        Dim lType As Integer
        Dim lPos As Short
        ' When the read fails, only the message is shown and no control is filled. g_FrmLd is
        ' still reset at the end.
        If Not ParametersINI.ReadData() Then
            MsgBox("Message ID 5004 - Unable to read configuration information for Collaboration Addin.", _
                    MsgBoxStyle.Critical, "Collaboration Addin for Outlook")
        Else
            Call Parameters.DeCryptButtons()
            Call Parameters.DeCryptPrmtrs()
            ' This is raised before any control is filled, so check box handlers fired by the
            ' assignments below skip their user-interaction checks.
            g_FrmLd = True

            With ofrmCstmzBtns
                ' For example, with g_Btn = 3 the title gains " 3".
                .Text = .Text & " " & CStr(g_Btn)

                ' Every top-level GroupBox starts hidden. on_rdo_CheckedChanged and FrameLocations
                ' later show and stack only the frames the chosen type needs. The appearance frame
                ' is the one always shown.
                For Each oControl As Control In .Controls
                    If TypeOf oControl Is GroupBox Then
                        oControl.Visible = False
                    End If
                Next oControl
                .frmAprnc.Visible = True

                ' Rows 21 and 20 hold the edit-caption and select-type flags. Their check boxes
                ' are loaded but hidden, so ToBtnArray writes the same values back to rows 21 and
                ' 20 unchanged.
                .chkEdtCptnTltp.CheckState = NumericOnly(ParametersINI.CBButtonArray(CBBIndxEdtCptnTltp, g_Btn))
                .chkSlctTyp.CheckState = NumericOnly(ParametersINI.CBButtonArray(CBBIndxSlctTyp, g_Btn))
                .cmdAdvncd.Visible = False
                .chkEdtCptnTltp.Visible = False
                .chkSlctTyp.Visible = False
                ' Caption and tooltip stay editable only when row 21 is exactly "1". The type
                ' frame shows only when row 20 is "1".
                .txtCptn.Enabled = ParametersINI.CBButtonArray(CBBIndxEdtCptnTltp, g_Btn) = "1"
                .txtTltp.Enabled = ParametersINI.CBButtonArray(CBBIndxEdtCptnTltp, g_Btn) = "1"
                .frmTyp.Visible = ParametersINI.CBButtonArray(CBBIndxSlctTyp, g_Btn) = "1"
                .grpBtnGrps.Visible = False
                .grpBtnStyle.Visible = False

                ' Row 13 is the type code: 0 text and hyperlink, 1 schedule, 2 web dialogs, 3 CSP
                ' defined, 4 setup. ToBtnArray maps the radio buttons back to the same codes, and
                ' on_rdo_CheckedChanged takes the same numbers as its Indx. Only type 2 shows the
                ' advanced button. A code outside 0 to 4 checks no radio button.
                lType = NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn))
                Select Case lType
                    Case BtnTyp.CSP
                        .rdoCSPDefined.Checked = True
                    Case BtnTyp.Schedule
                        .rdoSchedule.Checked = True
                    Case BtnTyp.Setup
                        .rdoSetup.Checked = True
                    Case BtnTyp.TextHyperlink
                        .rdoTextHyperlink.Checked = True
                    Case BtnTyp.WebDialogs
                        .cmdAdvncd.Visible = True
                        .rdoWebDialogs.Checked = True
                End Select

                ' Admin style needs both a nonzero row 23 and g_Btn equal to g_AdminBtnIndx. A
                ' nonzero flag on any other button still loads as standard. For example, with
                ' g_AdminBtnIndx = 1, editing button 2 whose row 23 is 1 selects standard.
                If NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_STYLE, g_Btn)) = 0 Then
                    .optStyleStndrd.Checked = True
                ElseIf g_AdminBtnIndx = g_Btn Then
                    .optStyleAdmin.Checked = True
                Else
                    .optStyleStndrd.Checked = True
                End If

                ofrmCstmzBtns.Width = 775 * ofrmCstmzBtns.CurrentAutoScaleDimensions.Width / 6
                .txtCptn.Text = ParametersINI.CBButtonArray(CBB_INDX_CPTN, g_Btn)
                .txtTltp.Text = ParametersINI.CBButtonArray(CBB_INDX_TLTP, g_Btn)
                ' Row 12 is a group bit mask: bit 1 for group 1, bit 2 for group 2, bit 4 for
                ' group 3. For example, 5 checks groups 1 and 3, since 5 And 1 = 1, (5 And 2)/2 =
                ' 0 and (5 And 4)/4 = 1. ToBtnArray rebuilds the mask the same way.
                lPos = NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_SHW_BTN, g_Btn))
                .GroupCheckBox1.CheckState = lPos And 1
                .GroupCheckBox2.CheckState = (lPos And 2) / 2
                .GroupCheckBox3.CheckState = (lPos And 4) / 4
                ' Group captions come from the shared parameters rather than the button array, so
                ' they are the same for every button.
                .GroupCheckBox1.Text = Parameters.GetPrmtr("Group 1 Label")
                .GroupCheckBox2.Text = Parameters.GetPrmtr("Group 2 Label")
                .GroupCheckBox3.Text = Parameters.GetPrmtr("Group 3 Label")
                .txtPrtcpntCd.Text = ParametersINI.CBButtonArray(CBBIndxPrtcpntCd, g_Btn)
                .txtLctn.Text = ParametersINI.CBButtonArray(CBBIndxApntmntLctn, g_Btn)
            End With
        End If

        ' Cleared on both paths, including a failed read, so later user clicks are checked
        ' normally.
        g_FrmLd = False

    End Sub
    ''' <summary>
    ''' Builds a numbered parameter name by appending the index; for example, ("CSPPrmtrLbl", 3)
    ''' reads "CSPPrmtrLbl3". ParmValue starts as String.Empty, and that is what is returned if
    ''' GetPrmtr leaves it unassigned.
    ''' </summary>
    Private Function GetCSPParm(ByVal ParmName As String, ByVal i As Integer) As String

        Dim ParmValue As String = String.Empty
        Dim Parmlabel As String = ParmName & CStr(i)
        Call Parameters.GetPrmtr(Parmlabel, ParmValue)
        GetCSPParm = ParmValue

    End Function
    ''' <summary>
    ''' Indx is the type code stored in row 13. Each case fills the frames for that type from stored
    ''' settings, moves the OK, Cancel and Advanced buttons below the last frame, and sizes the form
    ''' to end just under them. Frames made visible by an earlier call are not hidden here.
    ''' </summary>
    Public Sub on_rdo_CheckedChanged(ByRef Indx As Short, ByRef ofrmCstmzBtns As frmCstmzBtns)

        Dim ParmLbl As String
        Dim s As String
        Dim ParmValue As String
        With ofrmCstmzBtns
            .frmAprnc.Visible = True
            '****************************************************************************************************
            ' Frames that are Visible for Text & Hyperlink option
            ' -- Appearance
            ' -- Method (Radio Buttons)
            ' -- Hyperlink Display (X2)
            ' -- Location
            '****************************************************************************************************

            Select Case Indx
                ' Types 0 and 2 share the two text and hyperlink line frames. Type 2 hides the
                ' below-logo and fine print options and shows the web dialogs frame instead.
                Case BtnTyp.TextHyperlink, BtnTyp.WebDialogs

                    .grpTextHyperlink1.Visible = True
                    .grpTextHyperlink2.Visible = True
                    .frmLctn.Visible = True
                    .BelowLogoCheckBox0.CheckState = NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_L1_PSTN, g_Btn))
                    .FinePrintCheckBox0.CheckState = NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_L1_FNT_SZ, g_Btn))
                    Call ToBtnTxtFld(ofrmCstmzBtns, 0, CBB_INDX_L1_TXT_BFR, CBB_INDX_L1_TXT_TO_DSPLY, CBB_INDX_L1_TXT_AFTR, CBB_INDX_L1_URL_ADRS, CBB_INDX_L1_DO_URL)
                    If Indx = 2 Then
                        .BelowLogoCheckBox0.Visible = False
                        .FinePrintCheckBox0.Visible = False
                        .frmWD.Visible = True
                    Else
                        .BelowLogoCheckBox0.Visible = True
                        .FinePrintCheckBox0.Visible = True
                        .frmWD.Visible = False
                    End If

                    .BelowLogoCheckBox1.CheckState = NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_L2_PSTN, g_Btn))
                    .FinePrintCheckBox1.CheckState = NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_L2_FNT_SZ, g_Btn))

                    Call ToBtnTxtFld(ofrmCstmzBtns, 1, CBB_INDX_L2_TXT_BFR, CBB_INDX_L2_TXT_TO_DSPLY, CBB_INDX_L2_TXT_AFTR, CBB_INDX_L2_URL_ADRS, CBB_INDX_L2_DO_URL)
                    If Indx = 2 Then
                        .BelowLogoCheckBox1.Visible = False
                        .FinePrintCheckBox1.Visible = False
                    Else
                        .BelowLogoCheckBox1.Visible = True
                        .FinePrintCheckBox1.Visible = True
                    End If

                    .chkEdtCptnTltp.Visible = False
                    .chkSlctTyp.Visible = False
                    ' FrameLocations stacks frames by their Visible state, so it must run after
                    ' the visibility settings above. The OK row then follows where it placed
                    ' grpTextHyperlink2.
                    Call FrameLocations()
                    .cmdOK.Top = .grpTextHyperlink2.Top + .grpTextHyperlink2.Height + 2
                    .cmdCancel.Top = .cmdOK.Top
                    .cmdAdvncd.Top = .cmdOK.Top
                    .Height = .cmdOK.Top + 54

                    '**************************************************************************************************
                    ' Frames that are visible for Schedule option
                    ' -- Appearance
                    ' -- Grouping
                    ' -- Schedule Text
                    ' -- Method (Radio Buttons)
                    ' -- Location
                    '**************************************************************************************************
                Case BtnTyp.Schedule
                    ' The schedule layout stacks the location frame, then the group and style
                    ' boxes side by side, then the schedule text, each 2 pixels below the one
                    ' before.
                    .frmLctn.Visible = True
                    .frmLctn.Left = 2
                    .frmSchdlTxt.Visible = True
                    .frmSchdlTxt.Left = 2

                    .grpBtnGrps.Top = .frmLctn.Top + .frmLctn.Height + 2
                    .grpBtnStyle.Top = .grpBtnGrps.Top
                    .frmSchdlTxt.Top = .grpBtnGrps.Top + .grpBtnGrps.Height + 2

                    ' Stored text keeps its line breaks as "#NewLine#" markers, which ToBtnArray
                    ' writes. Here they become real CRLFs for the multi-line box.
                    .txtSchdlTxt.Text = Replace(ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, g_Btn), "#NewLine#", vbCrLf)
                    .cmdOK.Top = .frmSchdlTxt.Top + .frmSchdlTxt.Height + 2
                    .cmdCancel.Top = .cmdOK.Top
                    .cmdAdvncd.Top = .cmdOK.Top
                    .Height = .cmdOK.Top + 50

                    '***********************************************************************************************
                    ' Frames that are visible for CSP Defined option
                    ' -- Appearance
                    ' -- Grouping
                    ' -- CSP Button ID
                    ' -- Method (Radio Buttons)
                    ' -- Location
                    '***********************************************************************************************
                Case BtnTyp.CSP
                    ' The groups go directly under the appearance frame and the button ID frame
                    ' under the groups. OK is placed at a fixed top of 600 rather than following
                    ' the frames.
                    .grpBtnGrps.Top = .frmAprnc.Top + .frmAprnc.Height + 2
                    .grpBtnStyle.Top = .grpBtnGrps.Top
                    .frmCspBtnID.Visible = True
                    .frmCspBtnID.Top = .grpBtnGrps.Top + .grpBtnGrps.Height + 2
                    .frmCspBtnID.Left = 2
                    .txtCspBtnID.Text = ParametersINI.CBButtonArray(CBBIndxCspCstmID, g_Btn)

                    .cmdOK.Top = 600
                    .cmdCancel.Top = .cmdOK.Top
                    .cmdAdvncd.Top = .cmdOK.Top
                    .Height = .cmdOK.Top + 64

                Case BtnTyp.Setup
                    '  ************************************************************************************
                    ' Frames that are visible for Setup option
                    ' -- Appearance
                    ' -- Grouping
                    ' -- Welcome Screen
                    ' -- Method (Radio Buttons)
                    ' -- Location
                    ' -- Startup Form Caption
                    '************************************************************************************

                    .txtFrmTtl.Text = Parameters.GetPrmtr("CSPStUpFrmTtl")
                    ' The setup values below are shared parameters, not button array rows, so
                    ' every type 4 button edits the same setup settings.
                    .grpBtnGrps.Top = .frmAprnc.Top + .frmAprnc.Height + 2
                    .grpBtnStyle.Top = .grpBtnGrps.Top

                    .grpWlcmStUp.Visible = True
                    .grpWlcmStUp.Left = 2
                    .grpWlcmStUp.Top = .grpBtnGrps.Top + .grpBtnGrps.Height + 2
                    .cmdOK.Top = .grpWlcmStUp.Top + .grpWlcmStUp.Height + 2
                    .cmdCancel.Top = .cmdOK.Top
                    .cmdAdvncd.Top = .cmdOK.Top
                    .Height = .cmdOK.Top + 64

                    ParmValue = Parameters.GetPrmtr("CSPStUpInstrctns")
                    ParmValue = Replace(ParmValue, "#NewLine#", vbCrLf)
                    .txtInstrctns.Text = ParmValue

                    ' Ten label and value pairs are read as CSPPrmtrLbl0 to 9 and CSPPrmtr0 to 9,
                    ' and two lists as CSPLstLbl0/1 and CSPLst0/1. ToBtnArray writes them under
                    ' the same names.
                    ParmLbl = "CSPPrmtrLbl"
                    .txtCSPPrmtrLbl0.Text = GetCSPParm(ParmLbl, 0)
                    .txtCSPPrmtrLbl1.Text = GetCSPParm(ParmLbl, 1)
                    .txtCSPPrmtrLbl2.Text = GetCSPParm(ParmLbl, 2)
                    .txtCSPPrmtrLbl3.Text = GetCSPParm(ParmLbl, 3)
                    .txtCSPPrmtrLbl4.Text = GetCSPParm(ParmLbl, 4)
                    .txtCSPPrmtrLbl5.Text = GetCSPParm(ParmLbl, 5)
                    .txtCSPPrmtrLbl6.Text = GetCSPParm(ParmLbl, 6)
                    .txtCSPPrmtrLbl7.Text = GetCSPParm(ParmLbl, 7)
                    .txtCSPPrmtrLbl8.Text = GetCSPParm(ParmLbl, 8)
                    .txtCSPPrmtrLbl9.Text = GetCSPParm(ParmLbl, 9)

                    ParmLbl = "CSPPrmtr"
                    .txtPrmtr0.Text = GetCSPParm(ParmLbl, 0)
                    .txtPrmtr1.Text = GetCSPParm(ParmLbl, 1)
                    .txtPrmtr2.Text = GetCSPParm(ParmLbl, 2)
                    .txtPrmtr3.Text = GetCSPParm(ParmLbl, 3)
                    .txtPrmtr4.Text = GetCSPParm(ParmLbl, 4)
                    .txtPrmtr5.Text = GetCSPParm(ParmLbl, 5)
                    .txtPrmtr6.Text = GetCSPParm(ParmLbl, 6)
                    .txtPrmtr7.Text = GetCSPParm(ParmLbl, 7)
                    .txtPrmtr8.Text = GetCSPParm(ParmLbl, 8)
                    .txtPrmtr9.Text = GetCSPParm(ParmLbl, 9)

                    ParmLbl = "CSPLstLbl"
                    .txtCSPLstLbl0.Text = GetCSPParm(ParmLbl, 0)
                    .txtCSPLstLbl1.Text = GetCSPParm(ParmLbl, 1)

                    ParmLbl = "CSPLst"
                    ' List values have their "#NewLine#" markers turned into line breaks before
                    ' display.
                    s = GetCSPParm(ParmLbl, 0)
                    s = Replace(s, "#NewLine#", vbCrLf)
                    .txtLst0.Text = s
                    s = GetCSPParm(ParmLbl, 1)
                    s = Replace(s, "#NewLine#", vbCrLf)
                    .txtLst1.Text = s

                    ' The ByRef form of GetPrmtr reuses s, first for the welcome text and then for
                    ' the run-setup flag, which becomes the check box state.
                    Call Parameters.GetPrmtr("WlcmTxt", s)
                    .txtWlcm.Text = Replace(s, "#NewLine#", vbCrLf)
                    Call Parameters.GetPrmtr("RnStUp", s)
                    .chkRnStUp.CheckState = CType(s, Short)
                    ' The inner panel is sized to end 24 pixels below the last list box. A
                    ' WinForms scrollbar value can reach only Maximum - LargeChange + 1, so this
                    ' Maximum lets scrolling run exactly from 0 to the inner height minus the
                    ' outer height. For example, inner 900, outer 400 and LargeChange 50 give
                    ' Maximum 549 and a top value of 500.
                    .PctrInr.Height = .txtLst1.Top + .txtLst1.Height + 24
                    .VScroll1.Maximum = .PctrInr.Height - .PctrOutr.Height + .VScroll1.LargeChange - 1
                    ' The label shows its designer text followed by the data folder.
                    .lblGrphcDrctry.Text = "Graphics files must be located in " & ParametersINI.g_DataFolder
            End Select


        End With

    End Sub
    ''' <summary>
    ''' Lays frames out top to bottom at the left edge with 2-pixel gaps. A hidden frame takes no
    ''' space because the next frame takes its Top. It works on mdlCollabCustom.ofrmCstmzBtns, which
    ''' must be the form on_rdo_CheckedChanged was given.
    ''' </summary>
    Private Sub FrameLocations()

        With mdlCollabCustom.ofrmCstmzBtns

            .frmAprnc.Left = 2
            .frmAprnc.Top = 2
            .frmTyp.Left = 2
            .frmTyp.Top = 2
            If .frmAprnc.Visible Then
                .frmLctn.Top = .frmAprnc.Top + .frmAprnc.Height + 2
            Else
                .frmLctn.Top = .frmAprnc.Top
            End If
            .frmLctn.Left = 2
            If .frmTyp.Visible Then
                .frmWD.Top = .frmTyp.Top + .frmTyp.Height + 2
            Else
                .frmWD.Top = .frmTyp.Top
            End If
            ' This overrides the Left set above, so the type frame sits to the right of the
            ' appearance frame. frmWD was already placed under the type frame's Top.
            .frmTyp.Left = .frmAprnc.Left + .frmAprnc.Width + 2

            If .frmLctn.Visible Then
                .grpBtnGrps.Top = .frmLctn.Top + .frmLctn.Height + 2
            Else
                .grpBtnGrps.Top = .frmLctn.Top
            End If

            .grpBtnGrps.Left = 2
            .grpBtnStyle.Top = .grpBtnGrps.Top
            .grpBtnStyle.Left = .grpBtnGrps.Left + .grpBtnGrps.Width + 2

            ' The button ID frame drops below the group row if either the groups or the style box
            ' is visible, since both share that row.
            If .grpBtnGrps.Visible Or .grpBtnStyle.Visible Then
                .frmCspBtnID.Top = .grpBtnGrps.Top + .grpBtnGrps.Height + 2
            Else
                .frmCspBtnID.Top = .grpBtnGrps.Top
            End If
            .frmCspBtnID.Left = 2
            If .frmCspBtnID.Visible Then
                .grpTextHyperlink1.Top = .frmCspBtnID.Top + .frmCspBtnID.Height + 2
            Else
                .grpTextHyperlink1.Top = .frmCspBtnID.Top
            End If
            .grpTextHyperlink1.Left = 2

            If .grpTextHyperlink1.Visible Then
                .grpTextHyperlink2.Top = .grpTextHyperlink1.Top + .grpTextHyperlink1.Height + 2
            Else
                .grpTextHyperlink2.Top = .grpTextHyperlink1.Top

            End If

        End With

    End Sub

    ''' <summary>
    ''' To Validate the data on the Button Customization screen
    ''' </summary>
    Public Function ValidateBtnData() As Boolean
        ' Returns False unless every check passes. An unassigned function result stays False,
        ' which covers the early exit after the required-field message.
        Dim FldMsg As String = String.Empty
        Dim FnlChk As Short
        If Not CheckRequiredBtnFields(FldMsg) Then
            MsgBox(FldMsg, MsgBoxStyle.Exclamation, "Collaboration Addin for Outlook")
            Exit Function
        End If

        '********************************************************************************************************************
        '*                FINAL CHECK FOR POSSIBLE BAD DATA
        '********************************************************************************************************************
        FnlChk = 1

        ' FnlChk becomes 2 on any failure, but both lines are still checked, so the user may see
        ' one message per line before False is returned.
        With mdlCollabCustom.ofrmCstmzBtns
            ' The selected text must still be in place when OK is pressed, because ToBtnArray
            ' splits the line around the current selection.
            If .chkTHAdUrl0.CheckState = CheckState.Checked Then
                If Trim(.txtTHTxt0.SelectedText) = "" Then
                    MsgBox("Message ID 6012 - You must select text in the Text field for Line 1 to create a Hyperlink.", _
                           MsgBoxStyle.Exclamation, "Collaboration Addin for Outlook")
                    FnlChk = 2
                ElseIf InStr(.txtTHURL0.Text, "http://", CompareMethod.Text) = 0 And InStr(.txtTHURL0.Text, "https://", CompareMethod.Text) = 0 Then
                    MsgBox("Message ID 6014 - You must start the URL Address field for Line 1 with http:// or https://", _
                           MsgBoxStyle.Exclamation, "Collaboration Addin for Outlook")
                    FnlChk = 2
                End If
            End If
            If .chkTHAdUrl1.CheckState = CheckState.Checked Then
                If Trim(.txtTHTxt1.SelectedText) = "" Then
                    MsgBox("Message ID 6012 - You must select text in the Text field for Line 2 to create a Hyperlink.", _
                           MsgBoxStyle.Exclamation, "Collaboration Addin for Outlook")
                    FnlChk = 2
                ElseIf InStr(.txtTHURL1.Text, "http://", CompareMethod.Text) = 0 And InStr(.txtTHURL1.Text, "https://", CompareMethod.Text) = 0 Then
                    MsgBox("Message ID 6014 - You must start the URL Address field for Line 2 with http:// or https://", _
                           MsgBoxStyle.Exclamation, "Collaboration Addin for Outlook")
                    FnlChk = 2
                End If
            End If

        End With


        If FnlChk = 1 Then ValidateBtnData = True

    End Function
    ''' <summary>
    ''' To check for required fields on the screen
    ''' </summary>
    ''' <param name="FldMsg">To store "Field is required message</param>
    ''' <remarks>***Note: There should be no MsgBox calls in this routine. 
    ''' MsgBox calls should be made from the calling routine</remarks>
    Public Function CheckRequiredBtnFields(ByRef FldMsg As String) As Boolean

        ' FldMsg receives at most the first failing message, and the caller shows it.
        FldMsg = ""

        '********************************************************************************************************************
        '                CHECK FOR DATA IN FIELD(S) REQUIRED AT THIS STAGE
        '********************************************************************************************************************
        With mdlCollabCustom.ofrmCstmzBtns
            ' Caption is required only when group 1 or group 2 is checked. Group 3 alone does not
            ' require it.
            If .GroupCheckBox2.CheckState = CheckState.Checked OrElse .GroupCheckBox1.CheckState = CheckState.Checked Then
                If Trim(.txtCptn.Text) = "" Then
                    FldMsg = "Message ID 6009 Caption is a required field"
                End If
            End If
            If FldMsg = "" Then
                ' The participant code may be left blank; otherwise IsNumeric must accept it, as
                ' it does "1234".
                If Trim(.txtPrtcpntCd.Text) <> "" Then
                    If Not IsNumeric(.txtPrtcpntCd.Text) Then
                        FldMsg = "Message ID 6010 The Participant Code must be numeric."
                    End If
                End If
            End If
        End With

        If FldMsg <> "" Then
            CheckRequiredBtnFields = False
        Else
            CheckRequiredBtnFields = True
        End If

    End Function
    ''' <summary>
    ''' Routine to write button customization to the Btn Array's
    ''' </summary>
    Public Sub ToBtnArray()

        ' Copies the form into column g_Btn of CBButtonArray and, for setup buttons, into the
        ' shared parameters. Nothing is written to storage here. At the end, line breaks in rows 2
        ' to 11 are encoded as "#NewLine#".
        Dim BtnType As String
        Dim Group As Short
        Dim Indx As Short
        Dim s As String

        With mdlCollabCustom.ofrmCstmzBtns
            ' If no type radio button is checked, row 13 keeps its previous value.
            If .rdoCSPDefined.Checked Then
                ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn) = BtnTyp.CSP
            ElseIf .rdoSchedule.Checked Then
                ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn) = BtnTyp.Schedule
            ElseIf .rdoSetup.Checked Then
                ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn) = BtnTyp.Setup
            ElseIf .rdoTextHyperlink.Checked Then
                ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn) = BtnTyp.TextHyperlink
            ElseIf .rdoWebDialogs.Checked Then
                ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn) = BtnTyp.WebDialogs
            End If

            ParametersINI.CBButtonArray(CBBIndxApntmntLctn, g_Btn) = Trim(.txtLctn.Text)

            ParametersINI.CBButtonArray(CBB_INDX_CPTN, g_Btn) = Trim(.txtCptn.Text)
            ParametersINI.CBButtonArray(CBB_INDX_TLTP, g_Btn) = Trim(.txtTltp.Text)
            'Define the Position
            Group = 0
            ' CheckState is 0 when unchecked and 1 when checked, so this rebuilds the mask read in
            ' onBtnsForm_Load. For example, with groups 1 and 3 checked it gives 1 Or 0 Or 4 = 5.
            Group = CShort(.GroupCheckBox1.CheckState) * 1 Or CShort(.GroupCheckBox2.CheckState) * 2 Or CShort(.GroupCheckBox3.CheckState) * 4
            ParametersINI.CBButtonArray(CBB_INDX_SHW_BTN, g_Btn) = CStr(Group)
            ParametersINI.CBButtonArray(CBBIndxPrtcpntCd, g_Btn) = Trim(.txtPrtcpntCd.Text)

            ParametersINI.CBButtonArray(CBBIndxEdtCptnTltp, g_Btn) = CStr(.chkEdtCptnTltp.CheckState)
            ParametersINI.CBButtonArray(CBBIndxSlctTyp, g_Btn) = CStr(.chkSlctTyp.CheckState)
            ' Any style other than standard is stored as 1, and the admin loop below then makes
            ' that unique.
            If .optStyleStndrd.Checked = True Then
                ParametersINI.CBButtonArray(CBB_INDX_STYLE, g_Btn) = 0
            Else
                ParametersINI.CBButtonArray(CBB_INDX_STYLE, g_Btn) = 1
            End If
        End With

        ' The text rows are rewritten only for the type just saved. Types 3 and 4 leave rows 2 to
        ' 11 from any earlier type in place.
        BtnType = ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn)
        Select Case BtnType
            Case BtnTyp.TextHyperlink, BtnTyp.WebDialogs
                With mdlCollabCustom.ofrmCstmzBtns
                    ' The display option check states are stored as their numeric CheckState
                    ' values.
                    ParametersINI.CBButtonArray(CBB_INDX_L1_PSTN, g_Btn) = .BelowLogoCheckBox0.CheckState 'blow
                    ParametersINI.CBButtonArray(CBB_INDX_L1_FNT_SZ, g_Btn) = .FinePrintCheckBox0.CheckState 'smallprint 
                    If .txtTHTxt0.SelectionLength <> 0 And .chkTHAdUrl0.CheckState = CheckState.Checked Then

                        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, g_Btn) = Trim(Left(.txtTHTxt0.Text, .txtTHTxt0.SelectionStart))

                        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, g_Btn) = Trim(Mid(.txtTHTxt0.Text, .txtTHTxt0.SelectionStart + 1, .txtTHTxt0.SelectionLength)) 'Text selected to be a hyperlink 

                        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, g_Btn) = Trim(Mid(.txtTHTxt0.Text, .txtTHTxt0.SelectionStart + .txtTHTxt0.SelectionLength + 1, Len(.txtTHTxt0.Text))) 'Line 1 after gyperlink

                        ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, g_Btn) = .txtTHURL0.Text 'URL
                        ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, g_Btn) = "1" 'flag for create url
                    Else
                        ' Without a hyperlink, the whole line goes to row 2 and the link rows and
                        ' flag are cleared.
                        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, g_Btn) = Trim(.txtTHTxt0.Text)  'Line 1 of options for text & hyperlink
                        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, g_Btn) = ""
                        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, g_Btn) = ""
                        ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, g_Btn) = ""
                        ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, g_Btn) = "0" 'flag for create url
                    End If
                    ParametersINI.CBButtonArray(CBB_INDX_L2_PSTN, g_Btn) = .BelowLogoCheckBox1.CheckState 'blow
                    ParametersINI.CBButtonArray(CBB_INDX_L2_FNT_SZ, g_Btn) = .FinePrintCheckBox1.CheckState 'smallprint
                    If .txtTHTxt1.SelectionLength <> 0 And .chkTHAdUrl1.CheckState = CheckState.Checked Then

                        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, g_Btn) = Trim(Left(.txtTHTxt1.Text, .txtTHTxt1.SelectionStart))

                        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, g_Btn) = Trim(Mid(.txtTHTxt1.Text, .txtTHTxt1.SelectionStart + 1, .txtTHTxt1.SelectionLength))

                        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, g_Btn) = Trim(Mid(.txtTHTxt1.Text, .txtTHTxt1.SelectionStart + .txtTHTxt1.SelectionLength + 1, Len(.txtTHTxt1.Text)))

                        ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, g_Btn) = .txtTHURL1.Text
                        ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, g_Btn) = "1" 'flag for create url
                    Else
                        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, g_Btn) = Trim(.txtTHTxt1.Text)
                        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, g_Btn) = ""
                        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, g_Btn) = ""
                        ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, g_Btn) = ""
                        ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, g_Btn) = "0" 'flag for create url
                    End If

                    ParametersINI.CBButtonArray(CBBIndxCspCstmID, g_Btn) = ""

                End With

            Case BtnTyp.Schedule 'Schedule
                With mdlCollabCustom.ofrmCstmzBtns
                    ' Spaces before each line break are removed. The loop repeats because one
                    ' Replace pass strips only one space per break, so "Mon" followed by three
                    ' spaces and a CRLF needs three passes. A schedule button uses only row 2, so
                    ' the link rows are cleared.
                    s = Trim(.txtSchdlTxt.Text)
                    Do While InStr(s, " " & vbCrLf, CompareMethod.Text) <> 0
                        s = Replace(s, " " & vbCrLf, vbCrLf)
                    Loop

                    ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, g_Btn) = s 'Schedule Text
                    ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, g_Btn) = "" 'URL
                    ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, g_Btn) = "0" 'flag for create url
                    ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, g_Btn) = "0" 'flag for create url
                    ParametersINI.CBButtonArray(CBBIndxCspCstmID, g_Btn) = "" 'CSP Defined Button ID
                End With

            Case BtnTyp.CSP
                ' A CSP defined button stores only its ID, and the other rows are left as they
                ' were.
                ParametersINI.CBButtonArray(CBBIndxCspCstmID, g_Btn) = Trim(mdlCollabCustom.ofrmCstmzBtns.txtCspBtnID.Text) 'CSP Defined Button ID

            Case BtnTyp.Setup
                With mdlCollabCustom.ofrmCstmzBtns

                    ' *************************************************************************************************************
                    ' Store the parameters associated with CSP Defined Labels and Values
                    ' *************************************************************************************************************
                    Call Parameters.SetPrmtr("CSPPrmtrLbl0", .txtCSPPrmtrLbl0.Text)
                    ' Setup settings are stored by name, matching the names read in
                    ' on_rdo_CheckedChanged. The multi-line boxes below are stored with CRLF
                    ' replaced by "#NewLine#".
                    Call Parameters.SetPrmtr("CSPPrmtrLbl1", .txtCSPPrmtrLbl1.Text)
                    Call Parameters.SetPrmtr("CSPPrmtrLbl2", .txtCSPPrmtrLbl2.Text)
                    Call Parameters.SetPrmtr("CSPPrmtrLbl3", .txtCSPPrmtrLbl3.Text)
                    Call Parameters.SetPrmtr("CSPPrmtrLbl4", .txtCSPPrmtrLbl4.Text)
                    Call Parameters.SetPrmtr("CSPPrmtrLbl5", .txtCSPPrmtrLbl5.Text)
                    Call Parameters.SetPrmtr("CSPPrmtrLbl6", .txtCSPPrmtrLbl6.Text)
                    Call Parameters.SetPrmtr("CSPPrmtrLbl7", .txtCSPPrmtrLbl7.Text)
                    Call Parameters.SetPrmtr("CSPPrmtrLbl8", .txtCSPPrmtrLbl8.Text)
                    Call Parameters.SetPrmtr("CSPPrmtrLbl9", .txtCSPPrmtrLbl9.Text)
                    Call Parameters.SetPrmtr("CSPPrmtr0", .txtPrmtr0.Text)
                    Call Parameters.SetPrmtr("CSPPrmtr1", .txtPrmtr1.Text)
                    Call Parameters.SetPrmtr("CSPPrmtr2", .txtPrmtr2.Text)
                    Call Parameters.SetPrmtr("CSPPrmtr3", .txtPrmtr3.Text)
                    Call Parameters.SetPrmtr("CSPPrmtr4", .txtPrmtr4.Text)
                    Call Parameters.SetPrmtr("CSPPrmtr5", .txtPrmtr5.Text)
                    Call Parameters.SetPrmtr("CSPPrmtr6", .txtPrmtr6.Text)
                    Call Parameters.SetPrmtr("CSPPrmtr7", .txtPrmtr7.Text)
                    Call Parameters.SetPrmtr("CSPPrmtr8", .txtPrmtr8.Text)
                    Call Parameters.SetPrmtr("CSPPrmtr9", .txtPrmtr9.Text)
                    Call Parameters.SetPrmtr("CSPLstLbl0", .txtCSPLstLbl0.Text)
                    Call Parameters.SetPrmtr("CSPLstLbl1", .txtCSPLstLbl1.Text)
                    s = Replace(.txtLst0.Text, vbCrLf, "#NewLine#")
                    Call Parameters.SetPrmtr("CSPLst0", s)
                    s = Replace(.txtLst1.Text, vbCrLf, "#NewLine#")
                    Call Parameters.SetPrmtr("CSPLst1", s)
                    Call Parameters.SetPrmtr("CSPStUpFrmTtl", .txtFrmTtl.Text)
                    s = .txtInstrctns.Text
                    s = Replace(s, vbCrLf, "#NewLine#")
                    Call Parameters.SetPrmtr("CSPStUpInstrctns", s)
                    ' The icon and banner names are fixed and are rewritten on every setup save.
                    Call Parameters.SetPrmtr("FrmIcn", "ca32x32x256.ico")
                    Call Parameters.SetPrmtr("Bnr", "ca499x58.bmp")

                    s = .txtWlcm.Text
                    s = Replace(s, vbCrLf, "#NewLine#")
                    Call Parameters.SetPrmtr("WlcmTxt", s)

                    Call Parameters.SetPrmtr("RnStUp", CStr(.chkRnStUp.CheckState))

                End With

        End Select
        ' Only one of buttons 0 to 4 may carry the admin style. Saving one as admin records it in
        ' g_AdminBtnIndx and resets row 23 on every other column. For example, saving button 2 as
        ' admin while button 4 holds 1 sets button 4 back to 0.
        If ParametersINI.CBButtonArray(CBB_INDX_STYLE, g_Btn) = BtnStyle.Profile Then
            g_AdminBtnIndx = g_Btn
            For Indx = 0 To g_MAX_BTN_INDX 'Remove admin button from any other custom buttons
                If ParametersINI.CBButtonArray(CBB_INDX_STYLE, Indx) = BtnStyle.Profile AndAlso g_Btn <> Indx Then
                    ParametersINI.CBButtonArray(CBB_INDX_STYLE, Indx) = BtnStyle.Standard
                End If
            Next Indx
        End If

        ' This encoding runs last so it covers text from every branch, including schedule text
        ' typed with Enter. The loading paths turn the markers back into line breaks.
        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, g_Btn), vbCrLf, "#NewLine#")

    End Sub
    Private Sub ToBtnTxtFld(ByRef ofrmCstmzBtns As frmCstmzBtns, ByVal FldIndx As Integer, ByVal IndxTxtBfr As Integer, ByVal IndxTxtTDsply As Integer, ByVal IndxTxtAftr As Integer, ByVal IndxURLAdrs As Integer, ByRef IndxDoUrl As Integer)

        '********************************************************************************************************
        ' Routine to parse input and output in button fields for Text and Hyperlink options
        '********************************************************************************************************
        Dim l1SelStrt As Integer
        Dim l1SlctnLngth As Integer
        Dim s As New StringBuilder()
        Dim Line As String = String.Empty


        With ofrmCstmzBtns
            ' The three parts are joined with single spaces, matching the trimming done when they
            ' were split.
            s.Append(ParametersINI.CBButtonArray(IndxTxtBfr, g_Btn))

            s.Append(" " & ParametersINI.CBButtonArray(IndxTxtTDsply, g_Btn))
            s.Append(" " & ParametersINI.CBButtonArray(IndxTxtAftr, g_Btn))

            Line = s.ToString
            s = Nothing

            Dim txtTHTxtFld As TextBox
            Dim txtTHURLFld As TextBox
            Dim chkTHAdUrlFld As CheckBox
            Dim lblTHUrlFld As Label

            If FldIndx = 0 Then
                txtTHTxtFld = .txtTHTxt0
                txtTHURLFld = .txtTHURL0
                chkTHAdUrlFld = .chkTHAdUrl0
                lblTHUrlFld = .lblTHUrl0
            Else
                txtTHTxtFld = .txtTHTxt1
                txtTHURLFld = .txtTHURL1
                chkTHAdUrlFld = .chkTHAdUrl1
            End If
            ' Markers are turned into real line breaks before the text goes into the box.
            Line = Replace(Line, "#NextLine# ", "#NewLine#")
            Line = Replace(Line, "#Newline#", vbCrLf)
            txtTHTxtFld.Text = Line
            txtTHURLFld.Text = ParametersINI.CBButtonArray(IndxURLAdrs, g_Btn)

            ' The link is reselected only when a link part is stored. The selection starts after
            ' the trimmed before-part plus the joining space; for example, before-part "Call" and
            ' link "here" give start 5 and length 4 in "Call here now".
            If ParametersINI.CBButtonArray(IndxTxtTDsply, g_Btn).Trim <> "" Then
                Line = Trim(Replace(ParametersINI.CBButtonArray(IndxTxtBfr, g_Btn), "#NewLine#", vbCrLf))

                l1SelStrt = Line.Length + 1
                l1SlctnLngth = Len(Replace(ParametersINI.CBButtonArray(IndxTxtTDsply, g_Btn), "#NewLine#", vbCrLf))

                txtTHTxtFld.SelectionStart = l1SelStrt
                txtTHTxtFld.SelectionLength = l1SlctnLngth
            End If

            ' Restoring the flag checks the box by code. The URL field's enabled state is then set
            ' directly below from that check state.
            chkTHAdUrlFld.CheckState = NumericOnly(ParametersINI.CBButtonArray(IndxDoUrl, g_Btn)) 'making hyperlink

            ' DoEvents processes pending window messages before the check state is read back.
            Application.DoEvents()
            If chkTHAdUrlFld.CheckState = CheckState.Checked Then
                txtTHURLFld.Enabled = True
            Else
                txtTHURLFld.Enabled = False
            End If

        End With
    End Sub
    Public Sub onChkFnPrnt_Click(ByRef Indx As Short, ofrmCstmzBtns As frmCstmzBtns)
        With ofrmCstmzBtns
            ' Pending messages are processed first, before the CheckState below is read.
            Application.DoEvents()
            If Indx = 0 Then
                If .FinePrintCheckBox0.CheckState = CheckState.Unchecked Then
                    .txtTHTxt0.Font = New Font("MS Sans Serif", 8)
                Else
                    .txtTHTxt0.Font = New Font("MS Sans Serif", 6)
                End If
            Else
                If .FinePrintCheckBox1.CheckState = CheckState.Unchecked Then
                    .txtTHTxt1.Font = New Font("MS Sans Serif", 8)
                Else
                    .txtTHTxt1.Font = New Font("MS Sans Serif", 6)
                End If
            End If
        End With


    End Sub
    ''' <summary>
    ''' The new dialog is held in the shared ofrmCstmzWD, which onWDForm_Load and onWDCmdOk_Click
    ''' read. Those routines therefore rely on this modal dialog being the current one.
    ''' </summary>
    Public Sub onCmdAdvncd_Click()

        ofrmCstmzWD = New frmCstmzWD
        ofrmCstmzWD.ShowDialog()
        ofrmCstmzWD.Dispose()

    End Sub
    ''' <summary>
    ''' Code to store data on Web Dialogs advanced form
    ''' </summary>
    Public Function onWDCmdOk_Click() As Boolean
        ' Stores the three service settings exactly as typed, with no checks, then writes the
        ' parameters. Returns True only if UpdateData succeeds.
        With ofrmCstmzWD
            ' *************************************************************************************************************
            ' Store the parameters associated with Web Dialogs
            ' *************************************************************************************************************
            Call Parameters.SetPrmtr("BrndNm", .txtBrndNm.Text)
            Call Parameters.SetPrmtr("SrvcPrvdr", .txtSrvcPrvdr.Text)
            Call Parameters.SetPrmtr("HstNm", .txtHstNm.Text)


            ' The save and messages match onBtnsOK_Click, but the parameters are not read again
            ' afterwards.
            If ParametersINI.UpdateData Then
                MsgBox("Message ID 7004 - Data has been saved. You must restart Outlook before these changes will take effect.", MsgBoxStyle.OkOnly, _
                      "Collaboration Addin for Outlook")
                onWDCmdOk_Click = True
            Else
                MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, _
                       "Collaboration Addin for Outlook")
                onWDCmdOk_Click = False
            End If


        End With
    End Function
    Public Sub onWDForm_Load()

        With ofrmCstmzWD


            .lblCtn.Visible = True
            .lblCtnTxt.Visible = True
            .lblNt.Visible = False
            .lblNtTxt.Visible = False

            ' The hint labels show a sample value for each of the three fields.
            .lblBrndNm.Text = "(e.g. WebDialogsExecutive)"
            .lblSrvcPrvdr.Text = "(e.g. WD1)"
            .lblHstNm.Text = "(e.g. http://www.conferenceservers.com)"


            ' The values are read into the shared g_BrndNM, g_SrvcPrvdr and g_HstNm before filling
            ' the text boxes, so those variables keep the stored values after the dialog closes.
            Call Parameters.GetPrmtr("BrndNm", g_BrndNM)
            Call Parameters.GetPrmtr("SrvcPrvdr", g_SrvcPrvdr)
            Call Parameters.GetPrmtr("HstNm", g_HstNm)

            .txtBrndNm.Text = g_BrndNM
            .txtHstNm.Text = g_HstNm
            .txtSrvcPrvdr.Text = g_SrvcPrvdr
        End With

    End Sub
    Public Sub CSPCstmImg(ByRef ThsFrm As Form)

    End Sub

End Module
