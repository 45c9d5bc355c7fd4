Option Compare Text
Option Explicit On

Imports System.Windows.Forms

''' <summary>
''' Schedule dialog that modSchdl.DoSchdl shows for a mail. Load fills it from g_objSchdl through
''' onSchdlFormLoad; moving the start date or time moves the end by g_objSchdl.Drtn (UpdtEndDtTm).
''' OK stores the values through onSchdlcmdOKClick and leaves g_LineChanges at 1 (insert), or sets
''' 2 when DoSchdl tagged it REPLACE. Cancel sets 0 so the mail is left alone, and unloads a
''' schedule that was never inserted (tag CANCEL). Remove sets 3 and unloads the schedule. The form
''' is hidden, not closed, so DoSchdl can show it again with its values.
''' </summary>
Friend Class frmSchdl

    Private Sub frmSchdl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' onSchdlFormLoad adds the reminder entries, so a second load starts from an empty list.
        cmbRmdr.Items.Clear()
        onSchdlFormLoad()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' On False the reminder text is invalid and the dialog stays open.
        If onSchdlcmdOKClick() Then
            If cmdOK.Tag.ToString = "REPLACE" Then g_LineChanges = g_CHANGE
            g_objSchdl.Unld = False
            Me.Hide()
        End If
    End Sub

    Private Sub cmdCncl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCncl.Click
        g_LineChanges = g_NONE
        g_objSchdl.Unld = (cmdCncl.Tag.ToString = "CANCEL")
        Me.Hide()
    End Sub

    Private Sub cmdRmv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRmv.Click
        g_LineChanges = g_DELETE
        g_objSchdl.Unld = True
        Me.Hide()
    End Sub

    ' Both start pickers hold the same date and time (onSchdlcmdOKClick reads the start from
    ' dtpStrtDt, UpdtEndDtTm from dtpStrtTm); each shows and edits its own part of it.
    Private Sub dtpStrtDt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStrtDt.ValueChanged
        dtpStrtTm.Value = dtpStrtDt.Value
    End Sub

    Private Sub dtpStrtTm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStrtTm.ValueChanged
        dtpStrtDt.Value = dtpStrtTm.Value
        UpdtEndDtTm()
    End Sub
End Class
