<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommandBarForm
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
    Public WithEvents cmbOELctn As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cmbWELctn As System.Windows.Forms.ComboBox
    Public WithEvents chkSmAbv As System.Windows.Forms.CheckBox
    Public WithEvents _optnBtns_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optnBtns_1 As System.Windows.Forms.RadioButton
    Public optnBtns() As System.Windows.Forms.RadioButton
    Public WithEvents lblCptn As System.Windows.Forms.Label
    Public WithEvents txtCntrlBtnCptn As System.Windows.Forms.TextBox
    Public WithEvents lblTltp As System.Windows.Forms.Label
    Public WithEvents txtCntrlBtnTltp As System.Windows.Forms.TextBox
    Public WithEvents chkCBExplr As System.Windows.Forms.CheckBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtCstmTbLbl As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtGrp1Lbl As System.Windows.Forms.TextBox
    Public WithEvents txtGrp2Lbl As System.Windows.Forms.TextBox
    Public WithEvents txtGrp3Lbl As System.Windows.Forms.TextBox
    Public WithEvents grdGroupLocations As System.Windows.Forms.DataGridView
    Public WithEvents colTab As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents colGrp1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Public WithEvents colGrp2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Public WithEvents colGrp3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCncl As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbOELctn = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbWELctn = New System.Windows.Forms.ComboBox
        Me.chkSmAbv = New System.Windows.Forms.CheckBox
        Me._optnBtns_0 = New System.Windows.Forms.RadioButton
        Me._optnBtns_1 = New System.Windows.Forms.RadioButton
        Me.lblCptn = New System.Windows.Forms.Label
        Me.txtCntrlBtnCptn = New System.Windows.Forms.TextBox
        Me.lblTltp = New System.Windows.Forms.Label
        Me.txtCntrlBtnTltp = New System.Windows.Forms.TextBox
        Me.chkCBExplr = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCstmTbLbl = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtGrp1Lbl = New System.Windows.Forms.TextBox
        Me.txtGrp2Lbl = New System.Windows.Forms.TextBox
        Me.txtGrp3Lbl = New System.Windows.Forms.TextBox
        Me.grdGroupLocations = New System.Windows.Forms.DataGridView
        Me.colTab = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colGrp1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colGrp2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colGrp3 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCncl = New System.Windows.Forms.Button
        CType(Me.grdGroupLocations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Outlook Explorer Location"
        '
        'cmbOELctn
        '
        Me.cmbOELctn.Items.AddRange(New Object() {"Standard", "Menu Bar"})
        Me.cmbOELctn.Location = New System.Drawing.Point(160, 8)
        Me.cmbOELctn.Name = "cmbOELctn"
        Me.cmbOELctn.Size = New System.Drawing.Size(161, 21)
        Me.cmbOELctn.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Word Editor Location"
        '
        'cmbWELctn
        '
        Me.cmbWELctn.Items.AddRange(New Object() {"Standard", "Menu Bar"})
        Me.cmbWELctn.Location = New System.Drawing.Point(160, 36)
        Me.cmbWELctn.Name = "cmbWELctn"
        Me.cmbWELctn.Size = New System.Drawing.Size(161, 21)
        Me.cmbWELctn.TabIndex = 3
        '
        'chkSmAbv
        '
        Me.chkSmAbv.Location = New System.Drawing.Point(336, 38)
        Me.chkSmAbv.Name = "chkSmAbv"
        Me.chkSmAbv.Size = New System.Drawing.Size(121, 17)
        Me.chkSmAbv.TabIndex = 4
        Me.chkSmAbv.Text = "Same as above"
        '
        '_optnBtns_0
        '
        Me._optnBtns_0.Location = New System.Drawing.Point(8, 68)
        Me._optnBtns_0.Name = "_optnBtns_0"
        Me._optnBtns_0.Size = New System.Drawing.Size(177, 17)
        Me._optnBtns_0.TabIndex = 5
        Me._optnBtns_0.Text = "Standard buttons"
        '
        '_optnBtns_1
        '
        Me._optnBtns_1.Location = New System.Drawing.Point(192, 68)
        Me._optnBtns_1.Name = "_optnBtns_1"
        Me._optnBtns_1.Size = New System.Drawing.Size(177, 17)
        Me._optnBtns_1.TabIndex = 6
        Me._optnBtns_1.Text = "Custom command bar button"
        Me.optnBtns = New System.Windows.Forms.RadioButton() {Me._optnBtns_0, Me._optnBtns_1}
        '
        'lblCptn
        '
        Me.lblCptn.Location = New System.Drawing.Point(8, 96)
        Me.lblCptn.Name = "lblCptn"
        Me.lblCptn.Size = New System.Drawing.Size(145, 17)
        Me.lblCptn.TabIndex = 7
        Me.lblCptn.Text = "Button Caption"
        '
        'txtCntrlBtnCptn
        '
        Me.txtCntrlBtnCptn.Location = New System.Drawing.Point(160, 92)
        Me.txtCntrlBtnCptn.Name = "txtCntrlBtnCptn"
        Me.txtCntrlBtnCptn.Size = New System.Drawing.Size(297, 20)
        Me.txtCntrlBtnCptn.TabIndex = 8
        '
        'lblTltp
        '
        Me.lblTltp.Location = New System.Drawing.Point(8, 122)
        Me.lblTltp.Name = "lblTltp"
        Me.lblTltp.Size = New System.Drawing.Size(145, 17)
        Me.lblTltp.TabIndex = 9
        Me.lblTltp.Text = "Button Tooltip"
        '
        'txtCntrlBtnTltp
        '
        Me.txtCntrlBtnTltp.Location = New System.Drawing.Point(160, 118)
        Me.txtCntrlBtnTltp.Name = "txtCntrlBtnTltp"
        Me.txtCntrlBtnTltp.Size = New System.Drawing.Size(297, 20)
        Me.txtCntrlBtnTltp.TabIndex = 10
        '
        'chkCBExplr
        '
        Me.chkCBExplr.Location = New System.Drawing.Point(8, 146)
        Me.chkCBExplr.Name = "chkCBExplr"
        Me.chkCBExplr.Size = New System.Drawing.Size(313, 17)
        Me.chkCBExplr.TabIndex = 11
        Me.chkCBExplr.Text = "Show the command bar in the Outlook Explorer"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 174)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Custom Tab Label"
        '
        'txtCstmTbLbl
        '
        Me.txtCstmTbLbl.Location = New System.Drawing.Point(160, 170)
        Me.txtCstmTbLbl.Name = "txtCstmTbLbl"
        Me.txtCstmTbLbl.Size = New System.Drawing.Size(297, 20)
        Me.txtCstmTbLbl.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 17)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Group 1, 2 and 3 Labels"
        '
        'txtGrp1Lbl
        '
        Me.txtGrp1Lbl.Location = New System.Drawing.Point(160, 196)
        Me.txtGrp1Lbl.Name = "txtGrp1Lbl"
        Me.txtGrp1Lbl.Size = New System.Drawing.Size(97, 20)
        Me.txtGrp1Lbl.TabIndex = 15
        '
        'txtGrp2Lbl
        '
        Me.txtGrp2Lbl.Location = New System.Drawing.Point(260, 196)
        Me.txtGrp2Lbl.Name = "txtGrp2Lbl"
        Me.txtGrp2Lbl.Size = New System.Drawing.Size(97, 20)
        Me.txtGrp2Lbl.TabIndex = 16
        '
        'txtGrp3Lbl
        '
        Me.txtGrp3Lbl.Location = New System.Drawing.Point(360, 196)
        Me.txtGrp3Lbl.Name = "txtGrp3Lbl"
        Me.txtGrp3Lbl.Size = New System.Drawing.Size(97, 20)
        Me.txtGrp3Lbl.TabIndex = 17
        '
        'colTab
        '
        Me.colTab.HeaderText = "Tab"
        Me.colTab.Name = "colTab"
        Me.colTab.ReadOnly = True
        Me.colTab.Width = 180
        '
        'colGrp1
        '
        Me.colGrp1.HeaderText = "Group 1"
        Me.colGrp1.Name = "colGrp1"
        Me.colGrp1.Width = 70
        '
        'colGrp2
        '
        Me.colGrp2.HeaderText = "Group 2"
        Me.colGrp2.Name = "colGrp2"
        Me.colGrp2.Width = 70
        '
        'colGrp3
        '
        Me.colGrp3.HeaderText = "Group 3"
        Me.colGrp3.Name = "colGrp3"
        Me.colGrp3.Width = 70
        '
        'grdGroupLocations
        '
        Me.grdGroupLocations.AllowUserToAddRows = False
        Me.grdGroupLocations.AllowUserToDeleteRows = False
        Me.grdGroupLocations.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTab, Me.colGrp1, Me.colGrp2, Me.colGrp3})
        Me.grdGroupLocations.Location = New System.Drawing.Point(8, 224)
        Me.grdGroupLocations.Name = "grdGroupLocations"
        Me.grdGroupLocations.RowHeadersVisible = False
        Me.grdGroupLocations.Size = New System.Drawing.Size(449, 273)
        Me.grdGroupLocations.TabIndex = 18
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(144, 506)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 19
        Me.cmdOK.Text = "OK"
        '
        'cmdCncl
        '
        Me.cmdCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCncl.Location = New System.Drawing.Point(240, 506)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.Size = New System.Drawing.Size(81, 25)
        Me.cmdCncl.TabIndex = 20
        Me.cmdCncl.Text = "Cancel"
        '
        'CommandBarForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCncl
        Me.ClientSize = New System.Drawing.Size(466, 540)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbOELctn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbWELctn)
        Me.Controls.Add(Me.chkSmAbv)
        Me.Controls.Add(Me._optnBtns_0)
        Me.Controls.Add(Me._optnBtns_1)
        Me.Controls.Add(Me.lblCptn)
        Me.Controls.Add(Me.txtCntrlBtnCptn)
        Me.Controls.Add(Me.lblTltp)
        Me.Controls.Add(Me.txtCntrlBtnTltp)
        Me.Controls.Add(Me.chkCBExplr)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCstmTbLbl)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtGrp1Lbl)
        Me.Controls.Add(Me.txtGrp2Lbl)
        Me.Controls.Add(Me.txtGrp3Lbl)
        Me.Controls.Add(Me.grdGroupLocations)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCncl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCstmzCB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize Command Bar and Ribbon Groups"
        CType(Me.grdGroupLocations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
