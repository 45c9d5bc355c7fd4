Option Compare Text
Option Explicit On

Imports System.Windows.Forms

''' <summary>
''' Message dialog with a label, two icons and a copy button. OK sets DialogResult to OK, clears
''' both icons and hides the form without closing it. Cancel closes it, and the copy button places
''' the label text on the clipboard.
''' </summary>
Friend Class frmMsg
	Const frmMsg_marker As String = "^*|frmMsg.frm,$Revision: 2 $,$Date: 11/27/12 11:16p $|"

	Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        NotVisible()
        Me.Hide()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub frmMsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub NotVisible()
        pctrCrtcl.Visible = False
        pctrInfrmtn.Visible = False
    End Sub

    Private Sub Copy_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy_Button.Click
        ' The True argument keeps the text on the clipboard after the application exits.
        Clipboard.SetDataObject(lblMsg.Text, True)
    End Sub
End Class
