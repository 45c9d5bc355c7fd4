<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCstmzWD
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
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtBrndNm As System.Windows.Forms.TextBox
    Public WithEvents lblBrndNm As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtSrvcPrvdr As System.Windows.Forms.TextBox
    Public WithEvents lblSrvcPrvdr As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtHstNm As System.Windows.Forms.TextBox
    Public WithEvents lblHstNm As System.Windows.Forms.Label
    Public WithEvents lblCtn As System.Windows.Forms.Label
    Public WithEvents lblCtnTxt As System.Windows.Forms.Label
    Public WithEvents lblNt As System.Windows.Forms.Label
    Public WithEvents lblNtTxt As System.Windows.Forms.Label
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCncl As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBrndNm = New System.Windows.Forms.TextBox
        Me.lblBrndNm = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSrvcPrvdr = New System.Windows.Forms.TextBox
        Me.lblSrvcPrvdr = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtHstNm = New System.Windows.Forms.TextBox
        Me.lblHstNm = New System.Windows.Forms.Label
        Me.lblCtn = New System.Windows.Forms.Label
        Me.lblCtnTxt = New System.Windows.Forms.Label
        Me.lblNt = New System.Windows.Forms.Label
        Me.lblNtTxt = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCncl = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Brand Name"
        '
        'txtBrndNm
        '
        Me.txtBrndNm.Location = New System.Drawing.Point(160, 8)
        Me.txtBrndNm.Name = "txtBrndNm"
        Me.txtBrndNm.Size = New System.Drawing.Size(297, 20)
        Me.txtBrndNm.TabIndex = 1
        '
        'lblBrndNm
        '
        Me.lblBrndNm.Location = New System.Drawing.Point(160, 30)
        Me.lblBrndNm.Name = "lblBrndNm"
        Me.lblBrndNm.Size = New System.Drawing.Size(297, 15)
        Me.lblBrndNm.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Service Provider"
        '
        'txtSrvcPrvdr
        '
        Me.txtSrvcPrvdr.Location = New System.Drawing.Point(160, 48)
        Me.txtSrvcPrvdr.Name = "txtSrvcPrvdr"
        Me.txtSrvcPrvdr.Size = New System.Drawing.Size(297, 20)
        Me.txtSrvcPrvdr.TabIndex = 4
        '
        'lblSrvcPrvdr
        '
        Me.lblSrvcPrvdr.Location = New System.Drawing.Point(160, 70)
        Me.lblSrvcPrvdr.Name = "lblSrvcPrvdr"
        Me.lblSrvcPrvdr.Size = New System.Drawing.Size(297, 15)
        Me.lblSrvcPrvdr.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Host Name"
        '
        'txtHstNm
        '
        Me.txtHstNm.Location = New System.Drawing.Point(160, 88)
        Me.txtHstNm.Name = "txtHstNm"
        Me.txtHstNm.Size = New System.Drawing.Size(297, 20)
        Me.txtHstNm.TabIndex = 7
        '
        'lblHstNm
        '
        Me.lblHstNm.Location = New System.Drawing.Point(160, 110)
        Me.lblHstNm.Name = "lblHstNm"
        Me.lblHstNm.Size = New System.Drawing.Size(297, 15)
        Me.lblHstNm.TabIndex = 8
        '
        'lblCtn
        '
        Me.lblCtn.Location = New System.Drawing.Point(8, 132)
        Me.lblCtn.Name = "lblCtn"
        Me.lblCtn.Size = New System.Drawing.Size(65, 17)
        Me.lblCtn.TabIndex = 9
        Me.lblCtn.Text = "CAUTION:"
        '
        'lblCtnTxt
        '
        Me.lblCtnTxt.Location = New System.Drawing.Point(80, 132)
        Me.lblCtnTxt.Name = "lblCtnTxt"
        Me.lblCtnTxt.Size = New System.Drawing.Size(377, 26)
        Me.lblCtnTxt.TabIndex = 10
        Me.lblCtnTxt.Text = "Changes take effect only after Outlook is restarted."
        '
        'lblNt
        '
        Me.lblNt.Location = New System.Drawing.Point(8, 132)
        Me.lblNt.Name = "lblNt"
        Me.lblNt.Size = New System.Drawing.Size(65, 17)
        Me.lblNt.TabIndex = 11
        Me.lblNt.Text = "NOTE:"
        '
        'lblNtTxt
        '
        Me.lblNtTxt.Location = New System.Drawing.Point(80, 132)
        Me.lblNtTxt.Name = "lblNtTxt"
        Me.lblNtTxt.Size = New System.Drawing.Size(377, 26)
        Me.lblNtTxt.TabIndex = 12
        Me.lblNtTxt.Text = "These settings are used by Web Dialogs buttons."
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(145, 164)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 13
        Me.cmdOK.Text = "OK"
        '
        'cmdCncl
        '
        Me.cmdCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCncl.Location = New System.Drawing.Point(240, 164)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.Size = New System.Drawing.Size(81, 25)
        Me.cmdCncl.TabIndex = 14
        Me.cmdCncl.Text = "Cancel"
        '
        'frmCstmzWD
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCncl
        Me.ClientSize = New System.Drawing.Size(466, 196)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtBrndNm)
        Me.Controls.Add(Me.lblBrndNm)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSrvcPrvdr)
        Me.Controls.Add(Me.lblSrvcPrvdr)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtHstNm)
        Me.Controls.Add(Me.lblHstNm)
        Me.Controls.Add(Me.lblCtn)
        Me.Controls.Add(Me.lblCtnTxt)
        Me.Controls.Add(Me.lblNt)
        Me.Controls.Add(Me.lblNtTxt)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCncl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCstmzWD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Web Dialogs Advanced Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
