<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogoForm
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TxtLogoHprlnk As System.Windows.Forms.TextBox
    Public WithEvents txtLogoTxt As System.Windows.Forms.TextBox
    Public WithEvents txtLogoFlNm As System.Windows.Forms.TextBox
    Public WithEvents lblLogoCRC As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents fraLLF As System.Windows.Forms.GroupBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents cmdCncl As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents txtDsplyLogoTxt As System.Windows.Forms.TextBox
    Public WithEvents txtDsplyLogoHprlnk As System.Windows.Forms.TextBox
    Public WithEvents txtDsplyLogoFlNm As System.Windows.Forms.TextBox
    Public WithEvents chkUseLogoFl As System.Windows.Forms.CheckBox
    Public WithEvents lblUsrLogo As System.Windows.Forms.Label
    Public WithEvents lblMltLogo As System.Windows.Forms.Label
    Public WithEvents lblTstOnly As System.Windows.Forms.Label
    Public WithEvents lblDsplyLogoCRC As System.Windows.Forms.Label
    Public WithEvents lblLogoTxt As System.Windows.Forms.Label
    Public WithEvents lblHprlnk As System.Windows.Forms.Label
    Public WithEvents lblLogoFlNm As System.Windows.Forms.Label
    Public WithEvents fraDLF As System.Windows.Forms.GroupBox
    Public WithEvents lblUsrDrctry As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogoForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraLLF = New System.Windows.Forms.GroupBox
        Me.TxtLogoHprlnk = New System.Windows.Forms.TextBox
        Me.txtLogoTxt = New System.Windows.Forms.TextBox
        Me.txtLogoFlNm = New System.Windows.Forms.TextBox
        Me.lblLogoCRC = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdCncl = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.fraDLF = New System.Windows.Forms.GroupBox
        Me.txtDsplyLogoTxt = New System.Windows.Forms.TextBox
        Me.txtDsplyLogoHprlnk = New System.Windows.Forms.TextBox
        Me.txtDsplyLogoFlNm = New System.Windows.Forms.TextBox
        Me.chkUseLogoFl = New System.Windows.Forms.CheckBox
        Me.lblUsrLogo = New System.Windows.Forms.Label
        Me.lblMltLogo = New System.Windows.Forms.Label
        Me.lblTstOnly = New System.Windows.Forms.Label
        Me.lblDsplyLogoCRC = New System.Windows.Forms.Label
        Me.lblLogoTxt = New System.Windows.Forms.Label
        Me.lblHprlnk = New System.Windows.Forms.Label
        Me.lblLogoFlNm = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.lblUsrDrctry = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.fraLLF.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.fraDLF.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraLLF
        '
        Me.fraLLF.BackColor = System.Drawing.SystemColors.Control
        Me.fraLLF.Controls.Add(Me.TxtLogoHprlnk)
        Me.fraLLF.Controls.Add(Me.txtLogoTxt)
        Me.fraLLF.Controls.Add(Me.txtLogoFlNm)
        Me.fraLLF.Controls.Add(Me.lblLogoCRC)
        Me.fraLLF.Controls.Add(Me.Label6)
        Me.fraLLF.Controls.Add(Me.Label5)
        Me.fraLLF.Controls.Add(Me.Label2)
        Me.fraLLF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLLF.Location = New System.Drawing.Point(8, 240)
        Me.fraLLF.Name = "fraLLF"
        Me.fraLLF.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLLF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLLF.Size = New System.Drawing.Size(481, 97)
        Me.fraLLF.TabIndex = 18
        Me.fraLLF.TabStop = False
        Me.fraLLF.Text = "Licensed Logo File  "
        '
        'TxtLogoHprlnk
        '
        Me.TxtLogoHprlnk.AcceptsReturn = True
        Me.TxtLogoHprlnk.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLogoHprlnk.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtLogoHprlnk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtLogoHprlnk.Location = New System.Drawing.Point(120, 44)
        Me.TxtLogoHprlnk.MaxLength = 0
        Me.TxtLogoHprlnk.Name = "TxtLogoHprlnk"
        Me.TxtLogoHprlnk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtLogoHprlnk.Size = New System.Drawing.Size(353, 19)
        Me.TxtLogoHprlnk.TabIndex = 26
        '
        'txtLogoTxt
        '
        Me.txtLogoTxt.AcceptsReturn = True
        Me.txtLogoTxt.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogoTxt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogoTxt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogoTxt.Location = New System.Drawing.Point(120, 68)
        Me.txtLogoTxt.MaxLength = 0
        Me.txtLogoTxt.Name = "txtLogoTxt"
        Me.txtLogoTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogoTxt.Size = New System.Drawing.Size(353, 19)
        Me.txtLogoTxt.TabIndex = 1
        '
        'txtLogoFlNm
        '
        Me.txtLogoFlNm.AcceptsReturn = True
        Me.txtLogoFlNm.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogoFlNm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogoFlNm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogoFlNm.Location = New System.Drawing.Point(80, 20)
        Me.txtLogoFlNm.MaxLength = 0
        Me.txtLogoFlNm.Name = "txtLogoFlNm"
        Me.txtLogoFlNm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogoFlNm.Size = New System.Drawing.Size(393, 19)
        Me.txtLogoFlNm.TabIndex = 0
        '
        'lblLogoCRC
        '
        Me.lblLogoCRC.BackColor = System.Drawing.Color.Transparent
        Me.lblLogoCRC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLogoCRC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogoCRC.Location = New System.Drawing.Point(176, 8)
        Me.lblLogoCRC.Name = "lblLogoCRC"
        Me.lblLogoCRC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogoCRC.Size = New System.Drawing.Size(65, 17)
        Me.lblLogoCRC.TabIndex = 22
        Me.lblLogoCRC.Text = "lblLogoCRC"
        Me.lblLogoCRC.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(105, 27)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Logo Text used on the Appointment form"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(32, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(81, 17)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Logo Hyperlink"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "File Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 0)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(481, 161)
        Me.Frame3.TabIndex = 15
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "CAUTION!  "
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(449, 81)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(449, 41)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'cmdCncl
        '
        Me.cmdCncl.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCncl.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCncl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCncl.Location = New System.Drawing.Point(256, 524)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCncl.Size = New System.Drawing.Size(81, 25)
        Me.cmdCncl.TabIndex = 7
        Me.cmdCncl.Text = "Cancel"
        Me.cmdCncl.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(168, 524)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'fraDLF
        '
        Me.fraDLF.BackColor = System.Drawing.SystemColors.Control
        Me.fraDLF.Controls.Add(Me.txtDsplyLogoTxt)
        Me.fraDLF.Controls.Add(Me.txtDsplyLogoHprlnk)
        Me.fraDLF.Controls.Add(Me.txtDsplyLogoFlNm)
        Me.fraDLF.Controls.Add(Me.chkUseLogoFl)
        Me.fraDLF.Controls.Add(Me.lblUsrLogo)
        Me.fraDLF.Controls.Add(Me.lblMltLogo)
        Me.fraDLF.Controls.Add(Me.lblTstOnly)
        Me.fraDLF.Controls.Add(Me.lblDsplyLogoCRC)
        Me.fraDLF.Controls.Add(Me.lblLogoTxt)
        Me.fraDLF.Controls.Add(Me.lblHprlnk)
        Me.fraDLF.Controls.Add(Me.lblLogoFlNm)
        Me.fraDLF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDLF.Location = New System.Drawing.Point(8, 340)
        Me.fraDLF.Name = "fraDLF"
        Me.fraDLF.Padding = New System.Windows.Forms.Padding(0)
        Me.fraDLF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDLF.Size = New System.Drawing.Size(481, 177)
        Me.fraDLF.TabIndex = 11
        Me.fraDLF.TabStop = False
        Me.fraDLF.Text = "Alternate Logo File  "
        '
        'txtDsplyLogoTxt
        '
        Me.txtDsplyLogoTxt.AcceptsReturn = True
        Me.txtDsplyLogoTxt.BackColor = System.Drawing.SystemColors.Window
        Me.txtDsplyLogoTxt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDsplyLogoTxt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDsplyLogoTxt.Location = New System.Drawing.Point(135, 148)
        Me.txtDsplyLogoTxt.MaxLength = 0
        Me.txtDsplyLogoTxt.Name = "txtDsplyLogoTxt"
        Me.txtDsplyLogoTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDsplyLogoTxt.Size = New System.Drawing.Size(338, 19)
        Me.txtDsplyLogoTxt.TabIndex = 5
        '
        'txtDsplyLogoHprlnk
        '
        Me.txtDsplyLogoHprlnk.AcceptsReturn = True
        Me.txtDsplyLogoHprlnk.BackColor = System.Drawing.SystemColors.Window
        Me.txtDsplyLogoHprlnk.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDsplyLogoHprlnk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDsplyLogoHprlnk.Location = New System.Drawing.Point(135, 120)
        Me.txtDsplyLogoHprlnk.MaxLength = 0
        Me.txtDsplyLogoHprlnk.Name = "txtDsplyLogoHprlnk"
        Me.txtDsplyLogoHprlnk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDsplyLogoHprlnk.Size = New System.Drawing.Size(338, 19)
        Me.txtDsplyLogoHprlnk.TabIndex = 4
        '
        'txtDsplyLogoFlNm
        '
        Me.txtDsplyLogoFlNm.AcceptsReturn = True
        Me.txtDsplyLogoFlNm.BackColor = System.Drawing.SystemColors.Window
        Me.txtDsplyLogoFlNm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDsplyLogoFlNm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDsplyLogoFlNm.Location = New System.Drawing.Point(80, 96)
        Me.txtDsplyLogoFlNm.MaxLength = 0
        Me.txtDsplyLogoFlNm.Name = "txtDsplyLogoFlNm"
        Me.txtDsplyLogoFlNm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDsplyLogoFlNm.Size = New System.Drawing.Size(393, 19)
        Me.txtDsplyLogoFlNm.TabIndex = 3
        '
        'chkUseLogoFl
        '
        Me.chkUseLogoFl.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseLogoFl.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseLogoFl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseLogoFl.Location = New System.Drawing.Point(8, 16)
        Me.chkUseLogoFl.Name = "chkUseLogoFl"
        Me.chkUseLogoFl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseLogoFl.Size = New System.Drawing.Size(185, 17)
        Me.chkUseLogoFl.TabIndex = 2
        Me.chkUseLogoFl.Text = "Display the Alternate Logo File"
        Me.chkUseLogoFl.UseVisualStyleBackColor = False
        '
        'lblUsrLogo
        '
        Me.lblUsrLogo.BackColor = System.Drawing.SystemColors.Control
        Me.lblUsrLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUsrLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUsrLogo.Location = New System.Drawing.Point(24, 40)
        Me.lblUsrLogo.Name = "lblUsrLogo"
        Me.lblUsrLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUsrLogo.Size = New System.Drawing.Size(385, 33)
        Me.lblUsrLogo.TabIndex = 27
        Me.lblUsrLogo.Text = "To display your logo check the Display the Alternate Logo File checkbox above and" & _
            " enter the file, hyperlink and Logo Text information below."
        '
        'lblMltLogo
        '
        Me.lblMltLogo.BackColor = System.Drawing.SystemColors.Control
        Me.lblMltLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMltLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMltLogo.Location = New System.Drawing.Point(24, 36)
        Me.lblMltLogo.Name = "lblMltLogo"
        Me.lblMltLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMltLogo.Size = New System.Drawing.Size(433, 17)
        Me.lblMltLogo.TabIndex = 25
        Me.lblMltLogo.Text = "This function is only valid if you have purchased the Multi-Logo product."
        '
        'lblTstOnly
        '
        Me.lblTstOnly.BackColor = System.Drawing.SystemColors.Control
        Me.lblTstOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTstOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTstOnly.Location = New System.Drawing.Point(24, 56)
        Me.lblTstOnly.Name = "lblTstOnly"
        Me.lblTstOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTstOnly.Size = New System.Drawing.Size(441, 33)
        Me.lblTstOnly.TabIndex = 24
        Me.lblTstOnly.Text = "The properties entered below are for test purposes only. The actual values must b" & _
            "e created during installation. Refer to the Collaboration Addin Customization G" & _
            "uide for more details."
        '
        'lblDsplyLogoCRC
        '
        Me.lblDsplyLogoCRC.BackColor = System.Drawing.Color.Transparent
        Me.lblDsplyLogoCRC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDsplyLogoCRC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDsplyLogoCRC.Location = New System.Drawing.Point(284, 16)
        Me.lblDsplyLogoCRC.Name = "lblDsplyLogoCRC"
        Me.lblDsplyLogoCRC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDsplyLogoCRC.Size = New System.Drawing.Size(113, 17)
        Me.lblDsplyLogoCRC.TabIndex = 23
        Me.lblDsplyLogoCRC.Visible = False
        '
        'lblLogoTxt
        '
        Me.lblLogoTxt.BackColor = System.Drawing.Color.Transparent
        Me.lblLogoTxt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLogoTxt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogoTxt.Location = New System.Drawing.Point(8, 144)
        Me.lblLogoTxt.Name = "lblLogoTxt"
        Me.lblLogoTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogoTxt.Size = New System.Drawing.Size(121, 33)
        Me.lblLogoTxt.TabIndex = 14
        Me.lblLogoTxt.Text = "Logo Text used on the Appointment form"
        Me.lblLogoTxt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHprlnk
        '
        Me.lblHprlnk.BackColor = System.Drawing.SystemColors.Control
        Me.lblHprlnk.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHprlnk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHprlnk.Location = New System.Drawing.Point(48, 120)
        Me.lblHprlnk.Name = "lblHprlnk"
        Me.lblHprlnk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHprlnk.Size = New System.Drawing.Size(81, 17)
        Me.lblHprlnk.TabIndex = 13
        Me.lblHprlnk.Text = "Logo Hyperlink"
        Me.lblHprlnk.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLogoFlNm
        '
        Me.lblLogoFlNm.BackColor = System.Drawing.SystemColors.Control
        Me.lblLogoFlNm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLogoFlNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogoFlNm.Location = New System.Drawing.Point(16, 96)
        Me.lblLogoFlNm.Name = "lblLogoFlNm"
        Me.lblLogoFlNm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogoFlNm.Size = New System.Drawing.Size(57, 17)
        Me.lblLogoFlNm.TabIndex = 12
        Me.lblLogoFlNm.Text = "File Name"
        Me.lblLogoFlNm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lblUsrDrctry)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 164)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(481, 73)
        Me.Frame1.TabIndex = 8
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "User Directory  "
        '
        'lblUsrDrctry
        '
        Me.lblUsrDrctry.BackColor = System.Drawing.SystemColors.Control
        Me.lblUsrDrctry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUsrDrctry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUsrDrctry.Location = New System.Drawing.Point(8, 32)
        Me.lblUsrDrctry.Name = "lblUsrDrctry"
        Me.lblUsrDrctry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUsrDrctry.Size = New System.Drawing.Size(465, 33)
        Me.lblUsrDrctry.TabIndex = 10
        Me.lblUsrDrctry.Text = "lblUsrDrctry"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(465, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "NOTE: Your logo file must be in the following directory before you make changes."
        '
        'LogoForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCncl
        Me.ClientSize = New System.Drawing.Size(491, 554)
        Me.Controls.Add(Me.fraLLF)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cmdCncl)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.fraDLF)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmCstmzLogo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize Logo"
        Me.fraLLF.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.fraDLF.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
