Option Strict Off
Option Explicit On
''' <summary>
''' License dialog: corporation name and product key. Loading and OK are passed to the
''' handler routines.
''' </summary>
Friend Class LicenseForm
    Inherits System.Windows.Forms.Form

    Private Sub LicenseForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        onLcnsForm_Load(Me)
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' The form closes only when the confirm routine returns True.
        If onLcnsOK_Click() Then Close()
    End Sub

    Private Sub cmdCncl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCncl.Click
        Close()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
End Class
