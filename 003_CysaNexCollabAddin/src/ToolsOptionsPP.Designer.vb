<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolsOptionsPP
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents lblCptn As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCptn = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblCptn
        '
        Me.lblCptn.AutoSize = True
        Me.lblCptn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCptn.Location = New System.Drawing.Point(12, 12)
        Me.lblCptn.Name = "lblCptn"
        Me.lblCptn.Size = New System.Drawing.Size(80, 13)
        Me.lblCptn.TabIndex = 0
        Me.lblCptn.Text = "Collaboration"
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(12, 36)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(380, 40)
        Me.lblInfo.TabIndex = 1
        Me.lblInfo.Text = "The Collaboration Addin settings are changed in Preferences (File > Collaboration > Preferences)."
        '
        'ToolsOptionsPP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblCptn)
        Me.Controls.Add(Me.lblInfo)
        Me.Name = "ToolsOptionsPP"
        Me.Size = New System.Drawing.Size(404, 300)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
