<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SeparatorTextForm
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
    Public WithEvents txtSprtrTxt As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtOptnCptn As System.Windows.Forms.TextBox
    Public WithEvents fraLngge As System.Windows.Forms.GroupBox
    Public WithEvents cmbLngge As System.Windows.Forms.ComboBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCncl As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSprtrTxt = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtOptnCptn = New System.Windows.Forms.TextBox
        Me.fraLngge = New System.Windows.Forms.GroupBox
        Me.cmbLngge = New System.Windows.Forms.ComboBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCncl = New System.Windows.Forms.Button
        Me.fraLngge.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Separator Text"
        '
        'txtSprtrTxt
        '
        Me.txtSprtrTxt.Location = New System.Drawing.Point(160, 8)
        Me.txtSprtrTxt.Name = "txtSprtrTxt"
        Me.txtSprtrTxt.Size = New System.Drawing.Size(297, 20)
        Me.txtSprtrTxt.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Option Tab Caption"
        '
        'txtOptnCptn
        '
        Me.txtOptnCptn.Location = New System.Drawing.Point(160, 34)
        Me.txtOptnCptn.Name = "txtOptnCptn"
        Me.txtOptnCptn.Size = New System.Drawing.Size(297, 20)
        Me.txtOptnCptn.TabIndex = 3
        '
        'fraLngge
        '
        Me.fraLngge.Controls.Add(Me.cmbLngge)
        Me.fraLngge.Location = New System.Drawing.Point(8, 62)
        Me.fraLngge.Name = "fraLngge"
        Me.fraLngge.Size = New System.Drawing.Size(449, 45)
        Me.fraLngge.TabIndex = 4
        Me.fraLngge.Text = "Language  "
        '
        'cmbLngge
        '
        Me.cmbLngge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLngge.Items.AddRange(New Object() {"English"})
        Me.cmbLngge.Location = New System.Drawing.Point(152, 16)
        Me.cmbLngge.Name = "cmbLngge"
        Me.cmbLngge.Size = New System.Drawing.Size(161, 21)
        Me.cmbLngge.TabIndex = 5
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(145, 138)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        '
        'cmdCncl
        '
        Me.cmdCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCncl.Location = New System.Drawing.Point(240, 138)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.Size = New System.Drawing.Size(81, 25)
        Me.cmdCncl.TabIndex = 7
        Me.cmdCncl.Text = "Cancel"
        '
        'SeparatorTextForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCncl
        Me.ClientSize = New System.Drawing.Size(466, 170)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSprtrTxt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtOptnCptn)
        Me.Controls.Add(Me.fraLngge)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCncl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCstmzST"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize Separator Text"
        Me.fraLngge.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
