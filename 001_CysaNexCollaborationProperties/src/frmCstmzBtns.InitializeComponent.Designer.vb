Partial Class frmCstmzBtns
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.frmTyp = New System.Windows.Forms.GroupBox
        Me.chkSlctTyp = New System.Windows.Forms.CheckBox
        Me.rdoWebDialogs = New System.Windows.Forms.RadioButton
        Me.rdoSetup = New System.Windows.Forms.RadioButton
        Me.rdoCSPDefined = New System.Windows.Forms.RadioButton
        Me.rdoSchedule = New System.Windows.Forms.RadioButton
        Me.rdoTextHyperlink = New System.Windows.Forms.RadioButton
        Me.frmAprnc = New System.Windows.Forms.GroupBox
        Me.txtTltp = New System.Windows.Forms.TextBox
        Me.txtCptn = New System.Windows.Forms.TextBox
        Me.GenericLabel16 = New System.Windows.Forms.Label
        Me.GenericLabel17 = New System.Windows.Forms.Label
        Me.chkEdtCptnTltp = New System.Windows.Forms.CheckBox
        Me.frmLctn = New System.Windows.Forms.GroupBox
        Me.txtLctn = New System.Windows.Forms.TextBox
        Me.lblLctn = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmdAdvncd = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.grpTextHyperlink1 = New System.Windows.Forms.GroupBox
        Me.lblURLExmplL1 = New System.Windows.Forms.Label
        Me.txtTHURL0 = New System.Windows.Forms.TextBox
        Me.lblTHUrl0 = New System.Windows.Forms.Label
        Me.chkTHAdUrl0 = New System.Windows.Forms.CheckBox
        Me.txtTHTxt0 = New System.Windows.Forms.TextBox
        Me.GenericLabel0 = New System.Windows.Forms.Label
        Me.FinePrintCheckBox0 = New System.Windows.Forms.CheckBox
        Me.BelowLogoCheckBox0 = New System.Windows.Forms.CheckBox
        Me.frmSchdlTxt = New System.Windows.Forms.GroupBox
        Me.ScheduleDurationLabel2 = New System.Windows.Forms.Label
        Me.ScheduleDurationLabel1 = New System.Windows.Forms.Label
        Me._lblSchdlNt_0 = New System.Windows.Forms.Label
        Me._lblSchdlStrtDt_0 = New System.Windows.Forms.Label
        Me._lblSchdlEndDt_0 = New System.Windows.Forms.Label
        Me._lblSchdlStrtTm_0 = New System.Windows.Forms.Label
        Me._lblSchdlEndTm_0 = New System.Windows.Forms.Label
        Me.ScheduleDurationLabel0 = New System.Windows.Forms.Label
        Me._lblSchdlExmpl_0 = New System.Windows.Forms.Label
        Me.txtSchdlTxt = New System.Windows.Forms.TextBox
        Me.GenericLabel12 = New System.Windows.Forms.Label
        Me.grpBtnGrps = New System.Windows.Forms.GroupBox
        Me.GroupCheckBox3 = New System.Windows.Forms.CheckBox
        Me.GroupCheckBox2 = New System.Windows.Forms.CheckBox
        Me.GroupCheckBox1 = New System.Windows.Forms.CheckBox
        Me.grpBtnStyle = New System.Windows.Forms.GroupBox
        Me.optStyleAdmin = New System.Windows.Forms.RadioButton
        Me.optStyleStndrd = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.frmWD = New System.Windows.Forms.GroupBox
        Me.txtPrtcpntCd = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpTextHyperlink2 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTHURL1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkTHAdUrl1 = New System.Windows.Forms.CheckBox
        Me.txtTHTxt1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.FinePrintCheckBox1 = New System.Windows.Forms.CheckBox
        Me.BelowLogoCheckBox1 = New System.Windows.Forms.CheckBox
        Me.grpWlcmStUp = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.frmGrphcs = New System.Windows.Forms.GroupBox
        Me.GenericLabel8 = New System.Windows.Forms.Label
        Me.lblGrphcDrctry = New System.Windows.Forms.Label
        Me.GenericLabel14 = New System.Windows.Forms.Label
        Me.VScroll1 = New System.Windows.Forms.VScrollBar
        Me.PctrOutr = New System.Windows.Forms.Panel
        Me.PctrInr = New System.Windows.Forms.Panel
        Me.txtWlcm = New System.Windows.Forms.TextBox
        Me.txtLst1 = New System.Windows.Forms.TextBox
        Me.txtCSPLstLbl1 = New System.Windows.Forms.TextBox
        Me.txtCSPPrmtrLbl1 = New System.Windows.Forms.TextBox
        Me.txtCSPPrmtrLbl9 = New System.Windows.Forms.TextBox
        Me.txtCSPPrmtrLbl8 = New System.Windows.Forms.TextBox
        Me.txtCSPPrmtrLbl7 = New System.Windows.Forms.TextBox
        Me.txtCSPPrmtrLbl6 = New System.Windows.Forms.TextBox
        Me.txtCSPPrmtrLbl5 = New System.Windows.Forms.TextBox
        Me.txtCSPPrmtrLbl4 = New System.Windows.Forms.TextBox
        Me.txtCSPPrmtrLbl3 = New System.Windows.Forms.TextBox
        Me.txtCSPPrmtrLbl2 = New System.Windows.Forms.TextBox
        Me.txtCSPPrmtrLbl0 = New System.Windows.Forms.TextBox
        Me.txtPrmtr1 = New System.Windows.Forms.TextBox
        Me.txtPrmtr2 = New System.Windows.Forms.TextBox
        Me.txtPrmtr3 = New System.Windows.Forms.TextBox
        Me.txtPrmtr4 = New System.Windows.Forms.TextBox
        Me.txtPrmtr5 = New System.Windows.Forms.TextBox
        Me.txtPrmtr6 = New System.Windows.Forms.TextBox
        Me.txtPrmtr7 = New System.Windows.Forms.TextBox
        Me.txtPrmtr8 = New System.Windows.Forms.TextBox
        Me.txtPrmtr9 = New System.Windows.Forms.TextBox
        Me.txtPrmtr0 = New System.Windows.Forms.TextBox
        Me.txtLst0 = New System.Windows.Forms.TextBox
        Me.txtCSPLstLbl0 = New System.Windows.Forms.TextBox
        Me.txtInstrctns = New System.Windows.Forms.TextBox
        Me.txtFrmTtl = New System.Windows.Forms.TextBox
        Me._lblGnrc_5 = New System.Windows.Forms.Label
        Me.lblFrmTtl = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me._lblSbstnLst_1 = New System.Windows.Forms.Label
        Me._lblSbstnLst_0 = New System.Windows.Forms.Label
        Me._lblSbstnVrbl_9 = New System.Windows.Forms.Label
        Me._lblSbstnVrbl_8 = New System.Windows.Forms.Label
        Me._lblSbstnVrbl_7 = New System.Windows.Forms.Label
        Me._lblSbstnVrbl_6 = New System.Windows.Forms.Label
        Me._lblSbstnVrbl_5 = New System.Windows.Forms.Label
        Me._lblSbstnVrbl_4 = New System.Windows.Forms.Label
        Me._lblSbstnVrbl_3 = New System.Windows.Forms.Label
        Me._lblSbstnVrbl_2 = New System.Windows.Forms.Label
        Me._lblSbstnVrbl_1 = New System.Windows.Forms.Label
        Me._lblSbstnVrbl_0 = New System.Windows.Forms.Label
        Me._lblGnrc_9 = New System.Windows.Forms.Label
        Me._lblGnrc_7 = New System.Windows.Forms.Label
        Me._lblGnrc_2 = New System.Windows.Forms.Label
        Me._lblGnrc_13 = New System.Windows.Forms.Label
        Me._lblGnrc_15 = New System.Windows.Forms.Label
        Me.cmdStUp = New System.Windows.Forms.Button
        Me.cmdWlcm = New System.Windows.Forms.Button
        Me.chkRnStUp = New System.Windows.Forms.CheckBox
        Me._lblGnrc_3 = New System.Windows.Forms.Label
        Me.frmCspBtnID = New System.Windows.Forms.GroupBox
        Me.txtCspBtnID = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.frmTyp.SuspendLayout()
        Me.frmAprnc.SuspendLayout()
        Me.frmLctn.SuspendLayout()
        Me.grpTextHyperlink1.SuspendLayout()
        Me.frmSchdlTxt.SuspendLayout()
        Me.grpBtnGrps.SuspendLayout()
        Me.grpBtnStyle.SuspendLayout()
        Me.frmWD.SuspendLayout()
        Me.grpTextHyperlink2.SuspendLayout()
        Me.grpWlcmStUp.SuspendLayout()
        Me.frmGrphcs.SuspendLayout()
        Me.PctrOutr.SuspendLayout()
        Me.PctrInr.SuspendLayout()
        Me.frmCspBtnID.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmTyp
        '
        Me.frmTyp.Controls.Add(Me.chkSlctTyp)
        Me.frmTyp.Controls.Add(Me.rdoWebDialogs)
        Me.frmTyp.Controls.Add(Me.rdoSetup)
        Me.frmTyp.Controls.Add(Me.rdoCSPDefined)
        Me.frmTyp.Controls.Add(Me.rdoSchedule)
        Me.frmTyp.Controls.Add(Me.rdoTextHyperlink)
        Me.frmTyp.Location = New System.Drawing.Point(401, 2)
        Me.frmTyp.Name = "frmTyp"
        Me.frmTyp.Padding = New System.Windows.Forms.Padding(0)
        Me.frmTyp.Size = New System.Drawing.Size(354, 103)
        Me.frmTyp.TabIndex = 0
        Me.frmTyp.TabStop = False
        Me.frmTyp.Text = "Button Type  "
        '
        'chkSlctTyp
        '
        Me.chkSlctTyp.Location = New System.Drawing.Point(141, 14)
        Me.chkSlctTyp.Name = "chkSlctTyp"
        Me.chkSlctTyp.Size = New System.Drawing.Size(206, 48)
        Me.chkSlctTyp.TabIndex = 5
        Me.chkSlctTyp.Text = "Check to let users change the Type, Group, and Style of this Button (except the C" & _
            "SP and Setup types)."
        Me.chkSlctTyp.UseVisualStyleBackColor = True
        '
        'rdoWebDialogs
        '
        Me.rdoWebDialogs.AutoSize = True
        Me.rdoWebDialogs.Location = New System.Drawing.Point(3, 83)
        Me.rdoWebDialogs.Name = "rdoWebDialogs"
        Me.rdoWebDialogs.Size = New System.Drawing.Size(213, 17)
        Me.rdoWebDialogs.TabIndex = 4
        Me.rdoWebDialogs.TabStop = True
        Me.rdoWebDialogs.Tag = "2"
        Me.rdoWebDialogs.Text = "WebDialogs One Time Participant Code"
        Me.rdoWebDialogs.UseVisualStyleBackColor = True
        '
        'rdoSetup
        '
        Me.rdoSetup.AutoSize = True
        Me.rdoSetup.Location = New System.Drawing.Point(3, 65)
        Me.rdoSetup.Name = "rdoSetup"
        Me.rdoSetup.Size = New System.Drawing.Size(53, 17)
        Me.rdoSetup.TabIndex = 3
        Me.rdoSetup.TabStop = True
        Me.rdoSetup.Tag = "4"
        Me.rdoSetup.Text = "Setup"
        Me.rdoSetup.UseVisualStyleBackColor = True
        '
        'rdoCSPDefined
        '
        Me.rdoCSPDefined.AutoSize = True
        Me.rdoCSPDefined.Location = New System.Drawing.Point(3, 47)
        Me.rdoCSPDefined.Name = "rdoCSPDefined"
        Me.rdoCSPDefined.Size = New System.Drawing.Size(86, 17)
        Me.rdoCSPDefined.TabIndex = 2
        Me.rdoCSPDefined.TabStop = True
        Me.rdoCSPDefined.Tag = "3"
        Me.rdoCSPDefined.Text = "CSP Defined"
        Me.rdoCSPDefined.UseVisualStyleBackColor = True
        '
        'rdoSchedule
        '
        Me.rdoSchedule.AutoSize = True
        Me.rdoSchedule.Location = New System.Drawing.Point(3, 29)
        Me.rdoSchedule.Name = "rdoSchedule"
        Me.rdoSchedule.Size = New System.Drawing.Size(70, 17)
        Me.rdoSchedule.TabIndex = 1
        Me.rdoSchedule.TabStop = True
        Me.rdoSchedule.Tag = "1"
        Me.rdoSchedule.Text = "Schedule"
        Me.rdoSchedule.UseVisualStyleBackColor = True
        '
        'rdoTextHyperlink
        '
        Me.rdoTextHyperlink.AutoSize = True
        Me.rdoTextHyperlink.Location = New System.Drawing.Point(3, 11)
        Me.rdoTextHyperlink.Name = "rdoTextHyperlink"
        Me.rdoTextHyperlink.Size = New System.Drawing.Size(101, 17)
        Me.rdoTextHyperlink.TabIndex = 0
        Me.rdoTextHyperlink.TabStop = True
        Me.rdoTextHyperlink.Tag = "0"
        Me.rdoTextHyperlink.Text = "Text / Hyperlink"
        Me.rdoTextHyperlink.UseVisualStyleBackColor = True
        '
        'frmAprnc
        '
        Me.frmAprnc.Controls.Add(Me.txtTltp)
        Me.frmAprnc.Controls.Add(Me.txtCptn)
        Me.frmAprnc.Controls.Add(Me.GenericLabel16)
        Me.frmAprnc.Controls.Add(Me.GenericLabel17)
        Me.frmAprnc.Controls.Add(Me.chkEdtCptnTltp)
        Me.frmAprnc.Location = New System.Drawing.Point(2, 2)
        Me.frmAprnc.Name = "frmAprnc"
        Me.frmAprnc.Padding = New System.Windows.Forms.Padding(0)
        Me.frmAprnc.Size = New System.Drawing.Size(393, 91)
        Me.frmAprnc.TabIndex = 1
        Me.frmAprnc.TabStop = False
        Me.frmAprnc.Text = "Button Text  "
        '
        'txtTltp
        '
        Me.txtTltp.AcceptsReturn = True
        Me.txtTltp.BackColor = System.Drawing.SystemColors.Window
        Me.txtTltp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTltp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTltp.Location = New System.Drawing.Point(63, 62)
        Me.txtTltp.MaxLength = 0
        Me.txtTltp.Name = "txtTltp"
        Me.txtTltp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTltp.Size = New System.Drawing.Size(324, 20)
        Me.txtTltp.TabIndex = 139
        Me.txtTltp.Text = "txtTltp"
        '
        'txtCptn
        '
        Me.txtCptn.AcceptsReturn = True
        Me.txtCptn.BackColor = System.Drawing.SystemColors.Window
        Me.txtCptn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCptn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCptn.Location = New System.Drawing.Point(63, 36)
        Me.txtCptn.MaxLength = 0
        Me.txtCptn.Name = "txtCptn"
        Me.txtCptn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCptn.Size = New System.Drawing.Size(324, 20)
        Me.txtCptn.TabIndex = 138
        Me.txtCptn.Text = "txtCptn"
        '
        'GenericLabel16
        '
        Me.GenericLabel16.AutoSize = True
        Me.GenericLabel16.BackColor = System.Drawing.SystemColors.Control
        Me.GenericLabel16.Cursor = System.Windows.Forms.Cursors.Default
        Me.GenericLabel16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GenericLabel16.Location = New System.Drawing.Point(11, 58)
        Me.GenericLabel16.Name = "GenericLabel16"
        Me.GenericLabel16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GenericLabel16.Size = New System.Drawing.Size(39, 13)
        Me.GenericLabel16.TabIndex = 137
        Me.GenericLabel16.Text = "Tooltip"
        Me.GenericLabel16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GenericLabel17
        '
        Me.GenericLabel17.AutoSize = True
        Me.GenericLabel17.BackColor = System.Drawing.SystemColors.Control
        Me.GenericLabel17.Cursor = System.Windows.Forms.Cursors.Default
        Me.GenericLabel17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GenericLabel17.Location = New System.Drawing.Point(11, 36)
        Me.GenericLabel17.Name = "GenericLabel17"
        Me.GenericLabel17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GenericLabel17.Size = New System.Drawing.Size(43, 13)
        Me.GenericLabel17.TabIndex = 136
        Me.GenericLabel17.Text = "Caption"
        Me.GenericLabel17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkEdtCptnTltp
        '
        Me.chkEdtCptnTltp.AutoSize = True
        Me.chkEdtCptnTltp.BackColor = System.Drawing.SystemColors.Control
        Me.chkEdtCptnTltp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEdtCptnTltp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEdtCptnTltp.Location = New System.Drawing.Point(3, 16)
        Me.chkEdtCptnTltp.Name = "chkEdtCptnTltp"
        Me.chkEdtCptnTltp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEdtCptnTltp.Size = New System.Drawing.Size(278, 17)
        Me.chkEdtCptnTltp.TabIndex = 135
        Me.chkEdtCptnTltp.Text = "Check to let users edit this buttons caption and tooltip"
        Me.chkEdtCptnTltp.UseVisualStyleBackColor = False
        '
        'frmLctn
        '
        Me.frmLctn.BackColor = System.Drawing.SystemColors.Control
        Me.frmLctn.Controls.Add(Me.txtLctn)
        Me.frmLctn.Controls.Add(Me.lblLctn)
        Me.frmLctn.Controls.Add(Me.Label12)
        Me.frmLctn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmLctn.Location = New System.Drawing.Point(2, 94)
        Me.frmLctn.Name = "frmLctn"
        Me.frmLctn.Padding = New System.Windows.Forms.Padding(0)
        Me.frmLctn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmLctn.Size = New System.Drawing.Size(393, 57)
        Me.frmLctn.TabIndex = 95
        Me.frmLctn.TabStop = False
        Me.frmLctn.Text = "Location Text for Appointment Form"
        '
        'txtLctn
        '
        Me.txtLctn.AcceptsReturn = True
        Me.txtLctn.BackColor = System.Drawing.SystemColors.Window
        Me.txtLctn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLctn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLctn.Location = New System.Drawing.Point(56, 16)
        Me.txtLctn.MaxLength = 0
        Me.txtLctn.Name = "txtLctn"
        Me.txtLctn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLctn.Size = New System.Drawing.Size(333, 20)
        Me.txtLctn.TabIndex = 25
        '
        'lblLctn
        '
        Me.lblLctn.AutoSize = True
        Me.lblLctn.BackColor = System.Drawing.SystemColors.Control
        Me.lblLctn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLctn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLctn.Location = New System.Drawing.Point(52, 36)
        Me.lblLctn.Name = "lblLctn"
        Me.lblLctn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLctn.Size = New System.Drawing.Size(299, 13)
        Me.lblLctn.TabIndex = 92
        Me.lblLctn.Text = "(meeting room, teleconference numbers, web URL, passcode)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(12, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(28, 13)
        Me.Label12.TabIndex = 91
        Me.Label12.Text = "Text"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdAdvncd
        '
        Me.cmdAdvncd.Location = New System.Drawing.Point(678, 711)
        Me.cmdAdvncd.Name = "cmdAdvncd"
        Me.cmdAdvncd.Size = New System.Drawing.Size(75, 23)
        Me.cmdAdvncd.TabIndex = 100
        Me.cmdAdvncd.Text = "Advanced"
        Me.cmdAdvncd.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(597, 711)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 101
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(516, 711)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 102
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'grpTextHyperlink1
        '
        Me.grpTextHyperlink1.Controls.Add(Me.lblURLExmplL1)
        Me.grpTextHyperlink1.Controls.Add(Me.txtTHURL0)
        Me.grpTextHyperlink1.Controls.Add(Me.lblTHUrl0)
        Me.grpTextHyperlink1.Controls.Add(Me.chkTHAdUrl0)
        Me.grpTextHyperlink1.Controls.Add(Me.txtTHTxt0)
        Me.grpTextHyperlink1.Controls.Add(Me.GenericLabel0)
        Me.grpTextHyperlink1.Controls.Add(Me.FinePrintCheckBox0)
        Me.grpTextHyperlink1.Controls.Add(Me.BelowLogoCheckBox0)
        Me.grpTextHyperlink1.Location = New System.Drawing.Point(2, 269)
        Me.grpTextHyperlink1.Name = "grpTextHyperlink1"
        Me.grpTextHyperlink1.Size = New System.Drawing.Size(753, 217)
        Me.grpTextHyperlink1.TabIndex = 103
        Me.grpTextHyperlink1.TabStop = False
        Me.grpTextHyperlink1.Text = "Text / Hyperlink 1  "
        '
        'lblURLExmplL1
        '
        Me.lblURLExmplL1.AutoSize = True
        Me.lblURLExmplL1.BackColor = System.Drawing.SystemColors.Control
        Me.lblURLExmplL1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblURLExmplL1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblURLExmplL1.Location = New System.Drawing.Point(115, 197)
        Me.lblURLExmplL1.Name = "lblURLExmplL1"
        Me.lblURLExmplL1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblURLExmplL1.Size = New System.Drawing.Size(167, 13)
        Me.lblURLExmplL1.TabIndex = 66
        Me.lblURLExmplL1.Text = "(http://www.mydomainname.com)"
        '
        'txtTHURL0
        '
        Me.txtTHURL0.AcceptsReturn = True
        Me.txtTHURL0.BackColor = System.Drawing.SystemColors.Window
        Me.txtTHURL0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTHURL0.Enabled = False
        Me.txtTHURL0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTHURL0.Location = New System.Drawing.Point(113, 177)
        Me.txtTHURL0.MaxLength = 0
        Me.txtTHURL0.Name = "txtTHURL0"
        Me.txtTHURL0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTHURL0.Size = New System.Drawing.Size(633, 20)
        Me.txtTHURL0.TabIndex = 65
        '
        'lblTHUrl0
        '
        Me.lblTHUrl0.AutoSize = True
        Me.lblTHUrl0.BackColor = System.Drawing.SystemColors.Control
        Me.lblTHUrl0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTHUrl0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTHUrl0.Location = New System.Drawing.Point(33, 180)
        Me.lblTHUrl0.Name = "lblTHUrl0"
        Me.lblTHUrl0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTHUrl0.Size = New System.Drawing.Size(70, 13)
        Me.lblTHUrl0.TabIndex = 64
        Me.lblTHUrl0.Text = "URL Address"
        Me.lblTHUrl0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkTHAdUrl0
        '
        Me.chkTHAdUrl0.AutoSize = True
        Me.chkTHAdUrl0.BackColor = System.Drawing.SystemColors.Control
        Me.chkTHAdUrl0.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTHAdUrl0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTHAdUrl0.Location = New System.Drawing.Point(36, 159)
        Me.chkTHAdUrl0.Name = "chkTHAdUrl0"
        Me.chkTHAdUrl0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTHAdUrl0.Size = New System.Drawing.Size(225, 17)
        Me.chkTHAdUrl0.TabIndex = 63
        Me.chkTHAdUrl0.Text = "Create a Hyperlink using the selected text."
        Me.chkTHAdUrl0.UseVisualStyleBackColor = False
        '
        'txtTHTxt0
        '
        Me.txtTHTxt0.AcceptsReturn = True
        Me.txtTHTxt0.BackColor = System.Drawing.SystemColors.Window
        Me.txtTHTxt0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTHTxt0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTHTxt0.HideSelection = False
        Me.txtTHTxt0.Location = New System.Drawing.Point(36, 40)
        Me.txtTHTxt0.MaxLength = 0
        Me.txtTHTxt0.Multiline = True
        Me.txtTHTxt0.Name = "txtTHTxt0"
        Me.txtTHTxt0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTHTxt0.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTHTxt0.Size = New System.Drawing.Size(705, 115)
        Me.txtTHTxt0.TabIndex = 62
        '
        'GenericLabel0
        '
        Me.GenericLabel0.AutoSize = True
        Me.GenericLabel0.BackColor = System.Drawing.SystemColors.Control
        Me.GenericLabel0.Cursor = System.Windows.Forms.Cursors.Default
        Me.GenericLabel0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GenericLabel0.Location = New System.Drawing.Point(6, 41)
        Me.GenericLabel0.Name = "GenericLabel0"
        Me.GenericLabel0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GenericLabel0.Size = New System.Drawing.Size(28, 13)
        Me.GenericLabel0.TabIndex = 61
        Me.GenericLabel0.Text = "Text"
        Me.GenericLabel0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FinePrintCheckBox0
        '
        Me.FinePrintCheckBox0.AutoSize = True
        Me.FinePrintCheckBox0.BackColor = System.Drawing.SystemColors.Control
        Me.FinePrintCheckBox0.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinePrintCheckBox0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinePrintCheckBox0.Location = New System.Drawing.Point(182, 17)
        Me.FinePrintCheckBox0.Name = "FinePrintCheckBox0"
        Me.FinePrintCheckBox0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinePrintCheckBox0.Size = New System.Drawing.Size(116, 17)
        Me.FinePrintCheckBox0.TabIndex = 42
        Me.FinePrintCheckBox0.Text = "Use Fine Print (8pt)"
        Me.FinePrintCheckBox0.UseVisualStyleBackColor = False
        '
        'BelowLogoCheckBox0
        '
        Me.BelowLogoCheckBox0.AutoSize = True
        Me.BelowLogoCheckBox0.BackColor = System.Drawing.SystemColors.Control
        Me.BelowLogoCheckBox0.Cursor = System.Windows.Forms.Cursors.Default
        Me.BelowLogoCheckBox0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BelowLogoCheckBox0.Location = New System.Drawing.Point(36, 17)
        Me.BelowLogoCheckBox0.Name = "BelowLogoCheckBox0"
        Me.BelowLogoCheckBox0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BelowLogoCheckBox0.Size = New System.Drawing.Size(140, 17)
        Me.BelowLogoCheckBox0.TabIndex = 32
        Me.BelowLogoCheckBox0.Text = "Position Below the Logo"
        Me.BelowLogoCheckBox0.UseVisualStyleBackColor = False
        '
        'frmSchdlTxt
        '
        Me.frmSchdlTxt.Controls.Add(Me.ScheduleDurationLabel2)
        Me.frmSchdlTxt.Controls.Add(Me.ScheduleDurationLabel1)
        Me.frmSchdlTxt.Controls.Add(Me._lblSchdlNt_0)
        Me.frmSchdlTxt.Controls.Add(Me._lblSchdlStrtDt_0)
        Me.frmSchdlTxt.Controls.Add(Me._lblSchdlEndDt_0)
        Me.frmSchdlTxt.Controls.Add(Me._lblSchdlStrtTm_0)
        Me.frmSchdlTxt.Controls.Add(Me._lblSchdlEndTm_0)
        Me.frmSchdlTxt.Controls.Add(Me.ScheduleDurationLabel0)
        Me.frmSchdlTxt.Controls.Add(Me._lblSchdlExmpl_0)
        Me.frmSchdlTxt.Controls.Add(Me.txtSchdlTxt)
        Me.frmSchdlTxt.Controls.Add(Me.GenericLabel12)
        Me.frmSchdlTxt.Location = New System.Drawing.Point(578, 258)
        Me.frmSchdlTxt.Name = "frmSchdlTxt"
        Me.frmSchdlTxt.Size = New System.Drawing.Size(750, 415)
        Me.frmSchdlTxt.TabIndex = 143
        Me.frmSchdlTxt.TabStop = False
        Me.frmSchdlTxt.Text = "Schedule Text  "
        '
        'ScheduleDurationLabel2
        '
        Me.ScheduleDurationLabel2.AutoSize = True
        Me.ScheduleDurationLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ScheduleDurationLabel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ScheduleDurationLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ScheduleDurationLabel2.Location = New System.Drawing.Point(91, 332)
        Me.ScheduleDurationLabel2.Name = "ScheduleDurationLabel2"
        Me.ScheduleDurationLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScheduleDurationLabel2.Size = New System.Drawing.Size(243, 13)
        Me.ScheduleDurationLabel2.TabIndex = 91
        Me.ScheduleDurationLabel2.Text = "#Location# - Location from the Schedule Window"
        '
        'ScheduleDurationLabel1
        '
        Me.ScheduleDurationLabel1.AutoSize = True
        Me.ScheduleDurationLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ScheduleDurationLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ScheduleDurationLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ScheduleDurationLabel1.Location = New System.Drawing.Point(91, 392)
        Me.ScheduleDurationLabel1.Name = "ScheduleDurationLabel1"
        Me.ScheduleDurationLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScheduleDurationLabel1.Size = New System.Drawing.Size(298, 13)
        Me.ScheduleDurationLabel1.TabIndex = 90
        Me.ScheduleDurationLabel1.Text = "#TimeZone# - Time Zone from System Time Zone Information"
        '
        '_lblSchdlNt_0
        '
        Me._lblSchdlNt_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblSchdlNt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSchdlNt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSchdlNt_0.Location = New System.Drawing.Point(15, 288)
        Me._lblSchdlNt_0.Name = "_lblSchdlNt_0"
        Me._lblSchdlNt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSchdlNt_0.Size = New System.Drawing.Size(65, 33)
        Me._lblSchdlNt_0.TabIndex = 89
        Me._lblSchdlNt_0.Text = "Date Time Variables:"
        Me._lblSchdlNt_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblSchdlStrtDt_0
        '
        Me._lblSchdlStrtDt_0.AutoSize = True
        Me._lblSchdlStrtDt_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblSchdlStrtDt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSchdlStrtDt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSchdlStrtDt_0.Location = New System.Drawing.Point(91, 352)
        Me._lblSchdlStrtDt_0.Name = "_lblSchdlStrtDt_0"
        Me._lblSchdlStrtDt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSchdlStrtDt_0.Size = New System.Drawing.Size(254, 13)
        Me._lblSchdlStrtDt_0.TabIndex = 88
        Me._lblSchdlStrtDt_0.Text = "#StartDate# - Start Date from the Schedule Window"
        '
        '_lblSchdlEndDt_0
        '
        Me._lblSchdlEndDt_0.AutoSize = True
        Me._lblSchdlEndDt_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblSchdlEndDt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSchdlEndDt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSchdlEndDt_0.Location = New System.Drawing.Point(91, 289)
        Me._lblSchdlEndDt_0.Name = "_lblSchdlEndDt_0"
        Me._lblSchdlEndDt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSchdlEndDt_0.Size = New System.Drawing.Size(248, 13)
        Me._lblSchdlEndDt_0.TabIndex = 87
        Me._lblSchdlEndDt_0.Text = "#EndDate# - End Date from the Schedule Window"
        '
        '_lblSchdlStrtTm_0
        '
        Me._lblSchdlStrtTm_0.AutoSize = True
        Me._lblSchdlStrtTm_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblSchdlStrtTm_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSchdlStrtTm_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSchdlStrtTm_0.Location = New System.Drawing.Point(91, 372)
        Me._lblSchdlStrtTm_0.Name = "_lblSchdlStrtTm_0"
        Me._lblSchdlStrtTm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSchdlStrtTm_0.Size = New System.Drawing.Size(254, 13)
        Me._lblSchdlStrtTm_0.TabIndex = 86
        Me._lblSchdlStrtTm_0.Text = "#StartTime# - Start Time from the Schedule Window"
        '
        '_lblSchdlEndTm_0
        '
        Me._lblSchdlEndTm_0.AutoSize = True
        Me._lblSchdlEndTm_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblSchdlEndTm_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSchdlEndTm_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSchdlEndTm_0.Location = New System.Drawing.Point(91, 312)
        Me._lblSchdlEndTm_0.Name = "_lblSchdlEndTm_0"
        Me._lblSchdlEndTm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSchdlEndTm_0.Size = New System.Drawing.Size(248, 13)
        Me._lblSchdlEndTm_0.TabIndex = 85
        Me._lblSchdlEndTm_0.Text = "#EndTime# - End Time from the Schedule Window"
        '
        'ScheduleDurationLabel0
        '
        Me.ScheduleDurationLabel0.AutoSize = True
        Me.ScheduleDurationLabel0.BackColor = System.Drawing.SystemColors.Control
        Me.ScheduleDurationLabel0.Cursor = System.Windows.Forms.Cursors.Default
        Me.ScheduleDurationLabel0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ScheduleDurationLabel0.Location = New System.Drawing.Point(91, 269)
        Me.ScheduleDurationLabel0.Name = "ScheduleDurationLabel0"
        Me.ScheduleDurationLabel0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScheduleDurationLabel0.Size = New System.Drawing.Size(293, 13)
        Me.ScheduleDurationLabel0.TabIndex = 84
        Me.ScheduleDurationLabel0.Text = "#Duration# - Duration calculated from the Schedule Window"
        '
        '_lblSchdlExmpl_0
        '
        Me._lblSchdlExmpl_0.AutoSize = True
        Me._lblSchdlExmpl_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblSchdlExmpl_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSchdlExmpl_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSchdlExmpl_0.Location = New System.Drawing.Point(35, 248)
        Me._lblSchdlExmpl_0.Name = "_lblSchdlExmpl_0"
        Me._lblSchdlExmpl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSchdlExmpl_0.Size = New System.Drawing.Size(320, 13)
        Me._lblSchdlExmpl_0.TabIndex = 83
        Me._lblSchdlExmpl_0.Text = "(Example: The Conference Starts on: #StartDate# at #StartTime#)"
        '
        'txtSchdlTxt
        '
        Me.txtSchdlTxt.AcceptsReturn = True
        Me.txtSchdlTxt.BackColor = System.Drawing.SystemColors.Window
        Me.txtSchdlTxt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSchdlTxt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSchdlTxt.HideSelection = False
        Me.txtSchdlTxt.Location = New System.Drawing.Point(38, 16)
        Me.txtSchdlTxt.MaxLength = 0
        Me.txtSchdlTxt.Multiline = True
        Me.txtSchdlTxt.Name = "txtSchdlTxt"
        Me.txtSchdlTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSchdlTxt.Size = New System.Drawing.Size(705, 225)
        Me.txtSchdlTxt.TabIndex = 74
        '
        'GenericLabel12
        '
        Me.GenericLabel12.AutoSize = True
        Me.GenericLabel12.BackColor = System.Drawing.SystemColors.Control
        Me.GenericLabel12.Cursor = System.Windows.Forms.Cursors.Default
        Me.GenericLabel12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GenericLabel12.Location = New System.Drawing.Point(4, 16)
        Me.GenericLabel12.Name = "GenericLabel12"
        Me.GenericLabel12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GenericLabel12.Size = New System.Drawing.Size(28, 13)
        Me.GenericLabel12.TabIndex = 73
        Me.GenericLabel12.Text = "Text"
        Me.GenericLabel12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpBtnGrps
        '
        Me.grpBtnGrps.Controls.Add(Me.GroupCheckBox3)
        Me.grpBtnGrps.Controls.Add(Me.GroupCheckBox2)
        Me.grpBtnGrps.Controls.Add(Me.GroupCheckBox1)
        Me.grpBtnGrps.Location = New System.Drawing.Point(2, 165)
        Me.grpBtnGrps.Name = "grpBtnGrps"
        Me.grpBtnGrps.Size = New System.Drawing.Size(109, 94)
        Me.grpBtnGrps.TabIndex = 141
        Me.grpBtnGrps.TabStop = False
        Me.grpBtnGrps.Text = "Button Groups"
        '
        'GroupCheckBox3
        '
        Me.GroupCheckBox3.AutoSize = True
        Me.GroupCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupCheckBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupCheckBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupCheckBox3.Location = New System.Drawing.Point(6, 65)
        Me.GroupCheckBox3.Name = "GroupCheckBox3"
        Me.GroupCheckBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupCheckBox3.Size = New System.Drawing.Size(98, 17)
        Me.GroupCheckBox3.TabIndex = 133
        Me.GroupCheckBox3.Text = "Add to Group 3"
        Me.GroupCheckBox3.UseVisualStyleBackColor = False
        '
        'GroupCheckBox2
        '
        Me.GroupCheckBox2.AutoSize = True
        Me.GroupCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupCheckBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupCheckBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupCheckBox2.Location = New System.Drawing.Point(6, 42)
        Me.GroupCheckBox2.Name = "GroupCheckBox2"
        Me.GroupCheckBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupCheckBox2.Size = New System.Drawing.Size(98, 17)
        Me.GroupCheckBox2.TabIndex = 129
        Me.GroupCheckBox2.Text = "Add to Group 2"
        Me.GroupCheckBox2.UseVisualStyleBackColor = False
        '
        'GroupCheckBox1
        '
        Me.GroupCheckBox1.AutoSize = True
        Me.GroupCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupCheckBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupCheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupCheckBox1.Location = New System.Drawing.Point(6, 19)
        Me.GroupCheckBox1.Name = "GroupCheckBox1"
        Me.GroupCheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupCheckBox1.Size = New System.Drawing.Size(98, 17)
        Me.GroupCheckBox1.TabIndex = 128
        Me.GroupCheckBox1.Text = "Add to Group 1"
        Me.GroupCheckBox1.UseVisualStyleBackColor = False
        '
        'grpBtnStyle
        '
        Me.grpBtnStyle.Controls.Add(Me.optStyleAdmin)
        Me.grpBtnStyle.Controls.Add(Me.optStyleStndrd)
        Me.grpBtnStyle.Controls.Add(Me.Label4)
        Me.grpBtnStyle.Location = New System.Drawing.Point(117, 165)
        Me.grpBtnStyle.Name = "grpBtnStyle"
        Me.grpBtnStyle.Size = New System.Drawing.Size(278, 94)
        Me.grpBtnStyle.TabIndex = 142
        Me.grpBtnStyle.TabStop = False
        Me.grpBtnStyle.Text = "Button Style  "
        '
        'optStyleAdmin
        '
        Me.optStyleAdmin.AutoSize = True
        Me.optStyleAdmin.Location = New System.Drawing.Point(6, 69)
        Me.optStyleAdmin.Name = "optStyleAdmin"
        Me.optStyleAdmin.Size = New System.Drawing.Size(119, 17)
        Me.optStyleAdmin.TabIndex = 5
        Me.optStyleAdmin.TabStop = True
        Me.optStyleAdmin.Text = "Administrator Button"
        Me.optStyleAdmin.UseVisualStyleBackColor = True
        '
        'optStyleStndrd
        '
        Me.optStyleStndrd.AutoSize = True
        Me.optStyleStndrd.Location = New System.Drawing.Point(6, 46)
        Me.optStyleStndrd.Name = "optStyleStndrd"
        Me.optStyleStndrd.Size = New System.Drawing.Size(102, 17)
        Me.optStyleStndrd.TabIndex = 4
        Me.optStyleStndrd.TabStop = True
        Me.optStyleStndrd.Text = "Standard Button"
        Me.optStyleStndrd.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(4, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(274, 27)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "There can only be one administrator button. Selecting Administrator will reset al" & _
            "l other buttons to Standard."
        '
        'frmWD
        '
        Me.frmWD.Controls.Add(Me.txtPrtcpntCd)
        Me.frmWD.Controls.Add(Me.Label3)
        Me.frmWD.Controls.Add(Me.Label2)
        Me.frmWD.Controls.Add(Me.Label1)
        Me.frmWD.Location = New System.Drawing.Point(404, 107)
        Me.frmWD.Name = "frmWD"
        Me.frmWD.Size = New System.Drawing.Size(351, 57)
        Me.frmWD.TabIndex = 144
        Me.frmWD.TabStop = False
        Me.frmWD.Text = "WebDialogs"
        '
        'txtPrtcpntCd
        '
        Me.txtPrtcpntCd.Location = New System.Drawing.Point(97, 13)
        Me.txtPrtcpntCd.Name = "txtPrtcpntCd"
        Me.txtPrtcpntCd.Size = New System.Drawing.Size(242, 20)
        Me.txtPrtcpntCd.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(141, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "#ParticipantCode#"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Participant Code Variable:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Participant Code:"
        '
        'grpTextHyperlink2
        '
        Me.grpTextHyperlink2.Controls.Add(Me.Label7)
        Me.grpTextHyperlink2.Controls.Add(Me.txtTHURL1)
        Me.grpTextHyperlink2.Controls.Add(Me.Label6)
        Me.grpTextHyperlink2.Controls.Add(Me.chkTHAdUrl1)
        Me.grpTextHyperlink2.Controls.Add(Me.txtTHTxt1)
        Me.grpTextHyperlink2.Controls.Add(Me.Label5)
        Me.grpTextHyperlink2.Controls.Add(Me.FinePrintCheckBox1)
        Me.grpTextHyperlink2.Controls.Add(Me.BelowLogoCheckBox1)
        Me.grpTextHyperlink2.Location = New System.Drawing.Point(2, 488)
        Me.grpTextHyperlink2.Name = "grpTextHyperlink2"
        Me.grpTextHyperlink2.Size = New System.Drawing.Size(753, 217)
        Me.grpTextHyperlink2.TabIndex = 145
        Me.grpTextHyperlink2.TabStop = False
        Me.grpTextHyperlink2.Text = "Text / Hyperlink 2  "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(115, 197)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(167, 13)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "(http://www.mydomainname.com)"
        '
        'txtTHURL1
        '
        Me.txtTHURL1.AcceptsReturn = True
        Me.txtTHURL1.BackColor = System.Drawing.SystemColors.Window
        Me.txtTHURL1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTHURL1.Enabled = False
        Me.txtTHURL1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTHURL1.Location = New System.Drawing.Point(113, 177)
        Me.txtTHURL1.MaxLength = 0
        Me.txtTHURL1.Name = "txtTHURL1"
        Me.txtTHURL1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTHURL1.Size = New System.Drawing.Size(633, 20)
        Me.txtTHURL1.TabIndex = 66
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(33, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "URL Address"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkTHAdUrl1
        '
        Me.chkTHAdUrl1.AutoSize = True
        Me.chkTHAdUrl1.BackColor = System.Drawing.SystemColors.Control
        Me.chkTHAdUrl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTHAdUrl1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTHAdUrl1.Location = New System.Drawing.Point(36, 159)
        Me.chkTHAdUrl1.Name = "chkTHAdUrl1"
        Me.chkTHAdUrl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTHAdUrl1.Size = New System.Drawing.Size(225, 17)
        Me.chkTHAdUrl1.TabIndex = 64
        Me.chkTHAdUrl1.Text = "Create a Hyperlink using the selected text."
        Me.chkTHAdUrl1.UseVisualStyleBackColor = False
        '
        'txtTHTxt1
        '
        Me.txtTHTxt1.AcceptsReturn = True
        Me.txtTHTxt1.BackColor = System.Drawing.SystemColors.Window
        Me.txtTHTxt1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTHTxt1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTHTxt1.HideSelection = False
        Me.txtTHTxt1.Location = New System.Drawing.Point(36, 40)
        Me.txtTHTxt1.MaxLength = 0
        Me.txtTHTxt1.Multiline = True
        Me.txtTHTxt1.Name = "txtTHTxt1"
        Me.txtTHTxt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTHTxt1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTHTxt1.Size = New System.Drawing.Size(705, 115)
        Me.txtTHTxt1.TabIndex = 63
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "Text"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FinePrintCheckBox1
        '
        Me.FinePrintCheckBox1.AutoSize = True
        Me.FinePrintCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me.FinePrintCheckBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinePrintCheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinePrintCheckBox1.Location = New System.Drawing.Point(182, 19)
        Me.FinePrintCheckBox1.Name = "FinePrintCheckBox1"
        Me.FinePrintCheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinePrintCheckBox1.Size = New System.Drawing.Size(116, 17)
        Me.FinePrintCheckBox1.TabIndex = 43
        Me.FinePrintCheckBox1.Text = "Use Fine Print (8pt)"
        Me.FinePrintCheckBox1.UseVisualStyleBackColor = False
        '
        'BelowLogoCheckBox1
        '
        Me.BelowLogoCheckBox1.AutoSize = True
        Me.BelowLogoCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me.BelowLogoCheckBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.BelowLogoCheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BelowLogoCheckBox1.Location = New System.Drawing.Point(36, 19)
        Me.BelowLogoCheckBox1.Name = "BelowLogoCheckBox1"
        Me.BelowLogoCheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BelowLogoCheckBox1.Size = New System.Drawing.Size(140, 17)
        Me.BelowLogoCheckBox1.TabIndex = 33
        Me.BelowLogoCheckBox1.Text = "Position Below the Logo"
        Me.BelowLogoCheckBox1.UseVisualStyleBackColor = False
        '
        'grpWlcmStUp
        '
        Me.grpWlcmStUp.BackColor = System.Drawing.SystemColors.Control
        Me.grpWlcmStUp.Controls.Add(Me.Label8)
        Me.grpWlcmStUp.Controls.Add(Me.frmGrphcs)
        Me.grpWlcmStUp.Controls.Add(Me.VScroll1)
        Me.grpWlcmStUp.Controls.Add(Me.PctrOutr)
        Me.grpWlcmStUp.Controls.Add(Me.cmdStUp)
        Me.grpWlcmStUp.Controls.Add(Me.cmdWlcm)
        Me.grpWlcmStUp.Controls.Add(Me.chkRnStUp)
        Me.grpWlcmStUp.Controls.Add(Me._lblGnrc_3)
        Me.grpWlcmStUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grpWlcmStUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpWlcmStUp.Location = New System.Drawing.Point(796, 12)
        Me.grpWlcmStUp.Name = "grpWlcmStUp"
        Me.grpWlcmStUp.Padding = New System.Windows.Forms.Padding(0)
        Me.grpWlcmStUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpWlcmStUp.Size = New System.Drawing.Size(767, 460)
        Me.grpWlcmStUp.TabIndex = 146
        Me.grpWlcmStUp.TabStop = False
        Me.grpWlcmStUp.Text = "Welcome / Setup Form  "
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(555, 357)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(209, 43)
        Me.Label8.TabIndex = 123
        Me.Label8.Text = "You must save this button before selecting the Show Welcome or Show Setup Form bu" & _
            "ttons:"
        '
        'frmGrphcs
        '
        Me.frmGrphcs.BackColor = System.Drawing.SystemColors.Control
        Me.frmGrphcs.Controls.Add(Me.GenericLabel8)
        Me.frmGrphcs.Controls.Add(Me.lblGrphcDrctry)
        Me.frmGrphcs.Controls.Add(Me.GenericLabel14)
        Me.frmGrphcs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmGrphcs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmGrphcs.Location = New System.Drawing.Point(551, 92)
        Me.frmGrphcs.Name = "frmGrphcs"
        Me.frmGrphcs.Padding = New System.Windows.Forms.Padding(0)
        Me.frmGrphcs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmGrphcs.Size = New System.Drawing.Size(209, 262)
        Me.frmGrphcs.TabIndex = 122
        Me.frmGrphcs.TabStop = False
        Me.frmGrphcs.Text = "Graphics  "
        '
        'GenericLabel8
        '
        Me.GenericLabel8.BackColor = System.Drawing.Color.Transparent
        Me.GenericLabel8.Cursor = System.Windows.Forms.Cursors.Default
        Me.GenericLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GenericLabel8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GenericLabel8.Location = New System.Drawing.Point(4, 101)
        Me.GenericLabel8.Name = "GenericLabel8"
        Me.GenericLabel8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GenericLabel8.Size = New System.Drawing.Size(202, 85)
        Me.GenericLabel8.TabIndex = 125
        Me.GenericLabel8.Text = "An icon is displayed on the Welcome and Setup forms. The file name must be ca32x32" & _
            "x256.ico. This must be a 32x32 pixel icon with 256 color depth."
        '
        'lblGrphcDrctry
        '
        Me.lblGrphcDrctry.BackColor = System.Drawing.SystemColors.Control
        Me.lblGrphcDrctry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGrphcDrctry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrphcDrctry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGrphcDrctry.Location = New System.Drawing.Point(4, 186)
        Me.lblGrphcDrctry.Name = "lblGrphcDrctry"
        Me.lblGrphcDrctry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGrphcDrctry.Size = New System.Drawing.Size(193, 67)
        Me.lblGrphcDrctry.TabIndex = 124
        Me.lblGrphcDrctry.Text = "Graphics files must be located in "
        '
        'GenericLabel14
        '
        Me.GenericLabel14.BackColor = System.Drawing.SystemColors.Control
        Me.GenericLabel14.Cursor = System.Windows.Forms.Cursors.Default
        Me.GenericLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GenericLabel14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GenericLabel14.Location = New System.Drawing.Point(4, 16)
        Me.GenericLabel14.Name = "GenericLabel14"
        Me.GenericLabel14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GenericLabel14.Size = New System.Drawing.Size(197, 87)
        Me.GenericLabel14.TabIndex = 123
        Me.GenericLabel14.Text = "A Banner Graphic is displayed on the Welcome and Setup forms. The file name must " & _
            "be ca499x58.bmp If you do not supply a banner the space will be white."
        '
        'VScroll1
        '
        Me.VScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.VScroll1.LargeChange = 1000
        Me.VScroll1.Location = New System.Drawing.Point(527, 32)
        Me.VScroll1.Maximum = 20999
        Me.VScroll1.Name = "VScroll1"
        Me.VScroll1.Size = New System.Drawing.Size(21, 402)
        Me.VScroll1.SmallChange = 100
        Me.VScroll1.TabIndex = 101
        Me.VScroll1.TabStop = True
        '
        'PctrOutr
        '
        Me.PctrOutr.BackColor = System.Drawing.SystemColors.Control
        Me.PctrOutr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PctrOutr.Controls.Add(Me.PctrInr)
        Me.PctrOutr.Cursor = System.Windows.Forms.Cursors.Default
        Me.PctrOutr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PctrOutr.Location = New System.Drawing.Point(0, 32)
        Me.PctrOutr.Name = "PctrOutr"
        Me.PctrOutr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PctrOutr.Size = New System.Drawing.Size(529, 401)
        Me.PctrOutr.TabIndex = 99
        Me.PctrOutr.TabStop = True
        '
        'PctrInr
        '
        Me.PctrInr.BackColor = System.Drawing.SystemColors.Control
        Me.PctrInr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PctrInr.Controls.Add(Me.txtWlcm)
        Me.PctrInr.Controls.Add(Me.txtLst1)
        Me.PctrInr.Controls.Add(Me.txtCSPLstLbl1)
        Me.PctrInr.Controls.Add(Me.txtCSPPrmtrLbl1)
        Me.PctrInr.Controls.Add(Me.txtCSPPrmtrLbl9)
        Me.PctrInr.Controls.Add(Me.txtCSPPrmtrLbl8)
        Me.PctrInr.Controls.Add(Me.txtCSPPrmtrLbl7)
        Me.PctrInr.Controls.Add(Me.txtCSPPrmtrLbl6)
        Me.PctrInr.Controls.Add(Me.txtCSPPrmtrLbl5)
        Me.PctrInr.Controls.Add(Me.txtCSPPrmtrLbl4)
        Me.PctrInr.Controls.Add(Me.txtCSPPrmtrLbl3)
        Me.PctrInr.Controls.Add(Me.txtCSPPrmtrLbl2)
        Me.PctrInr.Controls.Add(Me.txtCSPPrmtrLbl0)
        Me.PctrInr.Controls.Add(Me.txtPrmtr1)
        Me.PctrInr.Controls.Add(Me.txtPrmtr2)
        Me.PctrInr.Controls.Add(Me.txtPrmtr3)
        Me.PctrInr.Controls.Add(Me.txtPrmtr4)
        Me.PctrInr.Controls.Add(Me.txtPrmtr5)
        Me.PctrInr.Controls.Add(Me.txtPrmtr6)
        Me.PctrInr.Controls.Add(Me.txtPrmtr7)
        Me.PctrInr.Controls.Add(Me.txtPrmtr8)
        Me.PctrInr.Controls.Add(Me.txtPrmtr9)
        Me.PctrInr.Controls.Add(Me.txtPrmtr0)
        Me.PctrInr.Controls.Add(Me.txtLst0)
        Me.PctrInr.Controls.Add(Me.txtCSPLstLbl0)
        Me.PctrInr.Controls.Add(Me.txtInstrctns)
        Me.PctrInr.Controls.Add(Me.txtFrmTtl)
        Me.PctrInr.Controls.Add(Me._lblGnrc_5)
        Me.PctrInr.Controls.Add(Me.lblFrmTtl)
        Me.PctrInr.Controls.Add(Me.Label15)
        Me.PctrInr.Controls.Add(Me._lblSbstnLst_1)
        Me.PctrInr.Controls.Add(Me._lblSbstnLst_0)
        Me.PctrInr.Controls.Add(Me._lblSbstnVrbl_9)
        Me.PctrInr.Controls.Add(Me._lblSbstnVrbl_8)
        Me.PctrInr.Controls.Add(Me._lblSbstnVrbl_7)
        Me.PctrInr.Controls.Add(Me._lblSbstnVrbl_6)
        Me.PctrInr.Controls.Add(Me._lblSbstnVrbl_5)
        Me.PctrInr.Controls.Add(Me._lblSbstnVrbl_4)
        Me.PctrInr.Controls.Add(Me._lblSbstnVrbl_3)
        Me.PctrInr.Controls.Add(Me._lblSbstnVrbl_2)
        Me.PctrInr.Controls.Add(Me._lblSbstnVrbl_1)
        Me.PctrInr.Controls.Add(Me._lblSbstnVrbl_0)
        Me.PctrInr.Controls.Add(Me._lblGnrc_9)
        Me.PctrInr.Controls.Add(Me._lblGnrc_7)
        Me.PctrInr.Controls.Add(Me._lblGnrc_2)
        Me.PctrInr.Controls.Add(Me._lblGnrc_13)
        Me.PctrInr.Controls.Add(Me._lblGnrc_15)
        Me.PctrInr.Cursor = System.Windows.Forms.Cursors.Default
        Me.PctrInr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PctrInr.Location = New System.Drawing.Point(0, -2)
        Me.PctrInr.Name = "PctrInr"
        Me.PctrInr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PctrInr.Size = New System.Drawing.Size(522, 1336)
        Me.PctrInr.TabIndex = 100
        Me.PctrInr.TabStop = True
        '
        'txtWlcm
        '
        Me.txtWlcm.AcceptsReturn = True
        Me.txtWlcm.BackColor = System.Drawing.SystemColors.Window
        Me.txtWlcm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWlcm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtWlcm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWlcm.Location = New System.Drawing.Point(4, 44)
        Me.txtWlcm.MaxLength = 0
        Me.txtWlcm.Multiline = True
        Me.txtWlcm.Name = "txtWlcm"
        Me.txtWlcm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWlcm.Size = New System.Drawing.Size(429, 121)
        Me.txtWlcm.TabIndex = 11
        Me.txtWlcm.Text = "Leave this field blank to skp the Welcome form" & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & "Welcome to the Collaboration Add-in Setup Wizard. " & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & "Add mu" & _
            "ltiple lines." & ChrW(13) & ChrW(10)
        '
        'txtLst1
        '
        Me.txtLst1.AcceptsReturn = True
        Me.txtLst1.BackColor = System.Drawing.SystemColors.Window
        Me.txtLst1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLst1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLst1.Location = New System.Drawing.Point(180, 588)
        Me.txtLst1.MaxLength = 0
        Me.txtLst1.Multiline = True
        Me.txtLst1.Name = "txtLst1"
        Me.txtLst1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLst1.Size = New System.Drawing.Size(257, 85)
        Me.txtLst1.TabIndex = 36
        '
        'txtCSPLstLbl1
        '
        Me.txtCSPLstLbl1.AcceptsReturn = True
        Me.txtCSPLstLbl1.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSPLstLbl1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSPLstLbl1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSPLstLbl1.Location = New System.Drawing.Point(4, 588)
        Me.txtCSPLstLbl1.MaxLength = 0
        Me.txtCSPLstLbl1.Name = "txtCSPLstLbl1"
        Me.txtCSPLstLbl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSPLstLbl1.Size = New System.Drawing.Size(173, 20)
        Me.txtCSPLstLbl1.TabIndex = 40
        Me.txtCSPLstLbl1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSPPrmtrLbl1
        '
        Me.txtCSPPrmtrLbl1.AcceptsReturn = True
        Me.txtCSPPrmtrLbl1.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSPPrmtrLbl1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSPPrmtrLbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtCSPPrmtrLbl1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSPPrmtrLbl1.Location = New System.Drawing.Point(4, 300)
        Me.txtCSPPrmtrLbl1.MaxLength = 0
        Me.txtCSPPrmtrLbl1.Name = "txtCSPPrmtrLbl1"
        Me.txtCSPPrmtrLbl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSPPrmtrLbl1.Size = New System.Drawing.Size(173, 20)
        Me.txtCSPPrmtrLbl1.TabIndex = 15
        Me.txtCSPPrmtrLbl1.Text = "Participant Code:"
        Me.txtCSPPrmtrLbl1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSPPrmtrLbl9
        '
        Me.txtCSPPrmtrLbl9.AcceptsReturn = True
        Me.txtCSPPrmtrLbl9.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSPPrmtrLbl9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSPPrmtrLbl9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSPPrmtrLbl9.Location = New System.Drawing.Point(4, 460)
        Me.txtCSPPrmtrLbl9.MaxLength = 0
        Me.txtCSPPrmtrLbl9.Name = "txtCSPPrmtrLbl9"
        Me.txtCSPPrmtrLbl9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSPPrmtrLbl9.Size = New System.Drawing.Size(173, 20)
        Me.txtCSPPrmtrLbl9.TabIndex = 44
        Me.txtCSPPrmtrLbl9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSPPrmtrLbl8
        '
        Me.txtCSPPrmtrLbl8.AcceptsReturn = True
        Me.txtCSPPrmtrLbl8.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSPPrmtrLbl8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSPPrmtrLbl8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSPPrmtrLbl8.Location = New System.Drawing.Point(4, 440)
        Me.txtCSPPrmtrLbl8.MaxLength = 0
        Me.txtCSPPrmtrLbl8.Name = "txtCSPPrmtrLbl8"
        Me.txtCSPPrmtrLbl8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSPPrmtrLbl8.Size = New System.Drawing.Size(173, 20)
        Me.txtCSPPrmtrLbl8.TabIndex = 42
        Me.txtCSPPrmtrLbl8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSPPrmtrLbl7
        '
        Me.txtCSPPrmtrLbl7.AcceptsReturn = True
        Me.txtCSPPrmtrLbl7.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSPPrmtrLbl7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSPPrmtrLbl7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSPPrmtrLbl7.Location = New System.Drawing.Point(4, 420)
        Me.txtCSPPrmtrLbl7.MaxLength = 0
        Me.txtCSPPrmtrLbl7.Name = "txtCSPPrmtrLbl7"
        Me.txtCSPPrmtrLbl7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSPPrmtrLbl7.Size = New System.Drawing.Size(173, 20)
        Me.txtCSPPrmtrLbl7.TabIndex = 35
        Me.txtCSPPrmtrLbl7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSPPrmtrLbl6
        '
        Me.txtCSPPrmtrLbl6.AcceptsReturn = True
        Me.txtCSPPrmtrLbl6.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSPPrmtrLbl6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSPPrmtrLbl6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSPPrmtrLbl6.Location = New System.Drawing.Point(4, 400)
        Me.txtCSPPrmtrLbl6.MaxLength = 0
        Me.txtCSPPrmtrLbl6.Name = "txtCSPPrmtrLbl6"
        Me.txtCSPPrmtrLbl6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSPPrmtrLbl6.Size = New System.Drawing.Size(173, 20)
        Me.txtCSPPrmtrLbl6.TabIndex = 29
        Me.txtCSPPrmtrLbl6.Text = "12345678901234567890123"
        Me.txtCSPPrmtrLbl6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSPPrmtrLbl5
        '
        Me.txtCSPPrmtrLbl5.AcceptsReturn = True
        Me.txtCSPPrmtrLbl5.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSPPrmtrLbl5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSPPrmtrLbl5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSPPrmtrLbl5.Location = New System.Drawing.Point(4, 380)
        Me.txtCSPPrmtrLbl5.MaxLength = 0
        Me.txtCSPPrmtrLbl5.Name = "txtCSPPrmtrLbl5"
        Me.txtCSPPrmtrLbl5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSPPrmtrLbl5.Size = New System.Drawing.Size(173, 20)
        Me.txtCSPPrmtrLbl5.TabIndex = 26
        Me.txtCSPPrmtrLbl5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSPPrmtrLbl4
        '
        Me.txtCSPPrmtrLbl4.AcceptsReturn = True
        Me.txtCSPPrmtrLbl4.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSPPrmtrLbl4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSPPrmtrLbl4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSPPrmtrLbl4.Location = New System.Drawing.Point(4, 360)
        Me.txtCSPPrmtrLbl4.MaxLength = 0
        Me.txtCSPPrmtrLbl4.Name = "txtCSPPrmtrLbl4"
        Me.txtCSPPrmtrLbl4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSPPrmtrLbl4.Size = New System.Drawing.Size(173, 20)
        Me.txtCSPPrmtrLbl4.TabIndex = 23
        Me.txtCSPPrmtrLbl4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSPPrmtrLbl3
        '
        Me.txtCSPPrmtrLbl3.AcceptsReturn = True
        Me.txtCSPPrmtrLbl3.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSPPrmtrLbl3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSPPrmtrLbl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtCSPPrmtrLbl3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSPPrmtrLbl3.Location = New System.Drawing.Point(4, 340)
        Me.txtCSPPrmtrLbl3.MaxLength = 0
        Me.txtCSPPrmtrLbl3.Name = "txtCSPPrmtrLbl3"
        Me.txtCSPPrmtrLbl3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSPPrmtrLbl3.Size = New System.Drawing.Size(173, 20)
        Me.txtCSPPrmtrLbl3.TabIndex = 19
        Me.txtCSPPrmtrLbl3.Text = "International Dial-in Number:"
        Me.txtCSPPrmtrLbl3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSPPrmtrLbl2
        '
        Me.txtCSPPrmtrLbl2.AcceptsReturn = True
        Me.txtCSPPrmtrLbl2.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSPPrmtrLbl2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSPPrmtrLbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtCSPPrmtrLbl2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSPPrmtrLbl2.Location = New System.Drawing.Point(4, 320)
        Me.txtCSPPrmtrLbl2.MaxLength = 0
        Me.txtCSPPrmtrLbl2.Name = "txtCSPPrmtrLbl2"
        Me.txtCSPPrmtrLbl2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSPPrmtrLbl2.Size = New System.Drawing.Size(173, 20)
        Me.txtCSPPrmtrLbl2.TabIndex = 17
        Me.txtCSPPrmtrLbl2.Text = "Toll Free Dial-in Number:"
        Me.txtCSPPrmtrLbl2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCSPPrmtrLbl0
        '
        Me.txtCSPPrmtrLbl0.AcceptsReturn = True
        Me.txtCSPPrmtrLbl0.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSPPrmtrLbl0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSPPrmtrLbl0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtCSPPrmtrLbl0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSPPrmtrLbl0.Location = New System.Drawing.Point(4, 280)
        Me.txtCSPPrmtrLbl0.MaxLength = 0
        Me.txtCSPPrmtrLbl0.Name = "txtCSPPrmtrLbl0"
        Me.txtCSPPrmtrLbl0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSPPrmtrLbl0.Size = New System.Drawing.Size(173, 20)
        Me.txtCSPPrmtrLbl0.TabIndex = 13
        Me.txtCSPPrmtrLbl0.Text = "Host Code:"
        Me.txtCSPPrmtrLbl0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrmtr1
        '
        Me.txtPrmtr1.AcceptsReturn = True
        Me.txtPrmtr1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrmtr1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrmtr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPrmtr1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrmtr1.Location = New System.Drawing.Point(180, 300)
        Me.txtPrmtr1.MaxLength = 0
        Me.txtPrmtr1.Name = "txtPrmtr1"
        Me.txtPrmtr1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrmtr1.Size = New System.Drawing.Size(257, 20)
        Me.txtPrmtr1.TabIndex = 16
        '
        'txtPrmtr2
        '
        Me.txtPrmtr2.AcceptsReturn = True
        Me.txtPrmtr2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrmtr2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrmtr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPrmtr2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrmtr2.Location = New System.Drawing.Point(180, 320)
        Me.txtPrmtr2.MaxLength = 0
        Me.txtPrmtr2.Name = "txtPrmtr2"
        Me.txtPrmtr2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrmtr2.Size = New System.Drawing.Size(257, 20)
        Me.txtPrmtr2.TabIndex = 18
        Me.txtPrmtr2.Text = "800-555-5555"
        '
        'txtPrmtr3
        '
        Me.txtPrmtr3.AcceptsReturn = True
        Me.txtPrmtr3.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrmtr3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrmtr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPrmtr3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrmtr3.Location = New System.Drawing.Point(180, 340)
        Me.txtPrmtr3.MaxLength = 0
        Me.txtPrmtr3.Name = "txtPrmtr3"
        Me.txtPrmtr3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrmtr3.Size = New System.Drawing.Size(257, 20)
        Me.txtPrmtr3.TabIndex = 20
        Me.txtPrmtr3.Text = "001-555-555-5555"
        '
        'txtPrmtr4
        '
        Me.txtPrmtr4.AcceptsReturn = True
        Me.txtPrmtr4.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrmtr4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrmtr4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrmtr4.Location = New System.Drawing.Point(180, 360)
        Me.txtPrmtr4.MaxLength = 0
        Me.txtPrmtr4.Name = "txtPrmtr4"
        Me.txtPrmtr4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrmtr4.Size = New System.Drawing.Size(257, 20)
        Me.txtPrmtr4.TabIndex = 22
        '
        'txtPrmtr5
        '
        Me.txtPrmtr5.AcceptsReturn = True
        Me.txtPrmtr5.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrmtr5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrmtr5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrmtr5.Location = New System.Drawing.Point(180, 380)
        Me.txtPrmtr5.MaxLength = 0
        Me.txtPrmtr5.Name = "txtPrmtr5"
        Me.txtPrmtr5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrmtr5.Size = New System.Drawing.Size(257, 20)
        Me.txtPrmtr5.TabIndex = 24
        '
        'txtPrmtr6
        '
        Me.txtPrmtr6.AcceptsReturn = True
        Me.txtPrmtr6.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrmtr6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrmtr6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrmtr6.Location = New System.Drawing.Point(180, 400)
        Me.txtPrmtr6.MaxLength = 0
        Me.txtPrmtr6.Name = "txtPrmtr6"
        Me.txtPrmtr6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrmtr6.Size = New System.Drawing.Size(257, 20)
        Me.txtPrmtr6.TabIndex = 45
        '
        'txtPrmtr7
        '
        Me.txtPrmtr7.AcceptsReturn = True
        Me.txtPrmtr7.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrmtr7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrmtr7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrmtr7.Location = New System.Drawing.Point(180, 420)
        Me.txtPrmtr7.MaxLength = 0
        Me.txtPrmtr7.Name = "txtPrmtr7"
        Me.txtPrmtr7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrmtr7.Size = New System.Drawing.Size(257, 20)
        Me.txtPrmtr7.TabIndex = 28
        '
        'txtPrmtr8
        '
        Me.txtPrmtr8.AcceptsReturn = True
        Me.txtPrmtr8.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrmtr8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrmtr8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrmtr8.Location = New System.Drawing.Point(180, 440)
        Me.txtPrmtr8.MaxLength = 0
        Me.txtPrmtr8.Name = "txtPrmtr8"
        Me.txtPrmtr8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrmtr8.Size = New System.Drawing.Size(257, 20)
        Me.txtPrmtr8.TabIndex = 30
        '
        'txtPrmtr9
        '
        Me.txtPrmtr9.AcceptsReturn = True
        Me.txtPrmtr9.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrmtr9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrmtr9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrmtr9.Location = New System.Drawing.Point(180, 460)
        Me.txtPrmtr9.MaxLength = 0
        Me.txtPrmtr9.Name = "txtPrmtr9"
        Me.txtPrmtr9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrmtr9.Size = New System.Drawing.Size(257, 20)
        Me.txtPrmtr9.TabIndex = 32
        '
        'txtPrmtr0
        '
        Me.txtPrmtr0.AcceptsReturn = True
        Me.txtPrmtr0.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrmtr0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrmtr0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPrmtr0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrmtr0.Location = New System.Drawing.Point(180, 280)
        Me.txtPrmtr0.MaxLength = 0
        Me.txtPrmtr0.Name = "txtPrmtr0"
        Me.txtPrmtr0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrmtr0.Size = New System.Drawing.Size(257, 20)
        Me.txtPrmtr0.TabIndex = 14
        '
        'txtLst0
        '
        Me.txtLst0.AcceptsReturn = True
        Me.txtLst0.BackColor = System.Drawing.SystemColors.Window
        Me.txtLst0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLst0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLst0.Location = New System.Drawing.Point(180, 496)
        Me.txtLst0.MaxLength = 0
        Me.txtLst0.Multiline = True
        Me.txtLst0.Name = "txtLst0"
        Me.txtLst0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLst0.Size = New System.Drawing.Size(257, 85)
        Me.txtLst0.TabIndex = 34
        Me.txtLst0.Text = "Australia Local 02 555 5555" & ChrW(13) & ChrW(10) & "Australia Toll Free 1 800 555 5555" & ChrW(13) & ChrW(10) & "China (South) Telecom Toll Free 10 8" & _
            "00 555 5555" & ChrW(13) & ChrW(10) & "France Local 0355555555" & ChrW(13) & ChrW(10)
        '
        'txtCSPLstLbl0
        '
        Me.txtCSPLstLbl0.AcceptsReturn = True
        Me.txtCSPLstLbl0.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSPLstLbl0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSPLstLbl0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSPLstLbl0.Location = New System.Drawing.Point(4, 496)
        Me.txtCSPLstLbl0.MaxLength = 0
        Me.txtCSPLstLbl0.Name = "txtCSPLstLbl0"
        Me.txtCSPLstLbl0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSPLstLbl0.Size = New System.Drawing.Size(173, 20)
        Me.txtCSPLstLbl0.TabIndex = 33
        Me.txtCSPLstLbl0.Text = "International Dial-in Number List:"
        Me.txtCSPLstLbl0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInstrctns
        '
        Me.txtInstrctns.AcceptsReturn = True
        Me.txtInstrctns.BackColor = System.Drawing.SystemColors.Window
        Me.txtInstrctns.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInstrctns.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtInstrctns.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInstrctns.Location = New System.Drawing.Point(4, 184)
        Me.txtInstrctns.MaxLength = 0
        Me.txtInstrctns.Multiline = True
        Me.txtInstrctns.Name = "txtInstrctns"
        Me.txtInstrctns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInstrctns.Size = New System.Drawing.Size(433, 61)
        Me.txtInstrctns.TabIndex = 12
        Me.txtInstrctns.Text = "Enter your Conference Access Codes." & ChrW(13) & ChrW(10)
        '
        'txtFrmTtl
        '
        Me.txtFrmTtl.AcceptsReturn = True
        Me.txtFrmTtl.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrmTtl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrmTtl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtFrmTtl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrmTtl.Location = New System.Drawing.Point(4, 8)
        Me.txtFrmTtl.MaxLength = 0
        Me.txtFrmTtl.Name = "txtFrmTtl"
        Me.txtFrmTtl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrmTtl.Size = New System.Drawing.Size(428, 20)
        Me.txtFrmTtl.TabIndex = 10
        Me.txtFrmTtl.Text = "Collaboration Addin for Outlook"
        '
        '_lblGnrc_5
        '
        Me._lblGnrc_5.BackColor = System.Drawing.Color.Transparent
        Me._lblGnrc_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGnrc_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblGnrc_5.Location = New System.Drawing.Point(248, 484)
        Me._lblGnrc_5.Name = "_lblGnrc_5"
        Me._lblGnrc_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGnrc_5.Size = New System.Drawing.Size(89, 13)
        Me._lblGnrc_5.TabIndex = 121
        Me._lblGnrc_5.Text = "Default Values:"
        '
        'lblFrmTtl
        '
        Me.lblFrmTtl.AutoSize = True
        Me.lblFrmTtl.BackColor = System.Drawing.SystemColors.Control
        Me.lblFrmTtl.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrmTtl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFrmTtl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFrmTtl.Location = New System.Drawing.Point(436, 8)
        Me.lblFrmTtl.Name = "lblFrmTtl"
        Me.lblFrmTtl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrmTtl.Size = New System.Drawing.Size(72, 13)
        Me.lblFrmTtl.TabIndex = 120
        Me.lblFrmTtl.Text = "Form Title Bar"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(440, 184)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(73, 61)
        Me.Label15.TabIndex = 119
        Me.Label15.Text = "Instructions for the Setup form."
        '
        '_lblSbstnLst_1
        '
        Me._lblSbstnLst_1.AutoSize = True
        Me._lblSbstnLst_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblSbstnLst_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSbstnLst_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSbstnLst_1.Location = New System.Drawing.Point(444, 588)
        Me._lblSbstnLst_1.Name = "_lblSbstnLst_1"
        Me._lblSbstnLst_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSbstnLst_1.Size = New System.Drawing.Size(62, 13)
        Me._lblSbstnLst_1.TabIndex = 118
        Me._lblSbstnLst_1.Text = "#CSPLst1#"
        '
        '_lblSbstnLst_0
        '
        Me._lblSbstnLst_0.AutoSize = True
        Me._lblSbstnLst_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblSbstnLst_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSbstnLst_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSbstnLst_0.Location = New System.Drawing.Point(440, 496)
        Me._lblSbstnLst_0.Name = "_lblSbstnLst_0"
        Me._lblSbstnLst_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSbstnLst_0.Size = New System.Drawing.Size(62, 13)
        Me._lblSbstnLst_0.TabIndex = 117
        Me._lblSbstnLst_0.Text = "#CSPLst0#"
        '
        '_lblSbstnVrbl_9
        '
        Me._lblSbstnVrbl_9.AutoSize = True
        Me._lblSbstnVrbl_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblSbstnVrbl_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSbstnVrbl_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSbstnVrbl_9.Location = New System.Drawing.Point(440, 460)
        Me._lblSbstnVrbl_9.Name = "_lblSbstnVrbl_9"
        Me._lblSbstnVrbl_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSbstnVrbl_9.Size = New System.Drawing.Size(72, 13)
        Me._lblSbstnVrbl_9.TabIndex = 116
        Me._lblSbstnVrbl_9.Text = "#CSPPrmtr9#"
        Me._lblSbstnVrbl_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblSbstnVrbl_8
        '
        Me._lblSbstnVrbl_8.AutoSize = True
        Me._lblSbstnVrbl_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblSbstnVrbl_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSbstnVrbl_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSbstnVrbl_8.Location = New System.Drawing.Point(440, 440)
        Me._lblSbstnVrbl_8.Name = "_lblSbstnVrbl_8"
        Me._lblSbstnVrbl_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSbstnVrbl_8.Size = New System.Drawing.Size(72, 13)
        Me._lblSbstnVrbl_8.TabIndex = 115
        Me._lblSbstnVrbl_8.Text = "#CSPPrmtr8#"
        Me._lblSbstnVrbl_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblSbstnVrbl_7
        '
        Me._lblSbstnVrbl_7.AutoSize = True
        Me._lblSbstnVrbl_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblSbstnVrbl_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSbstnVrbl_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSbstnVrbl_7.Location = New System.Drawing.Point(440, 420)
        Me._lblSbstnVrbl_7.Name = "_lblSbstnVrbl_7"
        Me._lblSbstnVrbl_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSbstnVrbl_7.Size = New System.Drawing.Size(72, 13)
        Me._lblSbstnVrbl_7.TabIndex = 114
        Me._lblSbstnVrbl_7.Text = "#CSPPrmtr7#"
        Me._lblSbstnVrbl_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblSbstnVrbl_6
        '
        Me._lblSbstnVrbl_6.AutoSize = True
        Me._lblSbstnVrbl_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblSbstnVrbl_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSbstnVrbl_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSbstnVrbl_6.Location = New System.Drawing.Point(440, 400)
        Me._lblSbstnVrbl_6.Name = "_lblSbstnVrbl_6"
        Me._lblSbstnVrbl_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSbstnVrbl_6.Size = New System.Drawing.Size(72, 13)
        Me._lblSbstnVrbl_6.TabIndex = 113
        Me._lblSbstnVrbl_6.Text = "#CSPPrmtr6#"
        Me._lblSbstnVrbl_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblSbstnVrbl_5
        '
        Me._lblSbstnVrbl_5.AutoSize = True
        Me._lblSbstnVrbl_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblSbstnVrbl_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSbstnVrbl_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSbstnVrbl_5.Location = New System.Drawing.Point(440, 380)
        Me._lblSbstnVrbl_5.Name = "_lblSbstnVrbl_5"
        Me._lblSbstnVrbl_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSbstnVrbl_5.Size = New System.Drawing.Size(72, 13)
        Me._lblSbstnVrbl_5.TabIndex = 112
        Me._lblSbstnVrbl_5.Text = "#CSPPrmtr5#"
        Me._lblSbstnVrbl_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblSbstnVrbl_4
        '
        Me._lblSbstnVrbl_4.AutoSize = True
        Me._lblSbstnVrbl_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblSbstnVrbl_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSbstnVrbl_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSbstnVrbl_4.Location = New System.Drawing.Point(440, 360)
        Me._lblSbstnVrbl_4.Name = "_lblSbstnVrbl_4"
        Me._lblSbstnVrbl_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSbstnVrbl_4.Size = New System.Drawing.Size(72, 13)
        Me._lblSbstnVrbl_4.TabIndex = 111
        Me._lblSbstnVrbl_4.Text = "#CSPPrmtr4#"
        Me._lblSbstnVrbl_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblSbstnVrbl_3
        '
        Me._lblSbstnVrbl_3.AutoSize = True
        Me._lblSbstnVrbl_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblSbstnVrbl_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSbstnVrbl_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lblSbstnVrbl_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSbstnVrbl_3.Location = New System.Drawing.Point(440, 340)
        Me._lblSbstnVrbl_3.Name = "_lblSbstnVrbl_3"
        Me._lblSbstnVrbl_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSbstnVrbl_3.Size = New System.Drawing.Size(72, 13)
        Me._lblSbstnVrbl_3.TabIndex = 110
        Me._lblSbstnVrbl_3.Text = "#CSPPrmtr3#"
        Me._lblSbstnVrbl_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblSbstnVrbl_2
        '
        Me._lblSbstnVrbl_2.AutoSize = True
        Me._lblSbstnVrbl_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblSbstnVrbl_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSbstnVrbl_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lblSbstnVrbl_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSbstnVrbl_2.Location = New System.Drawing.Point(440, 320)
        Me._lblSbstnVrbl_2.Name = "_lblSbstnVrbl_2"
        Me._lblSbstnVrbl_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSbstnVrbl_2.Size = New System.Drawing.Size(72, 13)
        Me._lblSbstnVrbl_2.TabIndex = 109
        Me._lblSbstnVrbl_2.Text = "#CSPPrmtr2#"
        Me._lblSbstnVrbl_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblSbstnVrbl_1
        '
        Me._lblSbstnVrbl_1.AutoSize = True
        Me._lblSbstnVrbl_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblSbstnVrbl_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSbstnVrbl_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lblSbstnVrbl_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSbstnVrbl_1.Location = New System.Drawing.Point(440, 300)
        Me._lblSbstnVrbl_1.Name = "_lblSbstnVrbl_1"
        Me._lblSbstnVrbl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSbstnVrbl_1.Size = New System.Drawing.Size(72, 13)
        Me._lblSbstnVrbl_1.TabIndex = 108
        Me._lblSbstnVrbl_1.Text = "#CSPPrmtr1#"
        Me._lblSbstnVrbl_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblSbstnVrbl_0
        '
        Me._lblSbstnVrbl_0.AutoSize = True
        Me._lblSbstnVrbl_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblSbstnVrbl_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSbstnVrbl_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lblSbstnVrbl_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSbstnVrbl_0.Location = New System.Drawing.Point(440, 280)
        Me._lblSbstnVrbl_0.Name = "_lblSbstnVrbl_0"
        Me._lblSbstnVrbl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSbstnVrbl_0.Size = New System.Drawing.Size(72, 13)
        Me._lblSbstnVrbl_0.TabIndex = 107
        Me._lblSbstnVrbl_0.Text = "#CSPPrmtr0#"
        Me._lblSbstnVrbl_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblGnrc_9
        '
        Me._lblGnrc_9.AutoSize = True
        Me._lblGnrc_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblGnrc_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGnrc_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lblGnrc_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblGnrc_9.Location = New System.Drawing.Point(397, 261)
        Me._lblGnrc_9.Name = "_lblGnrc_9"
        Me._lblGnrc_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGnrc_9.Size = New System.Drawing.Size(108, 13)
        Me._lblGnrc_9.TabIndex = 106
        Me._lblGnrc_9.Text = "Substitution Variables"
        Me._lblGnrc_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblGnrc_7
        '
        Me._lblGnrc_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblGnrc_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGnrc_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lblGnrc_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblGnrc_7.Location = New System.Drawing.Point(436, 44)
        Me._lblGnrc_7.Name = "_lblGnrc_7"
        Me._lblGnrc_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGnrc_7.Size = New System.Drawing.Size(73, 56)
        Me._lblGnrc_7.TabIndex = 105
        Me._lblGnrc_7.Text = "Text for the Welcome form."
        '
        '_lblGnrc_2
        '
        Me._lblGnrc_2.AutoSize = True
        Me._lblGnrc_2.BackColor = System.Drawing.Color.Transparent
        Me._lblGnrc_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGnrc_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lblGnrc_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblGnrc_2.Location = New System.Drawing.Point(28, 268)
        Me._lblGnrc_2.Name = "_lblGnrc_2"
        Me._lblGnrc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGnrc_2.Size = New System.Drawing.Size(92, 13)
        Me._lblGnrc_2.TabIndex = 104
        Me._lblGnrc_2.Text = "Parameter Labels:"
        '
        '_lblGnrc_13
        '
        Me._lblGnrc_13.AutoSize = True
        Me._lblGnrc_13.BackColor = System.Drawing.Color.Transparent
        Me._lblGnrc_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGnrc_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lblGnrc_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblGnrc_13.Location = New System.Drawing.Point(248, 268)
        Me._lblGnrc_13.Name = "_lblGnrc_13"
        Me._lblGnrc_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGnrc_13.Size = New System.Drawing.Size(79, 13)
        Me._lblGnrc_13.TabIndex = 103
        Me._lblGnrc_13.Text = "Default Values:"
        '
        '_lblGnrc_15
        '
        Me._lblGnrc_15.AutoSize = True
        Me._lblGnrc_15.BackColor = System.Drawing.Color.Transparent
        Me._lblGnrc_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGnrc_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblGnrc_15.Location = New System.Drawing.Point(28, 484)
        Me._lblGnrc_15.Name = "_lblGnrc_15"
        Me._lblGnrc_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGnrc_15.Size = New System.Drawing.Size(60, 13)
        Me._lblGnrc_15.TabIndex = 102
        Me._lblGnrc_15.Text = "List Labels:"
        '
        'cmdStUp
        '
        Me.cmdStUp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdStUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStUp.Location = New System.Drawing.Point(594, 430)
        Me.cmdStUp.Name = "cmdStUp"
        Me.cmdStUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStUp.Size = New System.Drawing.Size(136, 21)
        Me.cmdStUp.TabIndex = 39
        Me.cmdStUp.Text = "Show Setup Form"
        Me.cmdStUp.UseVisualStyleBackColor = False
        '
        'cmdWlcm
        '
        Me.cmdWlcm.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWlcm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWlcm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdWlcm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWlcm.Location = New System.Drawing.Point(594, 403)
        Me.cmdWlcm.Name = "cmdWlcm"
        Me.cmdWlcm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWlcm.Size = New System.Drawing.Size(136, 21)
        Me.cmdWlcm.TabIndex = 38
        Me.cmdWlcm.Text = "Show Welcome Form"
        Me.cmdWlcm.UseVisualStyleBackColor = False
        '
        'chkRnStUp
        '
        Me.chkRnStUp.BackColor = System.Drawing.SystemColors.Control
        Me.chkRnStUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRnStUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.chkRnStUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRnStUp.Location = New System.Drawing.Point(561, 16)
        Me.chkRnStUp.Name = "chkRnStUp"
        Me.chkRnStUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRnStUp.Size = New System.Drawing.Size(199, 70)
        Me.chkRnStUp.TabIndex = 37
        Me.chkRnStUp.Text = "Check this box to show the Setup form when Outlook is started after an install or" & _
            " upgrade."
        Me.chkRnStUp.UseVisualStyleBackColor = False
        '
        '_lblGnrc_3
        '
        Me._lblGnrc_3.AutoSize = True
        Me._lblGnrc_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblGnrc_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGnrc_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lblGnrc_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblGnrc_3.Location = New System.Drawing.Point(7, 437)
        Me._lblGnrc_3.Name = "_lblGnrc_3"
        Me._lblGnrc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGnrc_3.Size = New System.Drawing.Size(503, 13)
        Me._lblGnrc_3.TabIndex = 98
        Me._lblGnrc_3.Text = "Use the Substitution Variables in button text fields. Users can change Values duri" & _
            "ng Setup or button click."
        '
        'frmCspBtnID
        '
        Me.frmCspBtnID.BackColor = System.Drawing.SystemColors.Control
        Me.frmCspBtnID.Controls.Add(Me.txtCspBtnID)
        Me.frmCspBtnID.Controls.Add(Me.Label13)
        Me.frmCspBtnID.Controls.Add(Me.Label11)
        Me.frmCspBtnID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmCspBtnID.Location = New System.Drawing.Point(516, 167)
        Me.frmCspBtnID.Name = "frmCspBtnID"
        Me.frmCspBtnID.Padding = New System.Windows.Forms.Padding(0)
        Me.frmCspBtnID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmCspBtnID.Size = New System.Drawing.Size(337, 81)
        Me.frmCspBtnID.TabIndex = 146
        Me.frmCspBtnID.TabStop = False
        Me.frmCspBtnID.Text = "CSP Button ID "
        '
        'txtCspBtnID
        '
        Me.txtCspBtnID.AcceptsReturn = True
        Me.txtCspBtnID.BackColor = System.Drawing.SystemColors.Window
        Me.txtCspBtnID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCspBtnID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCspBtnID.Location = New System.Drawing.Point(174, 49)
        Me.txtCspBtnID.MaxLength = 0
        Me.txtCspBtnID.Name = "txtCspBtnID"
        Me.txtCspBtnID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCspBtnID.Size = New System.Drawing.Size(61, 20)
        Me.txtCspBtnID.TabIndex = 95
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(4, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(325, 29)
        Me.Label13.TabIndex = 96
        Me.Label13.Text = "Individual CSP functions can be developed by Example Software, Inc. to meet your " & _
            "unique requirements."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(160, 13)
        Me.Label11.TabIndex = 94
        Me.Label11.Text = "Enter a unique ID for this button:"
        '
        'frmCstmzBtns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1294, 738)
        Me.Controls.Add(Me.grpWlcmStUp)
        Me.Controls.Add(Me.frmSchdlTxt)
        Me.Controls.Add(Me.frmCspBtnID)
        Me.Controls.Add(Me.grpTextHyperlink2)
        Me.Controls.Add(Me.frmWD)
        Me.Controls.Add(Me.grpBtnStyle)
        Me.Controls.Add(Me.grpBtnGrps)
        Me.Controls.Add(Me.grpTextHyperlink1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdAdvncd)
        Me.Controls.Add(Me.frmLctn)
        Me.Controls.Add(Me.frmAprnc)
        Me.Controls.Add(Me.frmTyp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmCstmzBtns"
        Me.Text = "Customize Collaboration Button"
        Me.frmTyp.ResumeLayout(False)
        Me.frmTyp.PerformLayout()
        Me.frmAprnc.ResumeLayout(False)
        Me.frmAprnc.PerformLayout()
        Me.frmLctn.ResumeLayout(False)
        Me.frmLctn.PerformLayout()
        Me.grpTextHyperlink1.ResumeLayout(False)
        Me.grpTextHyperlink1.PerformLayout()
        Me.frmSchdlTxt.ResumeLayout(False)
        Me.frmSchdlTxt.PerformLayout()
        Me.grpBtnGrps.ResumeLayout(False)
        Me.grpBtnGrps.PerformLayout()
        Me.grpBtnStyle.ResumeLayout(False)
        Me.grpBtnStyle.PerformLayout()
        Me.frmWD.ResumeLayout(False)
        Me.frmWD.PerformLayout()
        Me.grpTextHyperlink2.ResumeLayout(False)
        Me.grpTextHyperlink2.PerformLayout()
        Me.grpWlcmStUp.ResumeLayout(False)
        Me.grpWlcmStUp.PerformLayout()
        Me.frmGrphcs.ResumeLayout(False)
        Me.PctrOutr.ResumeLayout(False)
        Me.PctrInr.ResumeLayout(False)
        Me.PctrInr.PerformLayout()
        Me.frmCspBtnID.ResumeLayout(False)
        Me.frmCspBtnID.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
