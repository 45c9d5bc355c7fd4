Option Compare Text
Option Explicit On

Imports System.Windows.Forms

''' <summary>
''' Blank form titled HTTP. The constructor only runs InitializeComponent, which sizes the window
''' and sets its caption without adding any controls.
''' </summary>
Friend Class frmHTTP
	Const frmHTTP_marker As String = "^*|frmHTTP.frm,$Revision: 2 $,$Date: 5/15/11 4:36p $|"

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
End Class
