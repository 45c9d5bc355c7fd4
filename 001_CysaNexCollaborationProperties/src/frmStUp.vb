Option Explicit On
Option Strict On


''' <summary>
''' Code half of the partial form; the designer half declares the controls and builds them in
''' InitializeComponent.
''' </summary>
Friend Class frmStUp
#Const frmStUp_Inc = True
    Private Const frmStUp_marker As String = "^*|frmStUp.frm,$Revision: 6 $,$Date: 1/05/13 12:15a $|"

    ''' <summary>
    ''' InitializeComponent must run before anything else, since every handler below uses controls
    ''' it creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private _HideForm As Boolean
    ''' <summary>
    ''' Read only after ON_frmStUp_btnOK_Click returns: True hides the dialog, False keeps it open.
    ''' Starts as False.
    ''' </summary>
    Friend Property HideForm() As Boolean
        Get
            Return _HideForm
        End Get
        Set(ByVal Value As Boolean)
            _HideForm = Value
        End Set
    End Property

    ''' <summary>
    ''' Esc also reaches this handler, because the designer makes btnCncl the CancelButton.
    ''' </summary>
    Private Sub btnCncl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCncl.Click
#If DEBUGIT Then

        If g_DBGFlg Then
            MsgBox("frmStUp_btnCncl.Click()", MSGBOX_STYL, APPLCTN_NM)
        End If
#End If
        g_Cancel = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Enter also reaches this handler through AcceptButton. g_Cancel is cleared first, so every
    ''' path from here leaves it False.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
#If DEBUGIT Then

        If g_DBGFlg Then
            MsgBox("frmStUp_btnOK.Click()", MSGBOX_STYL, APPLCTN_NM)
        End If
#End If
        g_Cancel = False
        ' When the welcome text is showing there is no setup step to run, so OK only dismisses.
        If lblWlcm.Visible Then
            Me.DialogResult = DialogResult.OK
        Else
            ' The setup step runs first and HideForm is checked afterwards, so a HideForm value
            ' set during the step decides this click.
            ON_frmStUp_btnOK_Click(Me)
            If Me.HideForm Then
                Me.DialogResult = DialogResult.OK
            Else
                ' The dialog stays up for another try, with focus off the buttons as in Activated.
                Panel1.Focus()
            End If
        End If
    End Sub

    Private Sub frmStUp_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so focus always returns to Panel1 rather than staying on a
        ' button.
        Panel1.Focus()
    End Sub

    Private Sub frmStUp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
#If DEBUGIT Then

        If g_DBGFlg Then
            MsgBox("frmStUp_Closing()", MSGBOX_STYL, APPLCTN_NM)
        End If
#End If
        ' Only user closes, such as the title-bar X or Alt+F4, count as cancel; closes from code
        ' leave g_Cancel as it was.
        If e.CloseReason = CloseReason.UserClosing AndAlso DialogResult <> DialogResult.OK Then
            g_Cancel = True
        End If
    End Sub

    Private Sub txtLst_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
#If DEBUGIT Then

        If g_DBGFlg Then
            MsgBox("frmStUp_txtLst_GotFocus()", MSGBOX_STYL, APPLCTN_NM)
        End If
#End If
    End Sub

    Private Sub txtPrmtr_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
#If DEBUGIT Then

        If g_DBGFlg Then
            MsgBox("frmStUp_txtPrmtr_GotFocus()", MSGBOX_STYL, APPLCTN_NM)
        End If
#End If
    End Sub

    Private Sub frmStUp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
#If DEBUGIT Then
        If g_DBGFlg Then
            MsgBox("frmStUp_Load()", MSGBOX_STYL, APPLCTN_NM)
        End If
#End If
        ' Keeps the setup dialog above other windows while it is shown.
        TopMost = True
    End Sub

End Class
