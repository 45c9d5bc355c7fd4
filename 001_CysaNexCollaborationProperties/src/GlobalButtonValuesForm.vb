Option Strict Off
Option Explicit On
''' <summary>
''' Global button values dialog: edit access, profile button and insertion point. Loading and OK are passed to the
''' handler routines.
''' </summary>
Friend Class GlobalButtonValuesForm
    Inherits System.Windows.Forms.Form

    Private Sub GlobalButtonValuesForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        onGlblBtnVlus_Load()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' The form closes only when the confirm routine returns True.
        If onGlblBtnVlusOK_Click() Then Close()
    End Sub

    Private Sub cmdCncl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCncl.Click
        Close()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
End Class
