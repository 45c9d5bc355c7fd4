Option Compare Text

Imports Microsoft.Office.Interop
''' <summary>
''' Keeps up to fifteen open Outlook mail items in fixed WithEvents slots. Each item's Close and
''' Send events are forwarded, together with its slot number, to HndlMlCls and HndlMlSnd.
''' GetMailIndx places a new item in the lowest free slot and returns that number. A Close handler
''' empties its slot again, so the fifteen fields act as a small reusable pool shared by all open
''' e-mails. An item's events are seen only after GetMailIndx has stored it, because assigning it to
''' a slot is what attaches the handlers.
''' </summary>
Module modMailItems
    Private Const modMailItems_marker As String = "^*|modMailItems.vb,$Revision: 8 $,$Date: 6/30/13 10:21a $|"

    ''' <summary>
    ''' A slot holding Nothing is free. Because the fields are declared WithEvents, assigning an
    ''' item attaches the matching _Close and _Send handlers below, and setting the field back to
    ''' Nothing detaches them.
    ''' </summary>
    Friend WithEvents m_olMailItem0 As Outlook.MailItem
    Friend WithEvents m_olMailItem1 As Outlook.MailItem
    Friend WithEvents m_olMailItem2 As Outlook.MailItem
    Friend WithEvents m_olMailItem3 As Outlook.MailItem
    Friend WithEvents m_olMailItem4 As Outlook.MailItem
    Friend WithEvents m_olMailItem5 As Outlook.MailItem
    Friend WithEvents m_olMailItem6 As Outlook.MailItem
    Friend WithEvents m_olMailItem7 As Outlook.MailItem
    Friend WithEvents m_olMailItem8 As Outlook.MailItem
    Friend WithEvents m_olMailItem9 As Outlook.MailItem
    Friend WithEvents m_olMailItem10 As Outlook.MailItem
    Friend WithEvents m_olMailItem11 As Outlook.MailItem
    Friend WithEvents m_olMailItem12 As Outlook.MailItem
    Friend WithEvents m_olMailItem13 As Outlook.MailItem
    Friend WithEvents m_olMailItem14 As Outlook.MailItem

    ''' <summary>
    ''' Cancel is not passed on, so HndlMlCls cannot stop the close through it. The item is handed
    ''' over before the slot is cleared; reversing the two steps would give HndlMlCls Nothing.
    ''' </summary>
    Friend Sub m_olMailItem0_Close(ByRef Cancel As Boolean) Handles m_olMailItem0.Close
        ' Send it as Close event of Mail item to HndlMlCls.
        Call HndlMlCls(m_olMailItem0, 0)
        ' Frees slot 0 for the next GetMailIndx call and drops this item's event hookup, so later
        ' events from it no longer arrive here.
        m_olMailItem0 = Nothing
    End Sub

    ''' <summary>
    ''' The slot stays occupied after a send; only the Close handler frees it. Cancel is the value
    ''' Outlook supplies for this send and is handed to HndlMlSnd along with slot number 0.
    ''' </summary>
    Friend Sub m_olMailItem0_Send(ByRef Cancel As Boolean) Handles m_olMailItem0.Send
        ' Send it as Send event of Mail item to HndlMlSnd.
        Call HndlMlSnd(m_olMailItem0, 0, Cancel)
    End Sub

    ''' <summary>
    ''' Slots 1 to 14 repeat the slot 0 pattern with their own index. Adding a slot needs a new
    ''' field, both handlers and a matching branch in GetMailIndx, or the new slot is never filled.
    ''' </summary>
    Friend Sub m_olMailItem1_Close(ByRef Cancel As Boolean) Handles m_olMailItem1.Close
        Call HndlMlCls(m_olMailItem1, 1)
        m_olMailItem1 = Nothing
    End Sub

    Friend Sub m_olMailItem1_Send(ByRef Cancel As Boolean) Handles m_olMailItem1.Send
        Call HndlMlSnd(m_olMailItem1, 1, Cancel)
    End Sub

    Friend Sub m_olMailItem2_Close(ByRef Cancel As Boolean) Handles m_olMailItem2.Close
        Call HndlMlCls(m_olMailItem2, 2)
        m_olMailItem2 = Nothing
    End Sub

    Friend Sub m_olMailItem2_Send(ByRef Cancel As Boolean) Handles m_olMailItem2.Send
        Call HndlMlSnd(m_olMailItem2, 2, Cancel)
    End Sub

    Friend Sub m_olMailItem3_Close(ByRef Cancel As Boolean) Handles m_olMailItem3.Close
        Call HndlMlCls(m_olMailItem3, 3)
        m_olMailItem3 = Nothing
    End Sub

    Friend Sub m_olMailItem3_Send(ByRef Cancel As Boolean) Handles m_olMailItem3.Send
        Call HndlMlSnd(m_olMailItem3, 3, Cancel)
    End Sub

    Friend Sub m_olMailItem4_Close(ByRef Cancel As Boolean) Handles m_olMailItem4.Close
        Call HndlMlCls(m_olMailItem4, 4)
        m_olMailItem4 = Nothing
    End Sub

    Friend Sub m_olMailItem4_Send(ByRef Cancel As Boolean) Handles m_olMailItem4.Send
        Call HndlMlSnd(m_olMailItem4, 4, Cancel)
    End Sub

    Friend Sub m_olMailItem5_Close(ByRef Cancel As Boolean) Handles m_olMailItem5.Close
        Call HndlMlCls(m_olMailItem5, 5)
        m_olMailItem5 = Nothing
    End Sub

    Friend Sub m_olMailItem5_Send(ByRef Cancel As Boolean) Handles m_olMailItem5.Send
        Call HndlMlSnd(m_olMailItem5, 5, Cancel)
    End Sub

    Friend Sub m_olMailItem6_Close(ByRef Cancel As Boolean) Handles m_olMailItem6.Close
        Call HndlMlCls(m_olMailItem6, 6)
        m_olMailItem6 = Nothing
    End Sub

    Friend Sub m_olMailItem6_Send(ByRef Cancel As Boolean) Handles m_olMailItem6.Send
        Call HndlMlSnd(m_olMailItem6, 6, Cancel)
    End Sub

    Friend Sub m_olMailItem7_Close(ByRef Cancel As Boolean) Handles m_olMailItem7.Close
        Call HndlMlCls(m_olMailItem7, 7)
        m_olMailItem7 = Nothing
    End Sub

    Friend Sub m_olMailItem7_Send(ByRef Cancel As Boolean) Handles m_olMailItem7.Send
        Call HndlMlSnd(m_olMailItem7, 7, Cancel)
    End Sub

    Friend Sub m_olMailItem8_Close(ByRef Cancel As Boolean) Handles m_olMailItem8.Close
        Call HndlMlCls(m_olMailItem8, 8)
        m_olMailItem8 = Nothing
    End Sub

    Friend Sub m_olMailItem8_Send(ByRef Cancel As Boolean) Handles m_olMailItem8.Send
        Call HndlMlSnd(m_olMailItem8, 8, Cancel)
    End Sub

    Friend Sub m_olMailItem9_Close(ByRef Cancel As Boolean) Handles m_olMailItem9.Close
        Call HndlMlCls(m_olMailItem9, 9)
        m_olMailItem9 = Nothing
    End Sub

    Friend Sub m_olMailItem9_Send(ByRef Cancel As Boolean) Handles m_olMailItem9.Send
        Call HndlMlSnd(m_olMailItem9, 9, Cancel)
    End Sub

    Friend Sub m_olMailItem10_Close(ByRef Cancel As Boolean) Handles m_olMailItem10.Close
        Call HndlMlCls(m_olMailItem10, 10)
        m_olMailItem10 = Nothing
    End Sub

    Friend Sub m_olMailItem10_Send(ByRef Cancel As Boolean) Handles m_olMailItem10.Send
        Call HndlMlSnd(m_olMailItem10, 10, Cancel)
    End Sub

    Friend Sub m_olMailItem11_Close(ByRef Cancel As Boolean) Handles m_olMailItem11.Close
        Call HndlMlCls(m_olMailItem11, 11)
        m_olMailItem11 = Nothing
    End Sub

    Friend Sub m_olMailItem11_Send(ByRef Cancel As Boolean) Handles m_olMailItem11.Send
        Call HndlMlSnd(m_olMailItem11, 11, Cancel)
    End Sub

    Friend Sub m_olMailItem12_Close(ByRef Cancel As Boolean) Handles m_olMailItem12.Close
        Call HndlMlCls(m_olMailItem12, 12)
        m_olMailItem12 = Nothing
    End Sub

    Friend Sub m_olMailItem12_Send(ByRef Cancel As Boolean) Handles m_olMailItem12.Send
        Call HndlMlSnd(m_olMailItem12, 12, Cancel)
    End Sub

    Friend Sub m_olMailItem13_Close(ByRef Cancel As Boolean) Handles m_olMailItem13.Close
        Call HndlMlCls(m_olMailItem13, 13)
        m_olMailItem13 = Nothing
    End Sub

    Friend Sub m_olMailItem13_Send(ByRef Cancel As Boolean) Handles m_olMailItem13.Send
        Call HndlMlSnd(m_olMailItem13, 13, Cancel)
    End Sub

    Friend Sub m_olMailItem14_Close(ByRef Cancel As Boolean) Handles m_olMailItem14.Close
        Call HndlMlCls(m_olMailItem14, 14)
        m_olMailItem14 = Nothing
    End Sub

    Friend Sub m_olMailItem14_Send(ByRef Cancel As Boolean) Handles m_olMailItem14.Send
        Call HndlMlSnd(m_olMailItem14, 14, Cancel)
    End Sub

    ''' <summary>
    ''' Searches first-fit from slot 0 upward and stores the item in the first empty field. Example:
    ''' slots 0 to 2 are in use and slot 1 is then closed, so the next call stores the item in slot
    ''' 1 and returns 1. No check is made for an item already held, so passing the same item twice
    ''' uses two slots, and its events reach both pairs of handlers.
    ''' </summary>
    Friend Function GetMailIndx(ByVal MlItem As Outlook.MailItem) As Integer

        ' Use the next available object level variable.
        GetMailIndx = 0
        ' The Nothing tests rely on the Close handlers clearing their fields; a slot that is never
        ' cleared is never offered again.
        If m_olMailItem0 Is Nothing Then
            m_olMailItem0 = MlItem
            GetMailIndx = 0
        ElseIf m_olMailItem1 Is Nothing Then
            m_olMailItem1 = MlItem
            GetMailIndx = 1
        ElseIf m_olMailItem2 Is Nothing Then
            m_olMailItem2 = MlItem
            GetMailIndx = 2
        ElseIf m_olMailItem3 Is Nothing Then
            m_olMailItem3 = MlItem
            GetMailIndx = 3
        ElseIf m_olMailItem4 Is Nothing Then
            m_olMailItem4 = MlItem
            GetMailIndx = 4
        ElseIf m_olMailItem5 Is Nothing Then
            m_olMailItem5 = MlItem
            GetMailIndx = 5
        ElseIf m_olMailItem6 Is Nothing Then
            m_olMailItem6 = MlItem
            GetMailIndx = 6
        ElseIf m_olMailItem7 Is Nothing Then
            m_olMailItem7 = MlItem
            GetMailIndx = 7
        ElseIf m_olMailItem8 Is Nothing Then
            m_olMailItem8 = MlItem
            GetMailIndx = 8
        ElseIf m_olMailItem9 Is Nothing Then
            m_olMailItem9 = MlItem
            GetMailIndx = 9
        ElseIf m_olMailItem10 Is Nothing Then
            m_olMailItem10 = MlItem
            GetMailIndx = 10
        ElseIf m_olMailItem11 Is Nothing Then
            m_olMailItem11 = MlItem
            GetMailIndx = 11
        ElseIf m_olMailItem12 Is Nothing Then
            m_olMailItem12 = MlItem
            GetMailIndx = 12
        ElseIf m_olMailItem13 Is Nothing Then
            m_olMailItem13 = MlItem
            GetMailIndx = 13
        ElseIf m_olMailItem14 Is Nothing Then
            ' If this last slot is also taken, no branch runs. The item is not stored, its events
            ' are not tracked, and the function still returns 0, the same value a real slot 0
            ' would return, so callers cannot tell the two cases apart.
            m_olMailItem14 = MlItem
            GetMailIndx = 14
        End If

    End Function

End Module
