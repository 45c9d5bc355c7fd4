Option Strict Off
Option Explicit On
''' <summary>
''' Properties form; its load is passed to onfrmPrpty_Load.
''' </summary>
Friend Class frmPrpty
    Inherits System.Windows.Forms.Form

    Private Sub frmPrpty_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        onfrmPrpty_Load()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
End Class
