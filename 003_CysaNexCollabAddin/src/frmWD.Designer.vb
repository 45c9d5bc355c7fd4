<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWD
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
        Me.optPrmntPrtcpntCd = New System.Windows.Forms.RadioButton
        Me.frmPrmnt = New System.Windows.Forms.GroupBox
        Me.txtPrmntPrtcpntCd = New System.Windows.Forms.TextBox
        Me.optOneTmPrtcpntCd = New System.Windows.Forms.RadioButton
        Me.frmOT = New System.Windows.Forms.GroupBox
        Me.txtOneTmPrtcpntCd = New System.Windows.Forms.TextBox
        Me.ckEmlChkVlu = New System.Windows.Forms.CheckBox
        Me.txtEmlAdrs = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMm1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMm2 = New System.Windows.Forms.TextBox
        Me.ckSvDfltVlus = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCncl = New System.Windows.Forms.Button
        Me.btnRmv = New System.Windows.Forms.Button
        Me.frmPrmnt.SuspendLayout()
        Me.frmOT.SuspendLayout()
        Me.SuspendLayout()
        '
        'optPrmntPrtcpntCd
        '
        Me.optPrmntPrtcpntCd.AutoSize = True
        Me.optPrmntPrtcpntCd.Location = New System.Drawing.Point(12, 12)
        Me.optPrmntPrtcpntCd.Name = "optPrmntPrtcpntCd"
        Me.optPrmntPrtcpntCd.Size = New System.Drawing.Size(180, 17)
        Me.optPrmntPrtcpntCd.TabIndex = 0
        Me.optPrmntPrtcpntCd.TabStop = True
        Me.optPrmntPrtcpntCd.Text = "Use my permanent participant code"
        Me.optPrmntPrtcpntCd.UseVisualStyleBackColor = True
        '
        'frmPrmnt
        '
        Me.frmPrmnt.Controls.Add(Me.txtPrmntPrtcpntCd)
        Me.frmPrmnt.Location = New System.Drawing.Point(12, 35)
        Me.frmPrmnt.Name = "frmPrmnt"
        Me.frmPrmnt.Size = New System.Drawing.Size(360, 50)
        Me.frmPrmnt.TabIndex = 1
        Me.frmPrmnt.TabStop = False
        Me.frmPrmnt.Text = "Permanent participant code"
        '
        'txtPrmntPrtcpntCd
        '
        Me.txtPrmntPrtcpntCd.Location = New System.Drawing.Point(10, 19)
        Me.txtPrmntPrtcpntCd.Name = "txtPrmntPrtcpntCd"
        Me.txtPrmntPrtcpntCd.Size = New System.Drawing.Size(340, 20)
        Me.txtPrmntPrtcpntCd.TabIndex = 0
        '
        'optOneTmPrtcpntCd
        '
        Me.optOneTmPrtcpntCd.AutoSize = True
        Me.optOneTmPrtcpntCd.Location = New System.Drawing.Point(12, 95)
        Me.optOneTmPrtcpntCd.Name = "optOneTmPrtcpntCd"
        Me.optOneTmPrtcpntCd.Size = New System.Drawing.Size(170, 17)
        Me.optOneTmPrtcpntCd.TabIndex = 2
        Me.optOneTmPrtcpntCd.TabStop = True
        Me.optOneTmPrtcpntCd.Text = "Use a one-time participant code"
        Me.optOneTmPrtcpntCd.UseVisualStyleBackColor = True
        '
        'frmOT
        '
        Me.frmOT.Controls.Add(Me.txtOneTmPrtcpntCd)
        Me.frmOT.Controls.Add(Me.ckEmlChkVlu)
        Me.frmOT.Controls.Add(Me.txtEmlAdrs)
        Me.frmOT.Controls.Add(Me.Label1)
        Me.frmOT.Controls.Add(Me.txtMm1)
        Me.frmOT.Controls.Add(Me.Label2)
        Me.frmOT.Controls.Add(Me.txtMm2)
        Me.frmOT.Controls.Add(Me.ckSvDfltVlus)
        Me.frmOT.Location = New System.Drawing.Point(12, 118)
        Me.frmOT.Name = "frmOT"
        Me.frmOT.Size = New System.Drawing.Size(360, 180)
        Me.frmOT.TabIndex = 3
        Me.frmOT.TabStop = False
        Me.frmOT.Text = "One-time participant code"
        '
        'txtOneTmPrtcpntCd
        '
        Me.txtOneTmPrtcpntCd.Location = New System.Drawing.Point(10, 19)
        Me.txtOneTmPrtcpntCd.Name = "txtOneTmPrtcpntCd"
        Me.txtOneTmPrtcpntCd.ReadOnly = True
        Me.txtOneTmPrtcpntCd.Size = New System.Drawing.Size(340, 20)
        Me.txtOneTmPrtcpntCd.TabIndex = 0
        '
        'ckEmlChkVlu
        '
        Me.ckEmlChkVlu.AutoSize = True
        Me.ckEmlChkVlu.Location = New System.Drawing.Point(10, 50)
        Me.ckEmlChkVlu.Name = "ckEmlChkVlu"
        Me.ckEmlChkVlu.Size = New System.Drawing.Size(180, 17)
        Me.ckEmlChkVlu.TabIndex = 1
        Me.ckEmlChkVlu.Text = "Send the report to e-mail address:"
        Me.ckEmlChkVlu.UseVisualStyleBackColor = True
        '
        'txtEmlAdrs
        '
        Me.txtEmlAdrs.Location = New System.Drawing.Point(10, 72)
        Me.txtEmlAdrs.Name = "txtEmlAdrs"
        Me.txtEmlAdrs.Size = New System.Drawing.Size(340, 20)
        Me.txtEmlAdrs.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Memo 1:"
        '
        'txtMm1
        '
        Me.txtMm1.Location = New System.Drawing.Point(70, 99)
        Me.txtMm1.Name = "txtMm1"
        Me.txtMm1.Size = New System.Drawing.Size(280, 20)
        Me.txtMm1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Memo 2:"
        '
        'txtMm2
        '
        Me.txtMm2.Location = New System.Drawing.Point(70, 125)
        Me.txtMm2.Name = "txtMm2"
        Me.txtMm2.Size = New System.Drawing.Size(280, 20)
        Me.txtMm2.TabIndex = 6
        '
        'ckSvDfltVlus
        '
        Me.ckSvDfltVlus.AutoSize = True
        Me.ckSvDfltVlus.Location = New System.Drawing.Point(10, 154)
        Me.ckSvDfltVlus.Name = "ckSvDfltVlus"
        Me.ckSvDfltVlus.Size = New System.Drawing.Size(100, 17)
        Me.ckSvDfltVlus.TabIndex = 7
        Me.ckSvDfltVlus.Text = "Save as default"
        Me.ckSvDfltVlus.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(135, 310)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCncl
        '
        Me.btnCncl.Location = New System.Drawing.Point(216, 310)
        Me.btnCncl.Name = "btnCncl"
        Me.btnCncl.Size = New System.Drawing.Size(75, 23)
        Me.btnCncl.TabIndex = 5
        Me.btnCncl.Text = "Cancel"
        Me.btnCncl.UseVisualStyleBackColor = True
        '
        'btnRmv
        '
        Me.btnRmv.Location = New System.Drawing.Point(297, 310)
        Me.btnRmv.Name = "btnRmv"
        Me.btnRmv.Size = New System.Drawing.Size(75, 23)
        Me.btnRmv.TabIndex = 6
        Me.btnRmv.Text = "&Remove"
        Me.btnRmv.UseVisualStyleBackColor = True
        '
        'frmWD
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCncl
        Me.ClientSize = New System.Drawing.Size(384, 357)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRmv)
        Me.Controls.Add(Me.btnCncl)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.frmOT)
        Me.Controls.Add(Me.optOneTmPrtcpntCd)
        Me.Controls.Add(Me.frmPrmnt)
        Me.Controls.Add(Me.optPrmntPrtcpntCd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmWD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Web Conference"
        Me.frmPrmnt.ResumeLayout(False)
        Me.frmPrmnt.PerformLayout()
        Me.frmOT.ResumeLayout(False)
        Me.frmOT.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optPrmntPrtcpntCd As System.Windows.Forms.RadioButton
    Friend WithEvents frmPrmnt As System.Windows.Forms.GroupBox
    Friend WithEvents txtPrmntPrtcpntCd As System.Windows.Forms.TextBox
    Friend WithEvents optOneTmPrtcpntCd As System.Windows.Forms.RadioButton
    Friend WithEvents frmOT As System.Windows.Forms.GroupBox
    Friend WithEvents txtOneTmPrtcpntCd As System.Windows.Forms.TextBox
    Friend WithEvents ckEmlChkVlu As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmlAdrs As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMm1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMm2 As System.Windows.Forms.TextBox
    Friend WithEvents ckSvDfltVlus As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCncl As System.Windows.Forms.Button
    Friend WithEvents btnRmv As System.Windows.Forms.Button
End Class
