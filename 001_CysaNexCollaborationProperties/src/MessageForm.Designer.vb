<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageForm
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
    Public WithEvents txtMsgURL As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtMsgHprlnk As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtMsgTxt As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCncl As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMsgURL = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMsgHprlnk = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMsgTxt = New System.Windows.Forms.TextBox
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
        Me.Label1.Text = "Message"
        '
        'txtMsgURL
        '
        Me.txtMsgURL.Location = New System.Drawing.Point(160, 8)
        Me.txtMsgURL.Name = "txtMsgURL"
        Me.txtMsgURL.Size = New System.Drawing.Size(297, 20)
        Me.txtMsgURL.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Message Hyperlink"
        '
        'txtMsgHprlnk
        '
        Me.txtMsgHprlnk.Location = New System.Drawing.Point(160, 34)
        Me.txtMsgHprlnk.Name = "txtMsgHprlnk"
        Me.txtMsgHprlnk.Size = New System.Drawing.Size(297, 20)
        Me.txtMsgHprlnk.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Alternate Message Text"
        '
        'txtMsgTxt
        '
        Me.txtMsgTxt.Location = New System.Drawing.Point(160, 60)
        Me.txtMsgTxt.Name = "txtMsgTxt"
        Me.txtMsgTxt.Size = New System.Drawing.Size(297, 20)
        Me.txtMsgTxt.TabIndex = 5
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(145, 88)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        '
        'cmdCncl
        '
        Me.cmdCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCncl.Location = New System.Drawing.Point(240, 88)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.Size = New System.Drawing.Size(81, 25)
        Me.cmdCncl.TabIndex = 7
        Me.cmdCncl.Text = "Cancel"
        '
        'MessageForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCncl
        Me.ClientSize = New System.Drawing.Size(466, 120)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMsgURL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtMsgHprlnk)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMsgTxt)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCncl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCstmzMsg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize Message Link"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
