Option Strict Off
Option Explicit On

Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.xml

''' <summary>
''' Refreshes the add-in's ribbon buttons and tells which inspector shows a mail or appointment
''' item. ResetGroups asks the ribbon to re-query every button in the email and appointment groups
''' of the home, custom, inbox, calendar and explorer tabs. It then resets the command bar buttons
''' too. The two instance-ID functions use g_OLVrsn, set at startup, to take the ribbon's InstanceId
''' above version 11 and a toolbar button's InstanceId otherwise.
''' </summary>
Friend Module RbnHndlr
    Private Const RbnHndlr_marker As String = "^*|RbnHndlr.vb,$Revision: 9 $,$Date: 7/15/13 6:39a $|"

    Private Sub ResetButtons(ByVal GrpNm As String)

        Dim ButtonNum As Integer

        ' Each group has five buttons, 0 to 4, each in a Std and an Adm form, e.g.
        ' "EmlHmGrp1Btn0Std"; the Try sits inside the loop so one failed invalidation does not
        ' skip the rest.
        For ButtonNum = 0 To 4
            Try
                g_Ribbon.InvalidateControl(GrpNm & "Btn" & ButtonNum & "Std")
                g_Ribbon.InvalidateControl(GrpNm & "Btn" & ButtonNum & "Adm")
            Catch ex As Exception

            End Try
        Next

    End Sub

    Friend Sub ResetGroups()

        ResetButtons("EmlHmGrp1")
        ResetButtons("EmlHmGrp2")
        ResetButtons("EmlHmGrp3")
        ResetButtons("EmlCstmGrp1")
        ResetButtons("EmlCstmGrp2")
        ResetButtons("EmlCstmGrp3")
        ResetButtons("AptHmGrp1")
        ResetButtons("AptHmGrp2")
        ResetButtons("AptHmGrp3")
        ResetButtons("AptCstmGrp1")
        ResetButtons("AptCstmGrp2")
        ResetButtons("AptCstmGrp3")
        ResetButtons("InbxEmlHmGrp1")
        ResetButtons("InbxEmlHmGrp2")
        ResetButtons("InbxEmlHmGrp3")
        ResetButtons("InbxAptHmGrp1")
        ResetButtons("InbxAptHmGrp2")
        ResetButtons("InbxAptHmGrp3")
        ResetButtons("ClndrEmlHmGrp1")
        ResetButtons("ClndrEmlHmGrp2")
        ResetButtons("ClndrEmlHmGrp3")
        ResetButtons("ClndrAptHmGrp1")
        ResetButtons("ClndrAptHmGrp2")
        ResetButtons("ClndrAptHmGrp3")
        ResetButtons("ExplrEmlCstmGrp1")
        ResetButtons("ExplrEmlCstmGrp2")
        ResetButtons("ExplrEmlCstmGrp3")
        ResetButtons("ExplrAptCstmGrp1")
        ResetButtons("ExplrAptCstmGrp2")
        ResetButtons("ExplrAptCstmGrp3")

        ' Runs after all 30 ribbon groups have been invalidated.
        ResetCmdBarBtns()

    End Sub

    Friend Function getMailInstanceID(ByVal MlItm As Outlook.MailItem) As Integer

        Dim rid As Integer

        If g_OLVrsn > OlVrsn.OL2003 Then
            Dim rb As CommandBar = MlItm.GetInspector.CommandBars("Ribbon")
            rid = rb.InstanceId
        Else
            ' Without the ribbon, the button tagged JCSCBB0 identifies the inspector; it must
            ' exist on this inspector, or reading InstanceId fails.
            Dim rb As CommandBarButton = CType(MlItm.GetInspector.CommandBars.FindControl(Tag:="JCSCBB" & 0), CommandBarButton)
            rid = rb.InstanceId
        End If

        getMailInstanceID = rid

    End Function

    Friend Function getAppointmentInstanceID(ByVal ApntmntItm As Outlook.AppointmentItem) As Integer

        Dim rid As Integer

        If g_OLVrsn > OlVrsn.OL2003 Then
            Dim rb As CommandBar = ApntmntItm.GetInspector.CommandBars("Ribbon")
            rid = rb.InstanceId
        Else
            Dim rb As CommandBarButton = CType(ApntmntItm.GetInspector.CommandBars.FindControl(Tag:="JCSCBB" & 0), CommandBarButton)
            rid = rb.InstanceId
        End If

        getAppointmentInstanceID = rid

    End Function

End Module
