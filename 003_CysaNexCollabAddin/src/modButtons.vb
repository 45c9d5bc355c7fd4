Option Compare Text
Option Explicit On

Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports System.Windows.Forms

''' <remarks>
''' This module handles the Outlook User Interface for the addin buttons
''' </remarks>
Module modButtons
    Private Const modButtons_marker As String = _
        "^*|modButtons.vb,$Revision: 2 $,$Date: 12/28/12 7:56p $|"

    '++
    ' Add-in menu button definitios.
    '--
    Friend WithEvents oBtn0 As Office.CommandBarButton
    ''' <summary>
    ''' oBtn0 through oBtn4 each call HndlBtnClck with their own number, 0 to 4, and the clicked
    ''' control's InstanceId.
    ''' </summary>
    Friend WithEvents oBtn1 As Office.CommandBarButton
    Friend WithEvents oBtn2 As Office.CommandBarButton
    Friend WithEvents oBtn3 As Office.CommandBarButton
    Friend WithEvents oBtn4 As Office.CommandBarButton
    ''' <summary>
    ''' Its click goes to HndlRgstrBtn rather than HndlBtnClck, and it carries no button number or
    ''' instance ID.
    ''' </summary>
    Friend WithEvents oRegBtn As Office.CommandBarButton

    '++
    ' MailItem e-mail items
    '--
    Friend WithEvents oBtn10 As Office.CommandBarButton
    ''' <summary>
    ''' oBtn10 to oBtn14 open a new mail and reuse button numbers 0 to 4, taken from the last digit
    ''' of the name. For example, oBtn12 calls HndlBtnClck with 2.
    ''' </summary>
    Friend WithEvents oBtn11 As Office.CommandBarButton
    Friend WithEvents oBtn12 As Office.CommandBarButton
    Friend WithEvents oBtn13 As Office.CommandBarButton
    Friend WithEvents oBtn14 As Office.CommandBarButton

    '++
    ' Appointment in memu events.
    '--
    Friend WithEvents oBtn20 As Office.CommandBarButton
    ''' <summary>
    ''' oBtn20 to oBtn24 do the same for new appointments. So oBtn23 and oBtn3 both reach
    ''' HndlBtnClck with 3 and differ only in the instance ID passed.
    ''' </summary>
    Friend WithEvents oBtn21 As Office.CommandBarButton
    Friend WithEvents oBtn22 As Office.CommandBarButton
    Friend WithEvents oBtn23 As Office.CommandBarButton
    Friend WithEvents oBtn24 As Office.CommandBarButton

    '++
    ' Toolbar Buttons
    '--
    Friend oBtn100 As Office.CommandBarButton
    ''' <summary>
    ''' These are declared without WithEvents, so no Handles clause can bind their Click events, and
    ''' this module handles no clicks from them.
    ''' </summary>
    Friend oBtn101 As Office.CommandBarButton
    Friend oBtn102 As Office.CommandBarButton
    Friend oBtn103 As Office.CommandBarButton
    Friend oBtn104 As Office.CommandBarButton

    ''' <summary>
    ''' The second argument is the clicked control's InstanceId. CancelDefault is left as it came
    ''' in, so Office's own handling of the click is not suppressed.
    ''' </summary>
    Friend Sub oBtn0_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn0.Click
        HndlBtnClck(0, Ctrl.InstanceId, "")
    End Sub

    Friend Sub oBtn1_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn1.Click
        HndlBtnClck(1, Ctrl.InstanceId, "")
    End Sub

    Friend Sub oBtn2_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn2.Click
        HndlBtnClck(2, Ctrl.InstanceId, "")
    End Sub

    Friend Sub oBtn3_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn3.Click
        HndlBtnClck(3, Ctrl.InstanceId, "")
    End Sub

    Friend Sub oBtn4_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn4.Click
        HndlBtnClck(4, Ctrl.InstanceId, "")
    End Sub

    Friend Sub oRegBtn_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oRegBtn.Click
        HndlRgstrBtn()
    End Sub

    ''' <summary>
    ''' The handler creates the mail through the shared application object
    ''' GlobalDeclarations.m_oApp, shows it, and only then asks RbnHndlr for its instance ID. As a
    ''' result, HndlBtnClck receives the new mail's ID instead of the clicked control's InstanceId.
    ''' </summary>
    Friend Sub oBtn10_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn10.Click
        Dim nwMailItm As Outlook.MailItem

        ' CreateItem returns Object. Assigning it to a MailItem relies on implicit conversion,
        ' which matches here because olMailItem requests a mail item.
        nwMailItm = GlobalDeclarations.m_oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
        ' Display opens the new mail in its own window before the ID lookup runs.
        nwMailItm.Display()

        Dim InstID As Integer = RbnHndlr.getMailInstanceID(nwMailItm)

        ' Button number 0 matches oBtn0, so the shared handler takes the same path for both, with
        ' the new mail's ID in place of the control's InstanceId.
        HndlBtnClck(0, InstID, "")
    End Sub

    Friend Sub oBtn11_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn11.Click
        Dim nwMailItm As Outlook.MailItem

        nwMailItm = GlobalDeclarations.m_oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
        nwMailItm.Display()

        Dim InstID As Integer = RbnHndlr.getMailInstanceID(nwMailItm)

        HndlBtnClck(1, InstID, "")
    End Sub

    Friend Sub oBtn12_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn12.Click
        Dim nwMailItm As Outlook.MailItem

        nwMailItm = GlobalDeclarations.m_oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
        nwMailItm.Display()

        Dim InstID As Integer = RbnHndlr.getMailInstanceID(nwMailItm)

        HndlBtnClck(2, InstID, "")
    End Sub

    Friend Sub oBtn13_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn13.Click
        Dim nwMailItm As Outlook.MailItem

        nwMailItm = GlobalDeclarations.m_oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
        nwMailItm.Display()

        Dim InstID As Integer = RbnHndlr.getMailInstanceID(nwMailItm)

        HndlBtnClck(3, InstID, "")
    End Sub

    Friend Sub oBtn14_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn14.Click
        Dim nwMailItm As Outlook.MailItem

        nwMailItm = GlobalDeclarations.m_oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
        nwMailItm.Display()

        Dim InstID As Integer = RbnHndlr.getMailInstanceID(nwMailItm)

        ' This is the last mail button, with number 4 like oBtn4.
        HndlBtnClck(4, InstID, "")
    End Sub

    Friend Sub oBtn20_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn20.Click
        Dim nwApntmntItm As Outlook.AppointmentItem

        ' olAppointmentItem creates a new, unsaved appointment. The result is converted to
        ' AppointmentItem the same way as in the mail case.
        nwApntmntItm = GlobalDeclarations.m_oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olAppointmentItem)
        nwApntmntItm.Display()

        ' The appointment lookup replaces getMailInstanceID; otherwise the steps match oBtn10 to
        ' oBtn14.
        Dim InstID As Integer = RbnHndlr.getAppointmentInstanceID(nwApntmntItm)

        HndlBtnClck(0, InstID, "")
    End Sub

    Friend Sub oBtn21_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn21.Click
        Dim nwApntmntItm As Outlook.AppointmentItem

        nwApntmntItm = GlobalDeclarations.m_oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olAppointmentItem)
        nwApntmntItm.Display()

        Dim InstID As Integer = RbnHndlr.getAppointmentInstanceID(nwApntmntItm)

        HndlBtnClck(1, InstID, "")
    End Sub

    Friend Sub oBtn22_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn22.Click
        Dim nwApntmntItm As Outlook.AppointmentItem

        nwApntmntItm = GlobalDeclarations.m_oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olAppointmentItem)
        nwApntmntItm.Display()

        Dim InstID As Integer = RbnHndlr.getAppointmentInstanceID(nwApntmntItm)

        HndlBtnClck(2, InstID, "")
    End Sub

    Friend Sub oBtn23_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn23.Click
        Dim nwApntmntItm As Outlook.AppointmentItem

        nwApntmntItm = GlobalDeclarations.m_oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olAppointmentItem)
        nwApntmntItm.Display()

        Dim InstID As Integer = RbnHndlr.getAppointmentInstanceID(nwApntmntItm)

        HndlBtnClck(3, InstID, "")
    End Sub

    Friend Sub oBtn24_Click1(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
            ByRef CancelDefault As Boolean) Handles oBtn24.Click
        Dim nwApntmntItm As Outlook.AppointmentItem

        nwApntmntItm = GlobalDeclarations.m_oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olAppointmentItem)
        nwApntmntItm.Display()

        Dim InstID As Integer = RbnHndlr.getAppointmentInstanceID(nwApntmntItm)

        ' Button number 4 again: oBtn4, oBtn14 and oBtn24 all reach HndlBtnClck with 4 and are
        ' told apart only by the instance ID.
        HndlBtnClck(4, InstID, "")
    End Sub

End Module
