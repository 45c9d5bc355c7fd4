Option Strict Off
Option Explicit On
''' <summary>
''' Dialog class whose event handlers stay thin: loading, the checkbox toggle and OK are passed to
''' the onLogo routines. Each of the six text boxes selects all its text on entry and filters every
''' keystroke through ValidChar.
''' </summary>
Friend Class LogoForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change to the alternate-logo checkbox, whether the user clicks it or code sets
    ''' it, such as the load routine.
    ''' </summary>
    Private Sub chkUseLogoFl_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUseLogoFl.CheckStateChanged
        ' The work is skipped only while the constructor runs. Once New returns, the flag stays
        ' False for the life of the form, so checkbox changes made later during Load still reach
        ' the routine below.
        If IsInitializing Then Exit Sub
        onLogochkUseLogoFl_Click()
    End Sub

    'UPGRADE_WARNING: Event cmdCncl.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdCncl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCncl.Click
        ' The designer also makes this button the form's CancelButton with a Cancel DialogResult,
        ' so pressing Esc arrives here too.
        Close()
    End Sub

    'UPGRADE_WARNING: Event cmdOK.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' The form closes only when the confirm routine returns True. On False it stays open with
        ' the user's entries intact so they can be corrected.
        If onLogocmdOK_Click() Then Close()
    End Sub

    'UPGRADE_WARNING: Event LogoForm.Load may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub frmCstmzLogo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Load fires after New has finished, so IsInitializing is already False while the shared
        ' load routine fills the controls.
        onLogoForm_Load()
    End Sub

    ''' <summary>
    ''' Entering the field selects its whole contents, so typing replaces the old file name instead
    ''' of inserting into it.
    ''' </summary>
    Private Sub txtDsplyLogoFlNm_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDsplyLogoFlNm.Enter
        'UPGRADE_WARNING: TextBox property txtDsplyLogoFlNm.SelectionLength is new and has a different behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0E4FC002-21A4-408F-AC8D-CFF75A0BAAC0"'
        Dim tBox As System.Windows.Forms.TextBox = txtDsplyLogoFlNm
        tBox.SelectionStart = 0
        'UPGRADE_WARNING: TextBox method txtDsplyLogoFlNm.SetSelection has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC3D8FAB10"'
        tBox.SelectionLength = Len(tBox.Text)
        ' Clearing this local reference leaves the text box itself untouched.
        tBox = Nothing
    End Sub

    ''' <summary>
    ''' Filters each typed character: ValidChar decides, and a rejected one is swallowed with a
    ''' beep.
    ''' </summary>
    Private Sub txtDsplyLogoFlNm_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDsplyLogoFlNm.KeyPress
        ' Example: typing 'a' gives 97; if ValidChar accepts it, it is written back unchanged as
        ' Chr(97).
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If Not ValidChar(KeyAscii) Then
            ' Zero marks a rejected key. It becomes Chr(0) below, and Handled then stops the text
            ' box from inserting anything.
            KeyAscii = 0
            Beep()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Setting Handled is what keeps the rejected key out of the text box; a zero is only ever
        ' produced by the rejection branch above.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same select-all-on-entry behaviour for the alternate hyperlink. An empty box gives a
    ''' selection of length 0, which just places the caret at the start.
    ''' </summary>
    Private Sub txtDsplyLogoHprlnk_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDsplyLogoHprlnk.Enter
        'UPGRADE_WARNING: TextBox property txtDsplyLogoHprlnk.SelectionLength is new and has a different behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0E4FC002-21A4-408F-AC8D-CFF75A0BAAC0"'
        Dim tBox As System.Windows.Forms.TextBox = txtDsplyLogoHprlnk
        tBox.SelectionStart = 0
        'UPGRADE_WARNING: TextBox method txtDsplyLogoHprlnk.SetSelection has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC3D8FAB10"'
        tBox.SelectionLength = Len(tBox.Text)
        tBox = Nothing
    End Sub

    ''' <summary>
    ''' Same keystroke filter as the alternate file-name field, applied to the alternate hyperlink.
    ''' </summary>
    Private Sub txtDsplyLogoHprlnk_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDsplyLogoHprlnk.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If Not ValidChar(KeyAscii) Then
            KeyAscii = 0
            Beep()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole alternate logo caption on entry so it can be overwritten in one go.
    ''' </summary>
    Private Sub txtDsplyLogoTxt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDsplyLogoTxt.Enter
        'UPGRADE_WARNING: TextBox property txtDsplyLogoTxt.SelectionLength is new and has a different behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0E4FC002-21A4-408F-AC8D-CFF75A0BAAC0"'
        Dim tBox As System.Windows.Forms.TextBox = txtDsplyLogoTxt
        tBox.SelectionStart = 0
        'UPGRADE_WARNING: TextBox method txtDsplyLogoTxt.SetSelection has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC3D8FAB10"'
        tBox.SelectionLength = Len(tBox.Text)
        tBox = Nothing
    End Sub

    ''' <summary>
    ''' Same keystroke filter, applied to the alternate logo caption.
    ''' </summary>
    Private Sub txtDsplyLogoTxt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDsplyLogoTxt.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If Not ValidChar(KeyAscii) Then
            KeyAscii = 0
            Beep()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Select-all on entry for the licensed logo file name.
    ''' </summary>
    Private Sub txtLogoFlNm_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogoFlNm.Enter
        'UPGRADE_WARNING: TextBox property txtLogoFlNm.SelectionLength is new and has a different behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0E4FC002-21A4-408F-AC8D-CFF75A0BAAC0"'
        Dim tBox As System.Windows.Forms.TextBox = txtLogoFlNm
        tBox.SelectionStart = 0
        'UPGRADE_WARNING: TextBox method txtLogoFlNm.SetSelection has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC3D8FAB10"'
        tBox.SelectionLength = Len(tBox.Text)
        tBox = Nothing
    End Sub

    ''' <summary>
    ''' Same keystroke filter for the licensed logo file name. Rejected keys beep and are discarded;
    ''' accepted keys pass through unchanged.
    ''' </summary>
    Private Sub txtLogoFlNm_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLogoFlNm.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If Not ValidChar(KeyAscii) Then
            KeyAscii = 0
            Beep()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Select-all on entry for the licensed logo hyperlink.
    ''' </summary>
    Private Sub TxtLogoHprlnk_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtLogoHprlnk.Enter
        'UPGRADE_WARNING: TextBox property TxtLogoHprlnk.SelectionLength is new and has a different behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0E4FC002-21A4-408F-AC8D-CFF75A0BAAC0"'
        Dim tBox As System.Windows.Forms.TextBox = TxtLogoHprlnk
        tBox.SelectionStart = 0
        'UPGRADE_WARNING: TextBox method TxtLogoHprlnk.SetSelection has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC3D8FAB10"'
        tBox.SelectionLength = Len(tBox.Text)
        tBox = Nothing
    End Sub

    ''' <summary>
    ''' Same keystroke filter for the licensed logo hyperlink.
    ''' </summary>
    Private Sub TxtLogoHprlnk_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtLogoHprlnk.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If Not ValidChar(KeyAscii) Then
            KeyAscii = 0
            Beep()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Select-all on entry for the licensed logo caption.
    ''' </summary>
    Private Sub txtLogoTxt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogoTxt.Enter
        'UPGRADE_WARNING: TextBox property txtLogoTxt.SelectionLength is new and has a different behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0E4FC002-21A4-408F-AC8D-CFF75A0BAAC0"'
        Dim tBox As System.Windows.Forms.TextBox = txtLogoTxt
        tBox.SelectionStart = 0
        'UPGRADE_WARNING: TextBox method txtLogoTxt.SetSelection has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC3D8FAB10"'
        tBox.SelectionLength = Len(tBox.Text)
        tBox = Nothing
    End Sub

    ''' <summary>
    ''' Same keystroke filter for the licensed logo caption. All six KeyPress handlers must stay
    ''' identical if ValidChar's rules are to apply uniformly.
    ''' </summary>
    Private Sub txtLogoTxt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLogoTxt.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If Not ValidChar(KeyAscii) Then
            KeyAscii = 0
            Beep()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Const frmCstmzLogo_marker As String = "^*|frmCstmzLogo.frm,$Revision: 1 $,$Date: 4/27/13 6:10p $|"
    ''' <summary>
    ''' Guard flag read by change-event handlers so that events raised while the constructor builds
    ''' the controls do nothing.
    ''' </summary>
    Private Property IsInitializing() As Boolean
        'this property is used by the routines called by a change event to exit if True
        Get
            Return _IsInitializing
        End Get
        Set(ByVal value As Boolean)
            _IsInitializing = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field. It starts False and is True only during New.
    ''' </summary>
    Private _IsInitializing As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()

        ' Raised before InitializeComponent because the designer code sets control properties, and
        ' setting them can raise change events such as CheckStateChanged.
        IsInitializing = True           'set this when the form initializes in case any change events exist

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Cleared immediately after construction, so later changes made by the user or by the load
        ' routine are handled normally.
        IsInitializing = False

    End Sub
End Class
