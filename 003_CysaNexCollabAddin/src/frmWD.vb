Option Compare Text
Option Explicit On

Imports System.Windows.Forms

''' <summary>
''' Web Dialogs participant-code dialog that modWbDlgs.DoWD shows. The two options choose the
''' permanent code or a one-time code from the conference server (onOptPrtcpntCd_Click); the
''' one-time frame also carries that conference's report settings, read from the server on load
''' when the item already holds a one-time code and copied into g_objWD before onWDbtnOKClick
''' sends them. Cancel sets g_LineChanges 0 so the item is left alone, and unloads g_objWD when
''' nothing was inserted yet (tag CANCEL). Remove frees the one-time conference on the server and
''' unloads g_objWD with g_LineChanges 3, so DoWD deletes the item's PC property.
''' </summary>
Friend Class frmWD

    Private Sub frmWD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trim(g_objWD.OTPrtcpntCd) <> "" Then DoGetAllocatedConference()
        ckEmlChkVlu.CheckState = g_objWD.EmlChkVlu
        txtEmlAdrs.Text = g_objWD.EmlAdrs
        txtMm1.Text = g_objWD.Mm1
        txtMm2.Text = g_objWD.Mm2
        ckSvDfltVlus.CheckState = g_objWD.SvDfltVlus
        onWDFormLoad(Me)
    End Sub

    ' Checked rather than Click, so that onWDFormLoad's choice of option also fills the code boxes.
    Private Sub optPrmntPrtcpntCd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPrmntPrtcpntCd.CheckedChanged
        If optPrmntPrtcpntCd.Checked Then onOptPrtcpntCd_Click(0, Me)
    End Sub

    Private Sub optOneTmPrtcpntCd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOneTmPrtcpntCd.CheckedChanged
        If optOneTmPrtcpntCd.Checked Then onOptPrtcpntCd_Click(1, Me)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        With g_objWD
            .EmlChkVlu = ckEmlChkVlu.CheckState
            .EmlAdrs = txtEmlAdrs.Text
            .Mm1 = txtMm1.Text
            .Mm2 = txtMm2.Text
            .SvDfltVlus = ckSvDfltVlus.CheckState
            .Unld = False
        End With
        If onWDbtnOKClick(Me) Then Me.Close()
    End Sub

    Private Sub btnCncl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCncl.Click
        g_LineChanges = g_NONE
        g_objWD.Unld = (btnCncl.Tag.ToString = "CANCEL")
        Me.Close()
    End Sub

    Private Sub btnRmv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRmv.Click
        If Trim(g_objWD.OTPrtcpntCd) <> "" Then DoRemoveAllocatedConference()
        g_objWD.Unld = True
        g_LineChanges = g_DELETE
        Me.Close()
    End Sub
End Class
