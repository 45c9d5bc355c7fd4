Option Compare Text

Imports Microsoft.Office.Interop
''' <summary>
''' Holds the hooks that the core add-in calls by name. At Outlook startup, OutlookStart reads two
''' settings and may force the setup form open through HndlStUpBtn_Click. CSPSetUp opens that form
''' with False instead. CSPCstmStUpRslt takes the setup form and reduces the first custom parameter
''' box to digits only. The appointment, e-mail, button and post-setup hooks are empty. The ribbon,
''' login and custom setup hooks return fixed results: the ribbon is always kept as is, and login
''' and setup always report success.
''' </summary>
Module modEvolveCstmztn
    ' The CollabAddin functions below can be either kept here or placed elsewhere in your add-in as you wish.
    ' The name of the essential ones have to be spelled exactly as shown and each is called by the
    ' core add-in for a particular purpose as noted.

    ' This is a constant to get the Parameter and Historic Product codes for Updates.
    ' This is obsolete and shouldd not be changed. Leave as is.
    Public Const g_PrtcpntCdPrmtr As Integer = 0
    Public Const g_HstCdPrmtr As Integer = 1

    ' This is a substitute for the ApntmntStrt. It functions the same, except it is called when
    ' Outlook is started in the Instance Manager mode. Do not make any calls to external objects
    ' from within this subroutine unless it is the Core_Module containing WithEvents declarations
    ' and the handling of these is on an instance basis.
    Public Sub ApntmntStrt(ByVal ThsAppntmnt As Outlook.AppointmentItem, ByVal ThsInspctr As Outlook.Inspector)
        ' Call your code here.
    End Sub

    ' This is a substitute for the EmlStrt. It functions the same, except it is called when
    ' Outlook is started in the Instance Manager mode. Do not make any calls to external objects
    ' from within this subroutine unless it is the Core_Module containing WithEvents declarations
    ' and the handling of these is on an instance basis.
    Public Sub EmlStrt(ByVal ThsEMl As Outlook.MailItem)
        ' Call your code here.
    End Sub

    ' This subroutine is executed when Outlook initially starts. This is called after any
    ' initialization of CollabAddin is completed. 
    Public Sub OutlookStart()
        ' Both values start empty, so a setting that is left unset matches neither "1" nor "False"
        ' in the test below, and the setup form is not forced.
        Dim DtPrcssng As String = ""
        Dim AtStrtUp As String = ""

        ' Do any other processing that needs to be done when Outlook starts below this line.
        ' Get the settings for processing at Outlook startup and whether or not to run the setup form regardless of whether Setup parameters have changed.
        Call Parameters.GetPrmtr("RnOnc", DtPrcssng)
        Call Parameters.GetPrmtr("RnStUp", AtStrtUp)
        ' Option Compare Text makes both tests ignore case, so an RnOnc of "false" or "FALSE" also
        ' blocks the call. Example: RnStUp "1" with RnOnc "True" gives True And True, and the form
        ' opens. RnStUp "1" with RnOnc "False" skips it. RnStUp "0" skips it whatever RnOnc holds.
        If AtStrtUp = "1" And DtPrcssng <> "False" Then
            ' Force the setup form to display when Outlook starts up regardless of whether a setup value has changed.
            Call HndlStUpBtn_Click(True)
        End If
    End Sub

    ' This subroutine is called when one of your custom buttons (or application windows) is clicked on.
    Public Sub HndlCstmBtnClick(ByVal BtnIndx As Integer, ByVal InstncID As Integer)
        ' No Case branches exist yet, so every BtnIndx falls through and a click does nothing.
        ' InstncID is not read.
        Select Case BtnIndx
            ' If you have more than one custom button on in your application you would add a different
            ' Case statement for each button below to handle each button clicked on.
            ' Add your code here to process the custom button.

        End Select
    End Sub

    ' This is a substitute for core add-in's CollabAddin Ribbon subroutine. This is used if you have placed custom buttons in
    ' CollabAddin. If you want any changes to the CollabAddin ribbon in InstanceMgt mode you can
    ' add the changes here and return True.
    ' BtnIndx - Indicates which button or window was clicked in.
    ' RbnID - Indicates which tab was clicked on. Valid values are "tabTemplates", "tabLinks", 
    '       "tabScripts", "tabAddresses", "tabForms", "tabEnvelopes", "tabReports", "tabCharts", or 
    '       "tabCSP".
    ' Return True to update the actual ribbon XML with the xml value in RbnXml. False to keep the ribbon as is.
    Public Function CSPRbnXML(ByVal BtnIndx As Integer, ByVal RbnID As String, ByVal RbnXml As String) As Boolean
        ' The result is always False, so RbnXml is never applied and the ribbon stays unchanged.
        ' RbnXml is passed ByVal, so editing it here would not reach the caller unless the
        ' signature changes.
        CSPRbnXML = False
        Return CSPRbnXML
    End Function

    ' This subroutine is called to setup a button/window when one of your custom buttons is displayed.
    Public Sub BtnStrt(ByVal BtnIndx As Integer, ByVal InstncID As Integer)
        ' With no Case branches, displaying any button or window runs no setup code, whatever
        ' BtnIndx and InstncID hold.
        Select Case BtnIndx
            ' Set up a Case statement below for each button/window you have.
            ' Do any button or event initialization.

        End Select
    End Sub

    ' This is a substitute for over CollabAddin's Logoffs to the server. It is called when an
    ' item on the ribbon is clicked to be processed in a sub attached to the ribbon in ThisAddin.
    ' This common routine to connect to the server is called so that a separate server connection
    ' is created for each instance of a button or window for your addin.
    Public Function CSPLgn() As Boolean
        ' The result is set to True before any custom code runs, so the function reports success
        ' unless code added below sets it to False.
        CSPLgn = True
        ' Add any code in here you need to process when a connect to the server is needed.
        ' It can be blank, but the function is still needed to process the logoff under the covers.

        Return CSPLgn
    End Function

    ' This is a substitute for the routine that processes the results from the Setup Form. It is
    ' called whenever changing values in the setup form.
    Public Sub HndlCstmPstStUpFrm(ByVal CnclFrmStUp As Boolean)
    End Sub

    ' This is a substitute for the startup function.
    ' You can do any custom initialization you need on startup of the application in here.
    Friend Sub CSPSetUp()
        ' You can put your own code here or delete this sub if you do not need it.
        Call HndlStUpBtn_Click(False)
    End Sub

    ' This is a substitute for the custom setup function.
    ' You can do any custom initialization you need on startup of the application in here by
    ' setting a call to it above in CSPSetUp.
    Public Function CSPCstmStUp(ByVal thsFrm As frmStUp) As Boolean
        ' This is a place where you could add additional buttons to the CollabAddin tab of ribbon.
        Return True
    End Function

    ' This is a substitute for the results of custom setup processing function.
    ' You can do any custom initialization you need on startup of the application in here.
    Public Function CSPCstmStUpRslt(ByVal ths_frmStUp As frmStUp) As Boolean
        ' Only direct children of Panel1 are examined, so a box placed inside another container on
        ' that panel would not be found by this loop.
        Dim ctlFrm As Windows.Forms.Control
        Dim strCrtrn As String

        ' You can process your own setup controls on the form here.
        ' The first parameter is shown here as a sample.
        For Each ctlFrm In ths_frmStUp.Panel1.Controls
            ' Option Compare Text makes this name match case-insensitive. The loop stops at the
            ' first matching control, so a second control with the same name is left untouched.
            If ctlFrm.Name = "CSPPrmtr0" Then
                strCrtrn = ctlFrm.Text
                ' Regex.Split cuts the text at every non-digit character and keeps the digit runs
                ' plus empty pieces. Join with no separator glues them back together. Example:
                ' "12-ab3" splits into "12", "", "", "3" and joins to "123". Empty text stays
                ' empty. \d in .NET also matches digits from other Unicode scripts, so those
                ' survive too.
                strCrtrn = String.Join(Nothing, System.Text.RegularExpressions.Regex.Split(strCrtrn, "[^\d]"))
                ' The cleaned value is written back into the form's control, so the setup form
                ' keeps the digits-only text.
                ctlFrm.Text = strCrtrn
                Exit For
            End If
        Next

        ' The result is True whether or not CSPPrmtr0 was found.
        Return True
    End Function

End Module
