#Region "Version Information"
'
'$Date: 4/27/13 6:10p $ $Revision: 1 $
'
#End Region

''' <summary>
''' Displays the label's message beside an optional critical or information icon, letting the user
''' dismiss it with OK or copy the text. OK hides the form rather than closing it and resets both
''' icons, so the same instance can be shown again with a freshly chosen icon.
''' </summary>
Friend Class frmMsg

    Private Const frmMsg_marker As String = "^" & "*|frmMsg.frm," & _
                                              "$" & "Revision: 1 $," & _
                                              "$" & "Date: 4/27/13 6:10p $|"

    Private Sub OK_Button_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        NotVisible()
        Me.Hide()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmMsg_Load(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub NotVisible()

        pctrCrtcl.Visible = False
        pctrInfrmtn.Visible = False
    End Sub

    Private Sub Copy_Button_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles Copy_Button.Click

        ' Passing True keeps the text on the clipboard after this process exits.
        Clipboard.SetDataObject(lblMsg.Text, True)


    End Sub
End Class
