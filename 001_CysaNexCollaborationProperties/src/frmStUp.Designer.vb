Option Explicit On
Option Strict On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStUp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents btnCncl As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblWlcm As System.Windows.Forms.Label
    Friend WithEvents imgLgo As System.Windows.Forms.PictureBox
    Friend WithEvents LblSbstnVrbls As System.Windows.Forms.Label
    Friend WithEvents chkDAA As System.Windows.Forms.CheckBox
    Friend WithEvents lblInstrctns As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStUp))
        Me.lblInstrctns = New System.Windows.Forms.Label()
        Me.LblSbstnVrbls = New System.Windows.Forms.Label()
        Me.lblWlcm = New System.Windows.Forms.Label()
        Me.imgLgo = New System.Windows.Forms.PictureBox()
        Me.btnCncl = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.chkDAA = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.imgLgo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInstrctns
        '
        Me.lblInstrctns.AutoSize = True
        Me.lblInstrctns.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblInstrctns.Location = New System.Drawing.Point(12, 70)
        Me.lblInstrctns.MaximumSize = New System.Drawing.Size(420, 0)
        Me.lblInstrctns.Name = "lblInstrctns"
        Me.lblInstrctns.Size = New System.Drawing.Size(57, 13)
        Me.lblInstrctns.TabIndex = 8
        Me.lblInstrctns.Text = "lblInstrctns"
        '
        'LblSbstnVrbls
        '
        Me.LblSbstnVrbls.Location = New System.Drawing.Point(423, 70)
        Me.LblSbstnVrbls.Name = "LblSbstnVrbls"
        Me.LblSbstnVrbls.Size = New System.Drawing.Size(71, 35)
        Me.LblSbstnVrbls.TabIndex = 6
        Me.LblSbstnVrbls.Text = "Substitution Variables"
        Me.LblSbstnVrbls.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LblSbstnVrbls.Visible = False
        '
        'lblWlcm
        '
        Me.lblWlcm.AutoSize = True
        Me.lblWlcm.Location = New System.Drawing.Point(12, 83)
        Me.lblWlcm.MaximumSize = New System.Drawing.Size(455, 0)
        Me.lblWlcm.Name = "lblWlcm"
        Me.lblWlcm.Size = New System.Drawing.Size(44, 13)
        Me.lblWlcm.TabIndex = 2
        Me.lblWlcm.Text = "lblWlcm"
        '
        'imgLgo
        '
        Me.imgLgo.Location = New System.Drawing.Point(0, 0)
        Me.imgLgo.Name = "imgLgo"
        Me.imgLgo.Size = New System.Drawing.Size(499, 58)
        Me.imgLgo.TabIndex = 0
        Me.imgLgo.TabStop = False
        '
        'btnCncl
        '
        Me.btnCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCncl.Location = New System.Drawing.Point(413, 279)
        Me.btnCncl.Name = "btnCncl"
        Me.btnCncl.Size = New System.Drawing.Size(75, 23)
        Me.btnCncl.TabIndex = 2
        Me.btnCncl.Text = "Cancel"
        Me.btnCncl.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(332, 279)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'chkDAA
        '
        Me.chkDAA.AutoSize = True
        Me.chkDAA.BackColor = System.Drawing.SystemColors.Control
        Me.chkDAA.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.chkDAA.Location = New System.Drawing.Point(0, 283)
        Me.chkDAA.Name = "chkDAA"
        Me.chkDAA.Padding = New System.Windows.Forms.Padding(8, 10, 1, 4)
        Me.chkDAA.Size = New System.Drawing.Size(500, 31)
        Me.chkDAA.TabIndex = 3
        Me.chkDAA.TabStop = False
        Me.chkDAA.Text = "Don't ask me this again"
        Me.chkDAA.UseVisualStyleBackColor = True
        Me.chkDAA.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblInstrctns)
        Me.Panel1.Controls.Add(Me.LblSbstnVrbls)
        Me.Panel1.Controls.Add(Me.lblWlcm)
        Me.Panel1.Controls.Add(Me.imgLgo)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(500, 273)
        Me.Panel1.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(3, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(492, 2)
        Me.Label1.TabIndex = 11
        '
        'frmStUp
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCncl
        Me.ClientSize = New System.Drawing.Size(500, 314)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCncl)
        Me.Controls.Add(Me.chkDAA)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Collaboration Addin Setup"
        CType(Me.imgLgo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
