Option Compare Text
Option Explicit On

Imports Microsoft.Office.Interop
Imports System.Windows.Forms

''' <remarks>
''' This module handles Outlook events related to apppointment items.
'''
''' The following apppointment item collaboration events are not handled because they cannot work in Outlook:
'''     BeforeCheckNames,CustomAction,CustomPropertyChange,ForwardEx,Open,PropertyChange,ReplyAllEx,ReplyEx,Write
''' </remarks>
Module modAppointmentItems
    Private Const modAppointmentItems_marker As String = _
        "^*|modAppointmentItems.vb,$Revision: 9 $,$Date: 7/07/13 10:38p $|"

    '++
    ' Monitored item declarations.
    '--
    Friend WithEvents m_olAppointmentItem0 As Outlook.AppointmentItem
    ''' <summary>
    ''' Each field is one slot, numbered 0 to 14 by its suffix, and a field holding Nothing is a
    ''' free slot. GetApntmntIndx fills free slots and each Close handler empties its own. The
    ''' suffix is also the index that slot's handlers pass to HndlApntmntCls and HndlApntmntSnd.
    ''' </summary>
    Friend WithEvents m_olAppointmentItem1 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem2 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem3 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem4 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem5 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem6 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem7 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem8 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem9 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem10 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem11 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem12 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem13 As Outlook.AppointmentItem
    ''' <summary>
    ''' This is the last slot and no field follows it, so this module holds at most fifteen
    ''' appointments at one time.
    ''' </summary>
    Friend WithEvents m_olAppointmentItem14 As Outlook.AppointmentItem

    '''<summary>
    ''' Handle an appointment item's close event for item 0.
    ''' </summary>
    Friend Sub m_olAppointmentItem0_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem0.Close
        ' HndlApntmntCls runs with the slot number before the field is cleared, so slot 0 still
        ' holds the closing item while it runs. Cancel is not passed on, so nothing in this
        ' handler can stop the close.
        HndlApntmntCls(0)
        ' Emptying the field frees slot 0. The next GetApntmntIndx call tests slot 0 first and
        ' will store the new appointment here. Without this line, slot 0 would stay taken after
        ' its appointment closed.
        m_olAppointmentItem0 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 0.
    ''' </summary>
    Friend Sub m_olAppointmentItem0_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem0.Send
        ' Cancel goes to HndlApntmntSnd together with the slot number. The slot is cleared only on
        ' close, not on send, so the item stays in its slot after a send until its Close handler
        ' runs.
        HndlApntmntSnd(0, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 1.
    ''' </summary>
    Friend Sub m_olAppointmentItem1_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem1.Close
        HndlApntmntCls(1)
        ' Example: slots 0 and 1 are taken and slot 1 closes. This line frees slot 1 while slot 0
        ' stays held, so the next GetApntmntIndx call returns 1.
        m_olAppointmentItem1 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 1.
    ''' </summary>
    Friend Sub m_olAppointmentItem1_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem1.Send
        HndlApntmntSnd(1, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 2.
    ''' </summary>
    Friend Sub m_olAppointmentItem2_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem2.Close
        HndlApntmntCls(2)
        m_olAppointmentItem2 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 2.
    ''' </summary>
    Friend Sub m_olAppointmentItem2_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem2.Send
        HndlApntmntSnd(2, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 3.
    ''' </summary>
    Friend Sub m_olAppointmentItem3_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem3.Close
        HndlApntmntCls(3)
        m_olAppointmentItem3 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 3.
    ''' </summary>
    Friend Sub m_olAppointmentItem3_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem3.Send
        HndlApntmntSnd(3, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 4.
    ''' </summary>
    Friend Sub m_olAppointmentItem4_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem4.Close
        HndlApntmntCls(4)
        m_olAppointmentItem4 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 4.
    ''' </summary>
    Friend Sub m_olAppointmentItem4_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem4.Send
        HndlApntmntSnd(4, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 5.
    ''' </summary>
    Friend Sub m_olAppointmentItem5_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem5.Close
        HndlApntmntCls(5)
        ' Once slot 5 is cleared, a later appointment lands here only if slots 0 to 4 are all
        ' still taken at that moment.
        m_olAppointmentItem5 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 5.
    ''' </summary>
    Friend Sub m_olAppointmentItem5_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem5.Send
        HndlApntmntSnd(5, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 6.
    ''' </summary>
    Friend Sub m_olAppointmentItem6_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem6.Close
        HndlApntmntCls(6)
        m_olAppointmentItem6 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 6.
    ''' </summary>
    Friend Sub m_olAppointmentItem6_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem6.Send
        HndlApntmntSnd(6, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 7.
    ''' </summary>
    Friend Sub m_olAppointmentItem7_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem7.Close
        HndlApntmntCls(7)
        ' At the time an appointment was stored here, slots 0 to 6 were all taken, because
        ' GetApntmntIndx always tries lower slots first.
        m_olAppointmentItem7 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 7.
    ''' </summary>
    Friend Sub m_olAppointmentItem7_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem7.Send
        HndlApntmntSnd(7, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 8.
    ''' </summary>
    Friend Sub m_olAppointmentItem8_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem8.Close
        HndlApntmntCls(8)
        m_olAppointmentItem8 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 8.
    ''' </summary>
    Friend Sub m_olAppointmentItem8_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem8.Send
        HndlApntmntSnd(8, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 9.
    ''' </summary>
    Friend Sub m_olAppointmentItem9_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem9.Close
        HndlApntmntCls(9)
        ' Freeing slot 9 leaves slots 10 to 14 as they are. Slots are never moved or compacted
        ' when one of them becomes free.
        m_olAppointmentItem9 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 9.
    ''' </summary>
    Friend Sub m_olAppointmentItem9_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem9.Send
        HndlApntmntSnd(9, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 10.
    ''' </summary>
    Friend Sub m_olAppointmentItem10_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem10.Close
        HndlApntmntCls(10)
        m_olAppointmentItem10 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 10.
    ''' </summary>
    Friend Sub m_olAppointmentItem10_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem10.Send
        HndlApntmntSnd(10, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 11.
    ''' </summary>
    Friend Sub m_olAppointmentItem11_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem11.Close
        HndlApntmntCls(11)
        m_olAppointmentItem11 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 11.
    ''' </summary>
    Friend Sub m_olAppointmentItem11_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem11.Send
        HndlApntmntSnd(11, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 12.
    ''' </summary>
    Friend Sub m_olAppointmentItem12_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem12.Close
        HndlApntmntCls(12)
        m_olAppointmentItem12 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 12.
    ''' </summary>
    Friend Sub m_olAppointmentItem12_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem12.Send
        HndlApntmntSnd(12, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 13.
    ''' </summary>
    Friend Sub m_olAppointmentItem13_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem13.Close
        HndlApntmntCls(13)
        m_olAppointmentItem13 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 13.
    ''' </summary>
    Friend Sub m_olAppointmentItem13_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem13.Send
        HndlApntmntSnd(13, Cancel)
    End Sub

    '''<summary>
    ''' Handle an appointment item's close event for item 14.
    ''' </summary>
    Friend Sub m_olAppointmentItem14_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem14.Close
        HndlApntmntCls(14)
        ' Clearing slot 14 makes the last slot free again, and it is the slot GetApntmntIndx tries
        ' last.
        m_olAppointmentItem14 = Nothing
    End Sub

    '''<summary>
    ''' Handle an appointment item's send event for item 14.
    ''' </summary>
    Friend Sub m_olAppointmentItem14_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem14.Send
        ' Slot numbers stop at 14, so HndlApntmntSnd never receives a number above 14 from this
        ' module.
        HndlApntmntSnd(14, Cancel)
    End Sub

    '''<summary>
    ''' Stores the Outlook appointment item in the first free monitored slot
    ''' and returns the slot's item number.
    '''</summary>
    Friend Function GetApntmntIndx(ByVal AptmntItem As Outlook.AppointmentItem) As Integer
        ' The chain tests the slots in ascending order and stores the item in the first one that
        ' is Nothing, so lower slots are always reused first.
        Dim IndexNum As Integer = 0

        ' Example: slots 0, 1 and 3 hold appointments and slot 2 was freed by its Close handler.
        ' The tests for slots 0 and 1 fail and slot 2 passes, so the item is stored there and 2 is
        ' returned. Slot 3 is never tested.
        If m_olAppointmentItem0 Is Nothing Then
            ' The reference stays here until m_olAppointmentItem0_Close sets it back to Nothing.
            m_olAppointmentItem0 = AptmntItem
            IndexNum = 0
        ElseIf m_olAppointmentItem1 Is Nothing Then
            m_olAppointmentItem1 = AptmntItem
            IndexNum = 1
        ElseIf m_olAppointmentItem2 Is Nothing Then
            m_olAppointmentItem2 = AptmntItem
            IndexNum = 2
        ElseIf m_olAppointmentItem3 Is Nothing Then
            m_olAppointmentItem3 = AptmntItem
            IndexNum = 3
        ElseIf m_olAppointmentItem4 Is Nothing Then
            m_olAppointmentItem4 = AptmntItem
            IndexNum = 4
        ElseIf m_olAppointmentItem5 Is Nothing Then
            m_olAppointmentItem5 = AptmntItem
            IndexNum = 5
        ElseIf m_olAppointmentItem6 Is Nothing Then
            m_olAppointmentItem6 = AptmntItem
            IndexNum = 6
        ElseIf m_olAppointmentItem7 Is Nothing Then
            m_olAppointmentItem7 = AptmntItem
            IndexNum = 7
        ElseIf m_olAppointmentItem8 Is Nothing Then
            m_olAppointmentItem8 = AptmntItem
            IndexNum = 8
        ElseIf m_olAppointmentItem9 Is Nothing Then
            m_olAppointmentItem9 = AptmntItem
            IndexNum = 9
        ElseIf m_olAppointmentItem10 Is Nothing Then
            m_olAppointmentItem10 = AptmntItem
            ' Slot 10 is chosen only when the ten fields before it all hold items. The returned 10
            ' matches the number used by m_olAppointmentItem10_Close and
            ' m_olAppointmentItem10_Send.
            IndexNum = 10
        ElseIf m_olAppointmentItem11 Is Nothing Then
            m_olAppointmentItem11 = AptmntItem
            IndexNum = 11
        ElseIf m_olAppointmentItem12 Is Nothing Then
            m_olAppointmentItem12 = AptmntItem
            IndexNum = 12
        ElseIf m_olAppointmentItem13 Is Nothing Then
            m_olAppointmentItem13 = AptmntItem
            IndexNum = 13
        ElseIf m_olAppointmentItem14 Is Nothing Then
            m_olAppointmentItem14 = AptmntItem
            IndexNum = 14
        End If

        ' The returned number is the same one that this slot's Close and Send handlers pass to
        ' HndlApntmntCls and HndlApntmntSnd.
        Return IndexNum
    End Function


End Module
