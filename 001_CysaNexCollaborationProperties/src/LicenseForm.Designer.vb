<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseForm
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
    Public WithEvents txtCrprtnNm As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtPrdctKy As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCncl As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCrprtnNm = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPrdctKy = New System.Windows.Forms.TextBox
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
        Me.Label1.Text = "Corporation Name"
        '
        'txtCrprtnNm
        '
        Me.txtCrprtnNm.Location = New System.Drawing.Point(160, 8)
        Me.txtCrprtnNm.Name = "txtCrprtnNm"
        Me.txtCrprtnNm.Size = New System.Drawing.Size(297, 20)
        Me.txtCrprtnNm.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Product Key"
        '
        'txtPrdctKy
        '
        Me.txtPrdctKy.Location = New System.Drawing.Point(160, 34)
        Me.txtPrdctKy.Name = "txtPrdctKy"
        Me.txtPrdctKy.Size = New System.Drawing.Size(297, 20)
        Me.txtPrdctKy.TabIndex = 3
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(145, 62)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        '
        'cmdCncl
        '
        Me.cmdCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCncl.Location = New System.Drawing.Point(240, 62)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.Size = New System.Drawing.Size(81, 25)
        Me.cmdCncl.TabIndex = 5
        Me.cmdCncl.Text = "Cancel"
        '
        'LicenseForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCncl
        Me.ClientSize = New System.Drawing.Size(466, 94)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCrprtnNm)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPrdctKy)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCncl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCstmzLcns"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "License"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
