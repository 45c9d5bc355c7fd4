<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSchdl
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSbjct = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpStrtDt = New System.Windows.Forms.DateTimePicker
        Me.dtpStrtTm = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpEndDt = New System.Windows.Forms.DateTimePicker
        Me.dtpEndTm = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtLctn = New System.Windows.Forms.TextBox
        Me.ckRmdr = New System.Windows.Forms.CheckBox
        Me.cmbRmdr = New System.Windows.Forms.ComboBox
        Me.ckAdTClndr = New System.Windows.Forms.CheckBox
        Me.ckSvDfltVlus = New System.Windows.Forms.CheckBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCncl = New System.Windows.Forms.Button
        Me.cmdRmv = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Subject:"
        '
        'lblSbjct
        '
        Me.lblSbjct.AutoEllipsis = True
        Me.lblSbjct.Location = New System.Drawing.Point(90, 15)
        Me.lblSbjct.Name = "lblSbjct"
        Me.lblSbjct.Size = New System.Drawing.Size(280, 13)
        Me.lblSbjct.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Start time:"
        '
        'dtpStrtDt
        '
        Me.dtpStrtDt.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpStrtDt.Location = New System.Drawing.Point(90, 41)
        Me.dtpStrtDt.Name = "dtpStrtDt"
        Me.dtpStrtDt.Size = New System.Drawing.Size(130, 20)
        Me.dtpStrtDt.TabIndex = 3
        '
        'dtpStrtTm
        '
        Me.dtpStrtTm.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpStrtTm.Location = New System.Drawing.Point(230, 41)
        Me.dtpStrtTm.Name = "dtpStrtTm"
        Me.dtpStrtTm.ShowUpDown = True
        Me.dtpStrtTm.Size = New System.Drawing.Size(140, 20)
        Me.dtpStrtTm.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "End time:"
        '
        'dtpEndDt
        '
        Me.dtpEndDt.Enabled = False
        Me.dtpEndDt.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpEndDt.Location = New System.Drawing.Point(90, 71)
        Me.dtpEndDt.Name = "dtpEndDt"
        Me.dtpEndDt.Size = New System.Drawing.Size(130, 20)
        Me.dtpEndDt.TabIndex = 6
        '
        'dtpEndTm
        '
        Me.dtpEndTm.Enabled = False
        Me.dtpEndTm.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpEndTm.Location = New System.Drawing.Point(230, 71)
        Me.dtpEndTm.Name = "dtpEndTm"
        Me.dtpEndTm.ShowUpDown = True
        Me.dtpEndTm.Size = New System.Drawing.Size(140, 20)
        Me.dtpEndTm.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Location:"
        '
        'txtLctn
        '
        Me.txtLctn.Location = New System.Drawing.Point(90, 101)
        Me.txtLctn.Name = "txtLctn"
        Me.txtLctn.Size = New System.Drawing.Size(280, 20)
        Me.txtLctn.TabIndex = 9
        '
        'ckRmdr
        '
        Me.ckRmdr.AutoSize = True
        Me.ckRmdr.Location = New System.Drawing.Point(12, 135)
        Me.ckRmdr.Name = "ckRmdr"
        Me.ckRmdr.Size = New System.Drawing.Size(71, 17)
        Me.ckRmdr.TabIndex = 10
        Me.ckRmdr.Text = "Reminder:"
        Me.ckRmdr.UseVisualStyleBackColor = True
        '
        'cmbRmdr
        '
        Me.cmbRmdr.FormattingEnabled = True
        Me.cmbRmdr.Location = New System.Drawing.Point(90, 133)
        Me.cmbRmdr.Name = "cmbRmdr"
        Me.cmbRmdr.Size = New System.Drawing.Size(130, 21)
        Me.cmbRmdr.TabIndex = 11
        '
        'ckAdTClndr
        '
        Me.ckAdTClndr.AutoSize = True
        Me.ckAdTClndr.Location = New System.Drawing.Point(12, 165)
        Me.ckAdTClndr.Name = "ckAdTClndr"
        Me.ckAdTClndr.Size = New System.Drawing.Size(170, 17)
        Me.ckAdTClndr.TabIndex = 12
        Me.ckAdTClndr.Text = "Add the meeting to my calendar"
        Me.ckAdTClndr.UseVisualStyleBackColor = True
        '
        'ckSvDfltVlus
        '
        Me.ckSvDfltVlus.AutoSize = True
        Me.ckSvDfltVlus.Location = New System.Drawing.Point(12, 190)
        Me.ckSvDfltVlus.Name = "ckSvDfltVlus"
        Me.ckSvDfltVlus.Size = New System.Drawing.Size(250, 17)
        Me.ckSvDfltVlus.TabIndex = 13
        Me.ckSvDfltVlus.Text = "Save the reminder and calendar settings as default"
        Me.ckSvDfltVlus.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(133, 222)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 14
        Me.cmdOK.Tag = "NEW"
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCncl
        '
        Me.cmdCncl.Location = New System.Drawing.Point(214, 222)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.Size = New System.Drawing.Size(75, 23)
        Me.cmdCncl.TabIndex = 15
        Me.cmdCncl.Tag = "CANCEL"
        Me.cmdCncl.Text = "Cancel"
        Me.cmdCncl.UseVisualStyleBackColor = True
        '
        'cmdRmv
        '
        Me.cmdRmv.Enabled = False
        Me.cmdRmv.Location = New System.Drawing.Point(295, 222)
        Me.cmdRmv.Name = "cmdRmv"
        Me.cmdRmv.Size = New System.Drawing.Size(75, 23)
        Me.cmdRmv.TabIndex = 16
        Me.cmdRmv.Text = "&Remove"
        Me.cmdRmv.UseVisualStyleBackColor = True
        '
        'frmSchdl
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCncl
        Me.ClientSize = New System.Drawing.Size(384, 269)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdRmv)
        Me.Controls.Add(Me.cmdCncl)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.ckSvDfltVlus)
        Me.Controls.Add(Me.ckAdTClndr)
        Me.Controls.Add(Me.cmbRmdr)
        Me.Controls.Add(Me.ckRmdr)
        Me.Controls.Add(Me.txtLctn)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtpEndTm)
        Me.Controls.Add(Me.dtpEndDt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpStrtTm)
        Me.Controls.Add(Me.dtpStrtDt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblSbjct)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSchdl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Schedule"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSbjct As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpStrtDt As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStrtTm As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpEndDt As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEndTm As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLctn As System.Windows.Forms.TextBox
    Friend WithEvents ckRmdr As System.Windows.Forms.CheckBox
    Friend WithEvents cmbRmdr As System.Windows.Forms.ComboBox
    Friend WithEvents ckAdTClndr As System.Windows.Forms.CheckBox
    Friend WithEvents ckSvDfltVlus As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCncl As System.Windows.Forms.Button
    Friend WithEvents cmdRmv As System.Windows.Forms.Button
End Class
