Option Compare Text
Option Explicit On

Option Strict Off

Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms
''' <summary>
''' Fills each customization form from stored parameters when it loads, keeps dependent controls
''' enabled or disabled as checkboxes and option buttons change, and commits edits when OK is
''' pressed. Every OK handler runs the same steps in order: ValidateData on the form's name string,
''' then ToArray for that name, then ParametersINI.UpdateData. It shows a message box on save
''' success or failure and returns True only when both validation and save succeed. Load handlers
''' read values by key through GetPrmtr and GetPrmtrInt and set controls directly. Most handlers
''' work on shared form instances such as ofrmCstmzCB rather than a passed form, so those instances
''' must exist before the handlers run.
''' </summary>
Module CollaborationFormHandlers

    ' Module: CollaborationFormHandlers.vb
    ' 	Contains routines that handle the OK_Click Events in the customization forms and form load

    Const mdlOnCstmz_marker As String = "^*|mdlOnCstmz.bas,$Revision: 2 $,$Date: 5/28/13 9:54p $|"
    '\DESCRIPTION
    '---This helps in identifying files. When a file gets checked in and out of source safe,
    'the revision is automatically updated in this comment. Do not change this comment.
    '\ENDDESCRIPTION

    Public IsFormLoading As Boolean ' used to determine if the form is loading.

    ''' <summary>
    ''' Returns True only when validation passes and the save reports success; every other path
    ''' returns False.
    ''' </summary>
    Public Function onGlblBtnVlusOK_Click() As Boolean
        '\DESCRIPTION
        '	Handles the OK Button Click event on GlobalButtonValuesForm
        '\ENDDESCRIPTION
        Dim strCformName As String

        ' The name string is the only thing that tells ValidateData and ToArray which form's
        ' values to check and collect.
        strCformName = "frmCstmzGlblBtnVlus" ' This is the form to be processed.
        ' When validation fails nothing is collected or saved, no message is shown here, and False
        ' is returned.
        If ValidateData(strCformName) = True Then
            ' Collection runs only after validation has passed, and always before the save is
            ' attempted.
            ToArray(strCformName)
            ' UpdateData's Boolean result decides both the message shown and this function's
            ' return value.
            If ParametersINI.UpdateData() = True Then
                MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onGlblBtnVlusOK_Click = True
            Else
                MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onGlblBtnVlusOK_Click = False
            End If
        Else
            onGlblBtnVlusOK_Click = False
        End If
    End Function
    ''' <summary>
    ''' Same validate, collect and save sequence as the global buttons handler, keyed by the command
    ''' bar form's name.
    ''' </summary>
    Public Function onCBOK_Click() As Boolean
        '\DESCRIPTION
        '	Handles the OK Button Click event on CommandBarForm
        '\ENDDESCRIPTION
        Dim strCformName As String
        strCformName = "frmCstmzCB"
        ' A failed validation skips ToArray and UpdateData entirely, leaving stored parameters
        ' unchanged.
        If ValidateData(strCformName) = True Then
            ToArray(strCformName)
            If ParametersINI.UpdateData() = True Then
                MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onCBOK_Click = True
            Else
                MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onCBOK_Click = False
            End If
        Else
            onCBOK_Click = False
        End If
    End Function

    ' *****************************************************************************
    Public Sub onCBForm_Load(ByVal ofrmCstmzCB As CommandBarForm)
        '\DESCRIPTION
        '	Handles the Form Load event for CommandBarForm
        '\ENDDESCRIPTION

        Dim CntrlBtnLctn As String, WECntrlBtnLctn As String, CntrlBtnHmID As String
        With ofrmCstmzCB
            CntrlBtnLctn = ""
            WECntrlBtnLctn = ""
            CntrlBtnHmID = ""
            ' The public flag stays raised for the whole fill and is cleared only after
            ' InitializeGrid returns; if any step before that throws, it stays True.
            IsFormLoading = True ' Set load flag = true
            ' Get the OE and WE locations
            GetPrmtr("OECmdBrNm", CntrlBtnLctn)
            ' These calls pass a pre-emptied variable to receive the value, while the later calls
            ' use GetPrmtr's return value instead.
            GetPrmtr("WECmdBrNm", WECntrlBtnLctn)
            GetPrmtr("CntrlBtn", CntrlBtnHmID)
            ' Display the properties in the boxes.
            .cmbOELctn.Text = CntrlBtnLctn
            .cmbWELctn.Text = WECntrlBtnLctn
            ' Default the same location check box
            If CntrlBtnLctn = WECntrlBtnLctn Then
                ' Checked only when the two stored locations are equal; otherwise this handler
                ' leaves the checkbox's state untouched.
                .chkSmAbv.CheckState = CheckState.Checked
                ' DoEvents lets pending window messages, such as those raised by the check change,
                ' be processed before the following fields are set.
                Application.DoEvents()
            End If
            .txtCntrlBtnCptn.Text = GetPrmtr("CntrlBtnCptn")
            .txtCntrlBtnTltp.Text = GetPrmtr("CntrlBtntltp")
            ' Check the button radio button.
            If CntrlBtnHmID = "0" Then
                ' Only a stored CntrlBtn of exactly "0" selects the first option; any other value,
                ' including a missing one, selects the second.
                .optnBtns(0).Checked = True
            Else ' Default to another
                .optnBtns(1).Checked = True
            End If
            ' Pending messages from the option change are processed before the explorer checkbox
            ' is set.
            Application.DoEvents()
            ' The numeric result is cast straight to CheckState, so 0, 1 and 2 map to Unchecked,
            ' Checked and Indeterminate.
            .chkCBExplr.CheckState = CType(NumericOnly(GetPrmtr("CBExplr")), CheckState)
            .txtCstmTbLbl.Text = GetPrmtr("CstmTbLbl")
            ' get the Command bar labels
            .txtGrp1Lbl.Text = GetPrmtr("Group 1 Label")
            .txtGrp2Lbl.Text = GetPrmtr("Group 2 Label")
            .txtGrp3Lbl.Text = GetPrmtr("Group 3 Label")
            ' The grid is built after the text fields are filled and before the load flag is
            ' cleared.
            InitializeGrid()
            IsFormLoading = False
        End With 'cstmz_Cb
    End Sub
    ' *****************************************************************************
    Public Sub onGlblBtnVlus_Load()
        '\DESCRIPTION
        '	Handles the Form Load event for GlobalButtonValuesForm
        '\ENDDESCRIPTION
        Dim RadioBtn As String
        ' Uses the shared ofrmCstmzGlblBtnVlus instance; unlike the command bar load, no form is
        ' passed in.
        With ofrmCstmzGlblBtnVlus
            ' The stored integer is cast directly to CheckState, with 0 Unchecked, 1 Checked and 2
            ' Indeterminate.
            .chkEdtAcs.CheckState = CType(GetPrmtrInt("EditAccess"), CheckState)
            ' Set the Button Selected
            Select Case GetPrmtrInt("PrflBtnRadio")
                ' Values other than 0, 1 or 2 match no case and leave all three radio buttons as
                ' they were.
                Case PrflBtnRadio.Standard
                    .radStandard.Checked = True
                Case PrflBtnRadio.Profile
                    .radProfile.Checked = True
                Case PrflBtnRadio.UserChoice
                    .radUserChoice.Checked = True
                    ' The show-profile checkbox is set only in the user-choice case; CBool turns
                    ' any non-zero ShwPrflBtn into True.
                    .chkShowProfileButton.Checked = CBool(GetPrmtrInt("ShwPrflBtn"))
            End Select
            .txtOptnLbl.Text = GetPrmtr("PrflOptnChkBxLbl")
            ' Set the Insert Option
            RadioBtn = GetPrmtr("Insert")
            ' The insert position is matched against two exact strings, case-insensitively under
            ' Option Compare Text; any other stored value leaves both radio buttons unchanged.
            Select Case RadioBtn
                Case "\EndOfDoc"
                    .rdoInsrtEOB.Checked = True
                Case "_MailAutoSig"
                    .rdoInsrtAbvSgntr.Checked = True
            End Select
        End With 'cstmz_GlblBtnVlus
    End Sub

    ' *****************************************************************************
    Public Sub onCBoptn_Click(ByRef Index As Short)
        '\DESCRIPTION
        '	Handles the Click event for the optnBtns option buttons on CommandBarForm
        '\ENDDESCRIPTION
        '\PARAMETERS
        'Index As Short	' 	The Index of the option button clicked.
        '\ENDPARAMETERS
        With ofrmCstmzCB
            ' Index 0 disables caption and tooltip entry with their labels and returns early; any
            ' other index enables them, matching the load rule where CntrlBtn "0" selects the
            ' first option.
            If Index = 0 Then
                .txtCntrlBtnCptn.Enabled = False
                .txtCntrlBtnTltp.Enabled = False
                .lblCptn.Enabled = False
                .lblTltp.Enabled = False
                Exit Sub
            End If
            .txtCntrlBtnCptn.Enabled = True
            .txtCntrlBtnTltp.Enabled = True
            .lblCptn.Enabled = True
            .lblTltp.Enabled = True
        End With 'cstmz_Cb
    End Sub

    ' *****************************************************************************

    Public Sub onLogoForm_Load()
        '\DESCRIPTION
        '	Handles the Form Load event for LogoForm
        '\ENDDESCRIPTION

        Dim UseLogo As String, CSPName As String
        ' Set the Logo flag
        UseLogo = GetPrmtr("UseDsplyLogo")
        ' Get the Corporation who owns the addin.
        CSPName = GetPrmtr("CSPName")
        ' Logo file, link and alternate text are always filled, whatever the use-logo flag says.
        With ofrmCstmzLogo
            .txtLogoFlNm.Text = GetPrmtr("Logo")
            .TxtLogoHprlnk.Text = GetPrmtr("CSPWebSite")
            .txtLogoTxt.Text = GetPrmtr("AltLogoTxt")
            ' Label text comes from the shared g_DataFolder value rather than from a stored
            ' parameter.
            .lblUsrDrctry.Text = g_DataFolder
            ' Only the exact string "1" counts as using a display logo; the display fields are
            ' filled from storage only in this branch.
            If UseLogo = "1" Then
                .chkUseLogoFl.CheckState = CheckState.Checked
                ' Pending messages from the check change are processed before the display fields
                ' are enabled and filled.
                Application.DoEvents()
                .lblLogoFlNm.Enabled = True
                .txtDsplyLogoFlNm.Enabled = True
                .txtDsplyLogoFlNm.Text = GetPrmtr("DsplyLogo")
                .lblHprlnk.Enabled = True
                .txtDsplyLogoHprlnk.Enabled = True
                .txtDsplyLogoHprlnk.Text = GetPrmtr("DsplyLnk")
                .lblLogoTxt.Enabled = True
                .txtDsplyLogoTxt.Enabled = True
                .txtDsplyLogoTxt.Text = GetPrmtr("DsplyTxt")
            Else
                ' The display text boxes are disabled but keep any text they already hold, unlike
                ' the checkbox click handler, which clears them.
                .chkUseLogoFl.CheckState = CheckState.Unchecked
                Application.DoEvents()
                .lblLogoFlNm.Enabled = False
                .txtDsplyLogoFlNm.Enabled = False
                .lblHprlnk.Enabled = False
                .txtDsplyLogoHprlnk.Enabled = False
                .lblLogoTxt.Enabled = False
                .txtDsplyLogoTxt.Enabled = False
            End If
            ' Additional checks
            If CSPName = "JCS Technologies, Inc." Then
                ' Set up for the standard configuration
                .fraDLF.Top = .fraLLF.Top
                ' The display frame has just taken the other frame's top position so it fills the
                ' space that frame leaves when hidden; the name match is exact apart from case,
                ' under Option Compare Text.
                .fraDLF.Text = "Your Logo"
                .fraLLF.Visible = False
                .lblMltLogo.Visible = False
                .lblTstOnly.Visible = False
                .lblUsrLogo.Visible = True
            Else
                ' Another corporation is using the Addin
                .fraLLF.Visible = True
                ' Any other name shows both frames and the extra labels, and leaves the display
                ' frame at its designed position and caption.
                .lblMltLogo.Visible = True
                .lblTstOnly.Visible = True
                .lblUsrLogo.Visible = False
            End If
        End With 'cstmz_logo
    End Sub

    ' *****************************************************************************
    Public Sub onLogochkUseLogoFl_Click()
        '\DESCRIPTION
        '	Handles the Click event for chkUseLogoFl on LogoForm
        '\ENDDESCRIPTION
        ' Set the state of controls 
        With ofrmCstmzLogo
            ' Checking enables the display fields and returns without touching their text;
            ' unchecking clears all three texts before disabling them.
            If .chkUseLogoFl.CheckState = CheckState.Checked Then
                .lblLogoFlNm.Enabled = True
                .txtDsplyLogoFlNm.Enabled = True
                .lblHprlnk.Enabled = True
                .txtDsplyLogoHprlnk.Enabled = True
                .lblLogoTxt.Enabled = True
                .txtDsplyLogoTxt.Enabled = True
                Exit Sub
            End If
            ' Clearing happens only on uncheck, so re-checking later starts with empty display
            ' fields.
            .txtDsplyLogoFlNm.Text = ""
            .txtDsplyLogoHprlnk.Text = ""
            .txtDsplyLogoTxt.Text = ""
            .lblLogoFlNm.Enabled = False
            .txtDsplyLogoFlNm.Enabled = False
            .lblHprlnk.Enabled = False
            .txtDsplyLogoHprlnk.Enabled = False
            .lblLogoTxt.Enabled = False
            .txtDsplyLogoTxt.Enabled = False
        End With 'cstmz_Logo
    End Sub

    ' *****************************************************************************

    Public Function onLogocmdOK_Click() As Boolean
        '\DESCRIPTION
        '	Handles the OK Button Click event on LogoForm
        '\ENDDESCRIPTION
        Dim strCformName As String
        ' Same validate, collect and save sequence, keyed by the logo form's name.
        strCformName = "frmCstmzLogo"
        If ValidateData(strCformName) = True Then ' validated data
            ToArray(strCformName)
            If ParametersINI.UpdateData() = True Then
                MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onLogocmdOK_Click = True
            Else
                MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onLogocmdOK_Click = False
            End If
        Else
            onLogocmdOK_Click = False
        End If
    End Function
    ' *****************************************************************************

    Public Sub onMsgForm_Load()
        '\DESCRIPTION
        '	Handles the Form Load event for MessageForm
        '\ENDDESCRIPTION
        With ofrmCstmzMsg
            ' The three message fields are filled straight from their keys, with no enabling logic
            ' or validation at load.
            .txtMsgURL.Text = GetPrmtr("Message")
            .txtMsgHprlnk.Text = GetPrmtr("MessageLink")
            .txtMsgTxt.Text = GetPrmtr("AltMsgTxt")
        End With 'cstmz_msg
    End Sub
    ' *****************************************************************************

    Public Function onMsgOK_Click() As Boolean
        '\DESCRIPTION
        '	Handles the OK Button Click event on the MessageForm
        '\ENDDESCRIPTION
        Dim strCformName As String
        ' Same validate, collect and save sequence, keyed by the message form's name.
        strCformName = "frmCstmzMsg"
        If ValidateData(strCformName) = True Then
            ToArray(strCformName)
            If ParametersINI.UpdateData() = True Then
                MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onMsgOK_Click = True
            Else
                MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onMsgOK_Click = False
            End If
        Else
            onMsgOK_Click = False
        End If
    End Function


    ' *****************************************************************************
    Public Sub onLcnsForm_Load(ByVal ofrmCstmzLcns As LicenseForm)
        '\DESCRIPTION
        '	Handles the Form Load event for LicenseForm
        '\ENDDESCRIPTION
        With ofrmCstmzLcns
            ' Fills the form instance passed in, not a shared one.
            .txtCrprtnNm.Text = GetPrmtr("CSPName")
            .txtPrdctKy.Text = GetPrmtr("Key")
        End With 'cstmz_lcns
    End Sub

    ' *****************************************************************************
    Public Function onLcnsOK_Click() As Object
        '\DESCRIPTION
        '	Handles the OK Button Click event on the LicenseForm
        '\ENDDESCRIPTION

        Dim strCformName As String
        ' The return type is Object, yet the same True or False values are assigned as in the
        ' Boolean OK handlers.
        strCformName = "frmCstmzLcns"
        If ValidateData(strCformName) = True Then
            ToArray(strCformName)
            If ParametersINI.UpdateData() = True Then
                MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onLcnsOK_Click = True
            Else
                MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onLcnsOK_Click = False
            End If
        Else
            onLcnsOK_Click = False
        End If
    End Function

    ' *****************************************************************************
    Public Sub onCkUrlForm_Load()
        '\DESCRIPTION
        '	Handles the Form Load event for UrlForm
        '\ENDDESCRIPTION
        With ofrmCstmzUrl
            ' The stored integer is cast directly to CheckState, so any value from 0 to 2 is
            ' accepted as a checkbox state.
            .chkCookie.CheckState = CType(GetPrmtrInt("Use Cookies"), CheckState)
            .txtCkURL.Text = GetPrmtr("CstmztnFlNm")
        End With 'cstmz_url
    End Sub
    ''' <summary>
    ''' Same validate, collect and save sequence, keyed by the URL form's name.
    ''' </summary>
    Public Function onCkUrlOk_Click() As Boolean
        '\DESCRIPTION
        '	Handles the OK Button Click event on UrlForm
        '\ENDDESCRIPTION
        Dim strCformName As String
        strCformName = "frmCstmzUrl"
        If ValidateData(strCformName) = True Then
            ToArray(strCformName)
            If ParametersINI.UpdateData() = True Then
                MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onCkUrlOk_Click = True
            Else
                MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onCkUrlOk_Click = False
            End If
        Else
            onCkUrlOk_Click = False
        End If
    End Function

    Public Sub onCBchkSmAbv_Click()
        '\DESCRIPTION
        '	Handles the Click event on chkSmAbv on CommandBarForm
        '\ENDDESCRIPTION
        With ofrmCstmzCB
            ' Checking copies the OE location into the WE combo and locks it so the two stay
            ' equal; unchecking only unlocks it and keeps the copied text.
            If .chkSmAbv.CheckState = CheckState.Checked Then
                .cmbWELctn.Text = .cmbOELctn.Text
                .cmbWELctn.Enabled = False
            Else
                .cmbWELctn.Enabled = True
            End If
        End With
    End Sub

    ' *****************************************************************************
    Public Sub onSprtrTxtForm_Load()
        '\DESCRIPTION
        '	Handles the Form Load event for SeparatorTextForm
        '\ENDDESCRIPTION
        Dim SprtrTxt, OptnCptn, Lngge As String
        ' The three variables start empty before the GetPrmtr calls that receive values into them.
        SprtrTxt = String.Empty
        OptnCptn = String.Empty
        Lngge = String.Empty

        GetPrmtr("SeparatorTxt", SprtrTxt)
        GetPrmtr("OptnCptn", OptnCptn)
        GetPrmtr("Lngge", Lngge)
        ' The language value is reduced to its numeric part and turned back into text before it is
        ' converted to an index.
        Lngge = CStr(NumericOnly(Lngge))

        With ofrmCstmzST
            ' The number becomes the combo's selected index, so 0 selects the first entry; an
            ' index past the end of the list makes the assignment throw.
            .cmbLngge.SelectedIndex = CType(Lngge, Short)
            .txtSprtrTxt.Text = SprtrTxt
            .txtOptnCptn.Text = OptnCptn
            ' The language frame is hidden on every load, so the index set above is never shown to
            ' the user.
            .fraLngge.Visible = False
        End With
    End Sub
    ' *****************************************************************************

    Public Function onSprtrTxtOK_Click() As Object
        '\DESCRIPTION
        '	Handles the OK Button Click event SeparatorTextForm
        '\ENDDESCRIPTION
        Dim strCformName As String
        ' Same validate, collect and save sequence, keyed by the separator text form's name.
        strCformName = "frmCstmzST"
        If ValidateData(strCformName) = True Then
            ToArray(strCformName)
            If ParametersINI.UpdateData() = True Then
                MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onSprtrTxtOK_Click = True
            Else
                MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onSprtrTxtOK_Click = False
            End If
        Else
            onSprtrTxtOK_Click = False
        End If
    End Function
    ''' <summary>
    ''' Keeps rows 5 and 6, and rows 8 and 9, as opposing checkbox pairs in the clicked column;
    ''' clicks on rows 4 and 7 instead re-enable or disable the two rows beneath them.
    ''' </summary>
    Friend Sub ON_grdGroupLocations_CellContentClick(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer)
        'If the cell calling this sub is a checkbox update the check state of the other checkbox in 
        ' the next or previous row.
        With ofrmCstmzCB
            Select Case RowIndex
                Case 5, 8
                    ' EditedFormattedValue is read because the clicked cell's new state is not yet
                    ' committed to Value; for example, ticking row 5 in column 2 sets row 6 in
                    ' column 2 to 0.
                    .grdGroupLocations.Rows(RowIndex + 1).Cells(ColumnIndex).Value = If(.grdGroupLocations.Rows(RowIndex).Cells(ColumnIndex).EditedFormattedValue, 0, 1)
                Case 6, 9
                    ' The same rule in reverse: ticking row 6 or row 9 unticks the row above it in
                    ' that column.
                    .grdGroupLocations.Rows(RowIndex - 1).Cells(ColumnIndex).Value = If(.grdGroupLocations.Rows(RowIndex).Cells(ColumnIndex).EditedFormattedValue, 0, 1)
                Case 4, 7
                    ' Rows 4 and 7 are the tab rows whose checkboxes control the pairs below them.
                    EnableTabRows(RowIndex)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' For RowIndex 4 the checkbox in row 4 enables or disables rows 5 and 6, and for RowIndex 7 it
    ''' controls rows 8 and 9, which are the same pairs the click handler keeps opposite.
    ''' </summary>
    Friend Sub EnableTabRows(ByVal RowIndex As Integer)
        Dim TbCell, OpnEmlCell, OpnApntmntCell As DataGridViewCell
        Dim OpnApntmntRow, i, TbRow, OpnEmlRow As Integer
        TbRow = RowIndex
        OpnEmlRow = RowIndex + 1
        OpnApntmntRow = RowIndex + 2 'Enable/Disable Row
        With ofrmCstmzCB
            ' Column 0 is left alone, so only columns 1 to 3 follow the tab row's checkboxes.
            For i = 1 To 3
                TbCell = .grdGroupLocations.Rows(TbRow).Cells(i)
                OpnEmlCell = .grdGroupLocations.Rows(OpnEmlRow).Cells(i)
                OpnApntmntCell = .grdGroupLocations.Rows(OpnApntmntRow).Cells(i)
                ' Both cells in a column take the same enabled state, read from the tab row's
                ' edited value so the click just made counts.
                EnableCell(OpnEmlCell, CBool(TbCell.EditedFormattedValue))
                EnableCell(OpnApntmntCell, CBool(TbCell.EditedFormattedValue))
            Next
        End With
    End Sub
    Friend Sub onfrmPrpty_Load()
    End Sub
End Module
