<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMsg))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.pctrCrtcl = New System.Windows.Forms.PictureBox()
        Me.pctrInfrmtn = New System.Windows.Forms.PictureBox()
        Me.Copy_Button = New System.Windows.Forms.Button()
        CType(Me.pctrCrtcl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctrInfrmtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.OK_Button.Location = New System.Drawing.Point(640, 9)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(713, 9)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Visible = False
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Location = New System.Drawing.Point(59, 12)
        Me.lblMsg.MaximumSize = New System.Drawing.Size(540, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(444, 13)
        Me.lblMsg.TabIndex = 1
        Me.lblMsg.Text = "Message ID 1000 - The Collaboration Addin has been registered with JCS Technologie" & _
            "s, Inc."
        '
        'pctrCrtcl
        '
        Me.pctrCrtcl.Image = CType(resources.GetObject("pctrCrtcl.Image"), System.Drawing.Image)
        Me.pctrCrtcl.Location = New System.Drawing.Point(15, 15)
        Me.pctrCrtcl.Name = "pctrCrtcl"
        Me.pctrCrtcl.Size = New System.Drawing.Size(32, 32)
        Me.pctrCrtcl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctrCrtcl.TabIndex = 2
        Me.pctrCrtcl.TabStop = False
        Me.pctrCrtcl.Visible = False
        '
        'pctrInfrmtn
        '
        Me.pctrInfrmtn.Image = CType(resources.GetObject("pctrInfrmtn.Image"), System.Drawing.Image)
        Me.pctrInfrmtn.Location = New System.Drawing.Point(15, 15)
        Me.pctrInfrmtn.Name = "pctrInfrmtn"
        Me.pctrInfrmtn.Size = New System.Drawing.Size(32, 32)
        Me.pctrInfrmtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctrInfrmtn.TabIndex = 3
        Me.pctrInfrmtn.TabStop = False
        Me.pctrInfrmtn.Visible = False
        '
        'Copy_Button
        '
        Me.Copy_Button.Location = New System.Drawing.Point(640, 38)
        Me.Copy_Button.Name = "Copy_Button"
        Me.Copy_Button.Size = New System.Drawing.Size(103, 23)
        Me.Copy_Button.TabIndex = 4
        Me.Copy_Button.Text = "Copy to ClipBoard"
        Me.Copy_Button.UseVisualStyleBackColor = True
        '
        'frmMsg
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(792, 52)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Copy_Button)
        Me.Controls.Add(Me.pctrInfrmtn)
        Me.Controls.Add(Me.pctrCrtcl)
        Me.Controls.Add(Me.lblMsg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(798, 1500)
        Me.MinimizeBox = False
        Me.Name = "frmMsg"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Collaboration Addin for Outlook"
        CType(Me.pctrCrtcl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctrInfrmtn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents pctrCrtcl As System.Windows.Forms.PictureBox
    Friend WithEvents pctrInfrmtn As System.Windows.Forms.PictureBox
    Friend WithEvents Copy_Button As System.Windows.Forms.Button

End Class
