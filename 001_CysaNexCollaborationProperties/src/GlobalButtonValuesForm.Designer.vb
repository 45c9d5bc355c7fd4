<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GlobalButtonValuesForm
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
    Public WithEvents chkEdtAcs As System.Windows.Forms.CheckBox
    Public WithEvents fraPrflBtn As System.Windows.Forms.GroupBox
    Public WithEvents radStandard As System.Windows.Forms.RadioButton
    Public WithEvents radProfile As System.Windows.Forms.RadioButton
    Public WithEvents radUserChoice As System.Windows.Forms.RadioButton
    Public WithEvents chkShowProfileButton As System.Windows.Forms.CheckBox
    Public WithEvents lblOptnLbl As System.Windows.Forms.Label
    Public WithEvents txtOptnLbl As System.Windows.Forms.TextBox
    Public WithEvents fraInsrt As System.Windows.Forms.GroupBox
    Public WithEvents rdoInsrtAbvSgntr As System.Windows.Forms.RadioButton
    Public WithEvents rdoInsrtEOB As System.Windows.Forms.RadioButton
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCncl As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.chkEdtAcs = New System.Windows.Forms.CheckBox
        Me.fraPrflBtn = New System.Windows.Forms.GroupBox
        Me.radStandard = New System.Windows.Forms.RadioButton
        Me.radProfile = New System.Windows.Forms.RadioButton
        Me.radUserChoice = New System.Windows.Forms.RadioButton
        Me.chkShowProfileButton = New System.Windows.Forms.CheckBox
        Me.lblOptnLbl = New System.Windows.Forms.Label
        Me.txtOptnLbl = New System.Windows.Forms.TextBox
        Me.fraInsrt = New System.Windows.Forms.GroupBox
        Me.rdoInsrtAbvSgntr = New System.Windows.Forms.RadioButton
        Me.rdoInsrtEOB = New System.Windows.Forms.RadioButton
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCncl = New System.Windows.Forms.Button
        Me.fraPrflBtn.SuspendLayout()
        Me.fraInsrt.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkEdtAcs
        '
        Me.chkEdtAcs.Location = New System.Drawing.Point(8, 8)
        Me.chkEdtAcs.Name = "chkEdtAcs"
        Me.chkEdtAcs.Size = New System.Drawing.Size(449, 17)
        Me.chkEdtAcs.TabIndex = 0
        Me.chkEdtAcs.Text = "Allow the user to edit the button settings (Edit Access)"
        '
        'fraPrflBtn
        '
        Me.fraPrflBtn.Controls.Add(Me.radStandard)
        Me.fraPrflBtn.Controls.Add(Me.radProfile)
        Me.fraPrflBtn.Controls.Add(Me.radUserChoice)
        Me.fraPrflBtn.Controls.Add(Me.chkShowProfileButton)
        Me.fraPrflBtn.Location = New System.Drawing.Point(8, 32)
        Me.fraPrflBtn.Name = "fraPrflBtn"
        Me.fraPrflBtn.Size = New System.Drawing.Size(449, 113)
        Me.fraPrflBtn.TabIndex = 1
        Me.fraPrflBtn.Text = "Profile Button  "
        '
        'radStandard
        '
        Me.radStandard.Location = New System.Drawing.Point(8, 18)
        Me.radStandard.Name = "radStandard"
        Me.radStandard.Size = New System.Drawing.Size(425, 17)
        Me.radStandard.TabIndex = 2
        Me.radStandard.Text = "Standard (no profile button)"
        '
        'radProfile
        '
        Me.radProfile.Location = New System.Drawing.Point(8, 38)
        Me.radProfile.Name = "radProfile"
        Me.radProfile.Size = New System.Drawing.Size(425, 17)
        Me.radProfile.TabIndex = 3
        Me.radProfile.Text = "Show the profile button"
        '
        'radUserChoice
        '
        Me.radUserChoice.Location = New System.Drawing.Point(8, 58)
        Me.radUserChoice.Name = "radUserChoice"
        Me.radUserChoice.Size = New System.Drawing.Size(425, 17)
        Me.radUserChoice.TabIndex = 4
        Me.radUserChoice.Text = "User's choice"
        '
        'chkShowProfileButton
        '
        Me.chkShowProfileButton.Location = New System.Drawing.Point(24, 78)
        Me.chkShowProfileButton.Name = "chkShowProfileButton"
        Me.chkShowProfileButton.Size = New System.Drawing.Size(409, 17)
        Me.chkShowProfileButton.TabIndex = 5
        Me.chkShowProfileButton.Text = "Show the profile button by default"
        '
        'lblOptnLbl
        '
        Me.lblOptnLbl.Location = New System.Drawing.Point(8, 156)
        Me.lblOptnLbl.Name = "lblOptnLbl"
        Me.lblOptnLbl.Size = New System.Drawing.Size(145, 17)
        Me.lblOptnLbl.TabIndex = 6
        Me.lblOptnLbl.Text = "Profile option label"
        '
        'txtOptnLbl
        '
        Me.txtOptnLbl.Location = New System.Drawing.Point(160, 152)
        Me.txtOptnLbl.Name = "txtOptnLbl"
        Me.txtOptnLbl.Size = New System.Drawing.Size(297, 20)
        Me.txtOptnLbl.TabIndex = 7
        '
        'fraInsrt
        '
        Me.fraInsrt.Controls.Add(Me.rdoInsrtAbvSgntr)
        Me.fraInsrt.Controls.Add(Me.rdoInsrtEOB)
        Me.fraInsrt.Location = New System.Drawing.Point(8, 178)
        Me.fraInsrt.Name = "fraInsrt"
        Me.fraInsrt.Size = New System.Drawing.Size(449, 41)
        Me.fraInsrt.TabIndex = 8
        Me.fraInsrt.Text = "Insert button text  "
        '
        'rdoInsrtAbvSgntr
        '
        Me.rdoInsrtAbvSgntr.Location = New System.Drawing.Point(8, 18)
        Me.rdoInsrtAbvSgntr.Name = "rdoInsrtAbvSgntr"
        Me.rdoInsrtAbvSgntr.Size = New System.Drawing.Size(200, 17)
        Me.rdoInsrtAbvSgntr.TabIndex = 9
        Me.rdoInsrtAbvSgntr.Text = "Above the signature"
        '
        'rdoInsrtEOB
        '
        Me.rdoInsrtEOB.Location = New System.Drawing.Point(216, 18)
        Me.rdoInsrtEOB.Name = "rdoInsrtEOB"
        Me.rdoInsrtEOB.Size = New System.Drawing.Size(200, 17)
        Me.rdoInsrtEOB.TabIndex = 10
        Me.rdoInsrtEOB.Text = "At the end of the body"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(145, 226)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 11
        Me.cmdOK.Text = "OK"
        '
        'cmdCncl
        '
        Me.cmdCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCncl.Location = New System.Drawing.Point(240, 226)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.Size = New System.Drawing.Size(81, 25)
        Me.cmdCncl.TabIndex = 12
        Me.cmdCncl.Text = "Cancel"
        '
        'GlobalButtonValuesForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCncl
        Me.ClientSize = New System.Drawing.Size(466, 258)
        Me.Controls.Add(Me.chkEdtAcs)
        Me.Controls.Add(Me.fraPrflBtn)
        Me.Controls.Add(Me.lblOptnLbl)
        Me.Controls.Add(Me.txtOptnLbl)
        Me.Controls.Add(Me.fraInsrt)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCncl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCstmzGlblBtnVlus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Global Button Values"
        Me.fraPrflBtn.ResumeLayout(False)
        Me.fraInsrt.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
