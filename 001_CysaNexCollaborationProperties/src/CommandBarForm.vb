Option Strict Off
Option Explicit On
''' <summary>
''' Command bar and ribbon group dialog. Loading, the option buttons, the same-location checkbox,
''' the group-locations grid and OK are passed to the onCB routines.
''' </summary>
Friend Class CommandBarForm
    Inherits System.Windows.Forms.Form

    Private Sub CommandBarForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        onCBForm_Load(Me)
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' The form closes only when the confirm routine returns True.
        If onCBOK_Click() Then Close()
    End Sub

    Private Sub cmdCncl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCncl.Click
        Close()
    End Sub

    ''' <summary>
    ''' Runs on every change, whether the user clicks the box or the load routine sets it.
    ''' </summary>
    Private Sub chkSmAbv_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSmAbv.CheckStateChanged
        onCBchkSmAbv_Click()
    End Sub

    ''' <summary>
    ''' Runs once per switch, for the option button being checked; its index is its place in the
    ''' optnBtns array.
    ''' </summary>
    Private Sub optnBtns_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optnBtns_0.CheckedChanged, _optnBtns_1.CheckedChanged
        If eventSender.Checked Then onCBoptn_Click(CShort(Array.IndexOf(optnBtns, eventSender)))
    End Sub

    Private Sub grdGroupLocations_CellContentClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdGroupLocations.CellContentClick
        ON_grdGroupLocations_CellContentClick(eventArgs.RowIndex, eventArgs.ColumnIndex)
    End Sub

    ''' <summary>
    ''' The group cells hold CheckState Checked or Unchecked, which the check boxes show and ToArray
    ''' reads with CInt as 1 or 0. The 0 or 1 that InitializeGrid adds, and the True or False of a
    ''' click or of the pair rule, are turned into these.
    ''' </summary>
    Private Sub SetChkCell(ByVal cell As System.Windows.Forms.DataGridViewCell)
        If Not TypeOf cell.Value Is CheckState Then cell.Value = If(CBool(cell.Value), CheckState.Checked, CheckState.Unchecked)
    End Sub

    Private Sub grdGroupLocations_CellValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdGroupLocations.CellValueChanged
        If eventArgs.RowIndex >= 0 AndAlso eventArgs.ColumnIndex > 0 Then SetChkCell(grdGroupLocations.Rows(eventArgs.RowIndex).Cells(eventArgs.ColumnIndex))
    End Sub

    Private Sub grdGroupLocations_RowsAdded(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles grdGroupLocations.RowsAdded
        For i As Integer = 1 To 3
            SetChkCell(grdGroupLocations.Rows(eventArgs.RowIndex).Cells(i))
        Next
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
End Class
