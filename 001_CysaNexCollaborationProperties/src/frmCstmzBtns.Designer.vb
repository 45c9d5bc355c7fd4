<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCstmzBtns
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents frmTyp As System.Windows.Forms.GroupBox
    Friend WithEvents chkSlctTyp As System.Windows.Forms.CheckBox
    Friend WithEvents rdoWebDialogs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSetup As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCSPDefined As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSchedule As System.Windows.Forms.RadioButton
    Friend WithEvents rdoTextHyperlink As System.Windows.Forms.RadioButton
    Friend WithEvents frmAprnc As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAdvncd As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents grpTextHyperlink1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpBtnGrps As System.Windows.Forms.GroupBox
    Friend WithEvents grpBtnStyle As System.Windows.Forms.GroupBox
    Friend WithEvents optStyleAdmin As System.Windows.Forms.RadioButton
    Friend WithEvents optStyleStndrd As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents frmSchdlTxt As System.Windows.Forms.GroupBox
    Friend WithEvents frmWD As System.Windows.Forms.GroupBox
    Friend WithEvents txtPrtcpntCd As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpTextHyperlink2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
