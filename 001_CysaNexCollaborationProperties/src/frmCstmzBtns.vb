Partial Public Class frmCstmzBtns
    Inherits System.Windows.Forms.Form

    Public WithEvents txtCSPPrmtrLbl5 As System.Windows.Forms.TextBox
    Public WithEvents txtCSPPrmtrLbl4 As System.Windows.Forms.TextBox
    Public WithEvents txtCSPPrmtrLbl3 As System.Windows.Forms.TextBox
    Public WithEvents txtCSPPrmtrLbl2 As System.Windows.Forms.TextBox
    Public WithEvents txtCSPPrmtrLbl0 As System.Windows.Forms.TextBox
    Public WithEvents txtPrmtr1 As System.Windows.Forms.TextBox
    Public WithEvents txtPrmtr2 As System.Windows.Forms.TextBox
    Public WithEvents txtPrmtr3 As System.Windows.Forms.TextBox
    Public WithEvents txtPrmtr4 As System.Windows.Forms.TextBox
    Public WithEvents txtPrmtr5 As System.Windows.Forms.TextBox
    Public WithEvents txtPrmtr6 As System.Windows.Forms.TextBox
    Public WithEvents txtPrmtr7 As System.Windows.Forms.TextBox
    Public WithEvents txtPrmtr8 As System.Windows.Forms.TextBox
    Public WithEvents txtPrmtr9 As System.Windows.Forms.TextBox
    Public WithEvents txtPrmtr0 As System.Windows.Forms.TextBox
    Public WithEvents txtLst0 As System.Windows.Forms.TextBox
    Public WithEvents txtCSPLstLbl0 As System.Windows.Forms.TextBox
    Public WithEvents txtInstrctns As System.Windows.Forms.TextBox
    Public WithEvents txtFrmTtl As System.Windows.Forms.TextBox
    Public WithEvents _lblGnrc_5 As System.Windows.Forms.Label
    Public WithEvents lblFrmTtl As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnLst_1 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnLst_0 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_9 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_8 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_7 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_6 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_5 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_4 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_3 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_2 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_1 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_0 As System.Windows.Forms.Label
    Public WithEvents _lblGnrc_9 As System.Windows.Forms.Label
    Public WithEvents _lblGnrc_7 As System.Windows.Forms.Label
    Public WithEvents _lblGnrc_2 As System.Windows.Forms.Label
    Public WithEvents _lblGnrc_13 As System.Windows.Forms.Label
    Public WithEvents _lblGnrc_15 As System.Windows.Forms.Label
    Public WithEvents cmdStUp As System.Windows.Forms.Button
    Public WithEvents cmdWlcm As System.Windows.Forms.Button
    Public WithEvents chkRnStUp As System.Windows.Forms.CheckBox
    Public WithEvents _lblGnrc_3 As System.Windows.Forms.Label
    Public WithEvents frmCspBtnID As System.Windows.Forms.GroupBox
    Public WithEvents txtCspBtnID As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label

    ''' <summary>
    ''' All setup of the form's controls is done by onBtnsForm_Load, which is given this form
    ''' instance so it can reach the controls declared above.
    ''' </summary>
    Private Sub frmCstmzBtns_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        onBtnsForm_Load(Me)   'load the form

    End Sub
    Private Sub txtPrtcpntCd_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPrtcpntCd.TextChanged

    End Sub
    ''' <summary>
    ''' The index 0 or 1 tells the shared routine which of the two link check boxes was clicked, so
    ''' both boxes share one handler body.
    ''' </summary>
    Private Sub chkTHAdUrl0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTHAdUrl0.Click

        onChkTHAdURL_Click(Me, 0)   'check the link box

    End Sub
    Private Sub FinePrintCheckBox0_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FinePrintCheckBox0.CheckStateChanged

        onChkFnPrnt_Click(0, Me)   'preview the fine print

    End Sub
    Private Sub FinePrintCheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FinePrintCheckBox1.CheckStateChanged

        onChkFnPrnt_Click(1, Me)   'preview the fine print

    End Sub
    Private Sub chkTHAdUrl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTHAdUrl1.Click

        onChkTHAdURL_Click(Me, 1)   'check the link box

    End Sub
    ''' <summary>
    ''' The form closes only when onBtnsOK_Click returns True; when it returns False, the form stays
    ''' open with the user's entries intact so they can be corrected.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If onBtnsOK_Click(Me) Then Me.Close()  'go through all the controls on the form and set the parameters and if successful close the form

    End Sub
    ''' <summary>
    ''' Cancel closes the form without calling onBtnsOK_Click, so nothing typed in the form is
    ''' applied.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()  'close the form

    End Sub
    ''' <summary>
    ''' CheckedChanged fires for the radio button being unchecked as well as for the one being
    ''' checked, so the Checked test makes on_rdo_CheckedChanged run once per switch, with the newly
    ''' chosen type code. The codes are 0 for text hyperlink, 1 schedule, 2 web dialogs, 3
    ''' provider-defined and 4 setup, passed as Short literals.
    ''' </summary>
    Private Sub rdoTextHyperlink_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoTextHyperlink.CheckedChanged

        If Me.rdoTextHyperlink.Checked Then on_rdo_CheckedChanged(0S, Me)  'set up the form based on which type of custom button they want

    End Sub
    Private Sub rdoSchedule_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSchedule.CheckedChanged

        If Me.rdoSchedule.Checked Then on_rdo_CheckedChanged(1S, Me)  'set up the form based on which type of custom button they want

    End Sub
    Private Sub rdoWebDialogs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoWebDialogs.CheckedChanged

        If Me.rdoWebDialogs.Checked Then on_rdo_CheckedChanged(2S, Me)  'set up the form based on which type of custom button they want

    End Sub
    Private Sub rdoCSPDefined_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCSPDefined.CheckedChanged

        If Me.rdoCSPDefined.Checked Then on_rdo_CheckedChanged(3S, Me)  'set up the form based on which type of custom button they want

    End Sub
    Private Sub rdoSetup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSetup.CheckedChanged

        If Me.rdoSetup.Checked Then on_rdo_CheckedChanged(4S, Me)  'set up the form based on which type of custom button they want

    End Sub
    ''' <summary>
    ''' The panel's Top is the negative of the scroll value. For example, a value of 120 sets Top to
    ''' -120, so the panel moves up 120 pixels and its content from 120 pixels down is what shows in
    ''' the window.
    ''' </summary>
    Private Sub VScroll1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll

        PctrInr.Top = -VScroll1.Value 'position so you can see the proper part of the form

    End Sub
    ''' <summary>
    ''' The warning appears before HndlStUpBtn_Click runs, so the user sees it every time, whether
    ''' or not anything was changed.
    ''' </summary>
    Private Sub cmdStUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStUp.Click

        MsgBox("NOTE: If you made changes to the Setup form you must save them before they will be displayed.", MsgBoxStyle.Exclamation)
        HndlStUpBtn_Click()     'handle the set up button click

    End Sub
    ''' <summary>
    ''' The WlcmTxt parameter holds the box's unsaved text only while ShwWlcm runs. It is written
    ''' only when the text differs, but it is always set back to the value read before the preview,
    ''' so previewing never stores the edited text.
    ''' </summary>
    Private Sub cmdWlcm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWlcm.Click

        'show the welcome form using the current welcome text

        Dim oldWelcomeMsg As String = Parameters.GetPrmtr("WlcmTxt")   'save the old welcome text

        'if it is not already equal set this one in as the welcome text

        If oldWelcomeMsg <> Me.txtWlcm.Text Then Parameters.SetPrmtr("WlcmTxt", Me.txtWlcm.Text)

        ShwWlcm()  'show the welcome form

        Parameters.SetPrmtr("WlcmTxt", oldWelcomeMsg)   'reset this as the welcome message

    End Sub
    ''' <summary>
    ''' All handling of the Advanced button is done by onCmdAdvncd_Click; unlike the load and OK
    ''' routines, it is not given the form.
    ''' </summary>
    Private Sub cmdAdvncd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdvncd.Click

        onCmdAdvncd_Click() 'handle the click of the Advanced button

    End Sub
    ''' <summary>
    ''' Enter puts CR LF into a multi-line box, as Windows does (Mono puts a bare LF), so that
    ''' saving turns every typed line break into "#NewLine#".
    ''' </summary>
    Private Sub MultiLine_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSchdlTxt.KeyPress, txtTHTxt0.KeyPress, txtTHTxt1.KeyPress, txtLst0.KeyPress, txtLst1.KeyPress, txtInstrctns.KeyPress, txtWlcm.KeyPress

        If e.KeyChar = vbCr Then e.Handled = True : CType(sender, TextBox).SelectedText = vbCrLf

    End Sub
End Class
