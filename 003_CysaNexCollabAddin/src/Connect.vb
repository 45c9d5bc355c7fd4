Option Compare Text
Imports System.Xml
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Core
Imports Office = Microsoft.Office.Core
Imports System.Windows.Forms
Imports System.Reflection

''' <summary>
''' COM-registered add-in class that Outlook creates by ProgId; IDTExtensibility2 supplies the
''' connect and disconnect lifecycle and IRibbonExtensibility supplies the ribbon XML. Office
''' reaches the Public methods in the Ribbon region by name through late binding, so their
''' signatures must match the callback kind they are wired to.
''' </summary>
<Guid("497360E8-1907-4EBC-A0AF-174B1F233B72")> _
<ProgId("EvolveAddin.Connect")> _
<ComVisible(True)> _
Public Class Connect : Implements IDTExtensibility2
    Implements IRibbonExtensibility

#Region "Class Level Declarations"

    ''' <summary>
    ''' WithEvents lets the Handles clause on m_objOutlook_OptionsPagesAdd fire for whatever
    ''' Application object is currently assigned; assigning Nothing in UninitHandler unhooks it.
    ''' </summary>
    Private WithEvents m_objOutlook As Microsoft.Office.Interop.Outlook.Application
    ''' <summary>
    ''' Set in OnConnection; its Object property is pointed at this instance so other COM clients
    ''' can reach the add-in through Outlook's COMAddIns collection.
    ''' </summary>
    Private addInInstance As COMAddIn
    Private WithEvents m_colExplorers As Microsoft.Office.Interop.Outlook.Explorers
    ''' <summary>
    ''' First explorer at connect time; its Close event releases it.
    ''' </summary>
    Private WithEvents m_olExplorer As Microsoft.Office.Interop.Outlook.Explorer
    Private WithEvents m_colInspectors As Microsoft.Office.Interop.Outlook.Inspectors
    Private WithEvents m_olInspector As Microsoft.Office.Interop.Outlook.Inspector


#End Region

#Region "Outlook Version"

    ''' <summary>
    ''' Left empty because all teardown runs from OnDisconnection through UninitHandler.
    ''' </summary>
    Sub OnBeginShutdown( _
        ByRef custom As System.Array) _
        Implements IDTExtensibility2.OnBeginShutdown

    End Sub

    ''' <summary>
    ''' Required by IDTExtensibility2; nothing reacts to other add-ins loading or unloading.
    ''' </summary>
    Sub OnAddInsUpdate(ByRef custom As System.Array) Implements IDTExtensibility2.OnAddInsUpdate

    End Sub

    Sub OnStartupComplete(ByRef custom As System.Array) Implements IDTExtensibility2.OnStartupComplete

    End Sub

    ''' <summary>
    ''' Teardown runs the same way for every RemoveMode, because UninitHandler takes no mode
    ''' argument.
    ''' </summary>
    Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, _
            ByRef custom As System.Array) _
            Implements IDTExtensibility2.OnDisconnection
        UninitHandler()
    End Sub

    ''' <summary>
    ''' Connect sequence: validate the host objects, keep the Outlook Application, expose this
    ''' object, then start the handler and fetch the namespace and inspectors. Any failure falls
    ''' back to UninitHandler, so a half-initialised add-in does not stay connected.
    ''' </summary>
    Sub OnConnection(ByVal application As Object, _
        ByVal connectMode As Extensibility.ext_ConnectMode, _
            ByVal addInInst As Object, ByRef custom As System.Array) _
            Implements IDTExtensibility2.OnConnection

        Try
            addInInstance = Nothing
            ' TryCast yields Nothing for a host object that is not a COMAddIn, which sends control
            ' to UninitHandler below.
            addInInstance = TryCast(addInInst, COMAddIn)

            ' Called before any Windows Forms dialog is created, so forms shown later get themed
            ' controls.
            System.Windows.Forms.Application.EnableVisualStyles()
            If addInInstance IsNot Nothing Then
                m_objOutlook = TryCast(application, Microsoft.Office.Interop.Outlook.Application)

                If m_objOutlook IsNot Nothing Then
                    m_colExplorers = m_objOutlook.Explorers
                    Try
                        m_olProgId = addInInstance.ProgId
                        ' Exposes this Connect instance as the add-in's automation object.
                        addInInstance.Object = Me

                        ' The handler, namespace and inspectors are only set up when at least one
                        ' explorer window exists; with zero explorers those fields stay Nothing
                        ' and OnConnection ends without error.
                        If m_colExplorers.Count > 0 Then
                            m_olExplorer = m_objOutlook.Explorers.Item(1)
                            m_OutAddin = New OutAddin
                            ' InitHandler gets the Application before the MAPI namespace is
                            ' fetched, so that handler start-up cannot rely on m_objNS.
                            m_OutAddin.InitHandler(m_objOutlook)

                            m_objNS = m_objOutlook.GetNamespace("MAPI")

                            m_colInspectors = m_objOutlook.Inspectors

                        End If
                    Catch ex As Exception

                        'Notes: Addin just loading ends up at OnDisconnection error which leaves 
                        'the m_objNS nothing ; hence the error below.

                        UninitHandler() '023a 1113 was uncommented 3/29/14
                    End Try

                End If

            Else
                ' Reached when the host object is not a COMAddIn; clears whatever was assigned.
                UninitHandler()
            End If
        Catch e As Exception
            MsgBoxMsg("Message ID 0001 - Collaboration Addin could not load," & Environment.NewLine & e.ToString, MsgBoxStyle.Critical)
            UninitHandler() '023a 111 was uncommented 3/29/14
        End Try

    End Sub

    ''' <summary>
    ''' Releases and clears every COM reference the add-in holds. On Error Resume Next lets each
    ''' later step run even when an earlier one raises, including release calls on fields that are
    ''' already Nothing, so the method can run more than once.
    ''' </summary>
    Public Sub UninitHandler()

        'Part 1 can always be executed------------------------------------------------------

        On Error Resume Next

        ' Profile globals are dropped without a COM release, unlike the Outlook objects below.
        If Not IsNothing(g_objProfiles) Then g_objProfiles = Nothing
        If Not IsNothing(g_objCurrentProfile) Then g_objCurrentProfile = Nothing

        If Not IsNothing(m_objNS) Then
            ReleaseComObject(m_objNS)
            m_objNS = Nothing
        End If

        If Not IsNothing(m_olWordApp) Then
            ReleaseComObject(m_olWordApp)
            m_olWordApp = Nothing
        End If

        '11-15-10 both uncommented; hope not needed.
        If Not IsNothing(m_colExplorers) Then
            ReleaseComObject(m_colExplorers)
            '01-29-13 but this makes the user unable to use the Addin without restarting Outlook
            'after disconnecting seems okay when reinstalled so leave it in and see what happens.
            m_colExplorers = Nothing
        End If

        If Not IsNothing(m_olExplorer) Then
            ReleaseComObject(m_olExplorer)
            '01-29-13 but this makes the user unable to use the Addin without restarting Outlook
            'after disconnecting seems okay when reinstalled so leave it in and see what happens.
            m_olExplorer = Nothing
        End If

        If Not IsNothing(m_colInspectors) Then
            ReleaseComObject(m_colInspectors)
            m_colInspectors = Nothing
        End If

        If Not IsNothing(m_olInspector) Then
            ReleaseComObject(m_olInspector)
            m_olInspector = Nothing
        End If

        ' Once the ribbon reference is cleared, the InvalidateControl calls in the click handlers
        ' have no target until Ribbon_OnLoad runs again.
        If Not IsNothing(g_Ribbon) Then
            ReleaseComObject(g_Ribbon)
            g_Ribbon = Nothing
        End If

        If Not IsNothing(m_OutAddin) Then
            ReleaseComObject(m_OutAddin)
            m_OutAddin = Nothing
        End If

        ' The fifteen mail item slots (0 to 14) and the appointment slots below are cleared
        ' without a release call.
        m_olMailItem0 = Nothing
        m_olMailItem1 = Nothing
        m_olMailItem2 = Nothing
        m_olMailItem3 = Nothing
        m_olMailItem4 = Nothing
        m_olMailItem5 = Nothing
        m_olMailItem6 = Nothing
        m_olMailItem7 = Nothing
        m_olMailItem8 = Nothing
        m_olMailItem9 = Nothing
        m_olMailItem10 = Nothing
        m_olMailItem11 = Nothing
        m_olMailItem12 = Nothing
        m_olMailItem13 = Nothing
        m_olMailItem14 = Nothing

        m_olAppointmentItem0 = Nothing
        m_olAppointmentItem1 = Nothing
        m_olAppointmentItem2 = Nothing
        m_olAppointmentItem3 = Nothing
        m_olAppointmentItem4 = Nothing
        m_olAppointmentItem5 = Nothing
        m_olAppointmentItem6 = Nothing
        m_olAppointmentItem7 = Nothing
        m_olAppointmentItem8 = Nothing
        m_olAppointmentItem9 = Nothing
        m_olAppointmentItem10 = Nothing
        m_olAppointmentItem11 = Nothing
        m_olAppointmentItem12 = Nothing
        m_olAppointmentItem13 = Nothing
        m_olAppointmentItem14 = Nothing

        If Not IsNothing(g_objWD) Then g_objWD = Nothing
        If Not IsNothing(g_objSchdl) Then g_objSchdl = Nothing

        'Part -2 can be executed if Disconnect mode is not user disconnect; this allows a reconnect in the same Outlook instance-----------
        ReleaseComObject(m_oApp)
        ' Runs every time, whatever the disconnect mode, since nothing above tests it.
        m_oApp = Nothing

        ReleaseComObject(m_objOutlook)
        m_objOutlook = Nothing

        ' The add-in object is released last, after the Outlook Application it was connected to.
        ReleaseComObject(addInInstance)
        addInInstance = Nothing
    End Sub

#End Region

#Region "Ribbon"

    ''' <summary>
    ''' Ribbon onLoad callback; it stores the IRibbonUI that every later InvalidateControl call
    ''' uses.
    ''' </summary>
    Public Sub Ribbon_OnLoad(ByVal ribbonUI As Office.IRibbonUI)
        Try
            g_Ribbon = ribbonUI
        Catch e As Exception
            MsgBoxMsg("Ribbon_OnLoad failed." & Environment.NewLine & e.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Office calls this once per ribbon type it builds, passing an Outlook ribbon ID. On an
    ''' exception the empty string stays as the result, so that ribbon type gets no custom UI.
    ''' </summary>
    Public Function GetCustomUI(ribbonId As String) As String Implements Office.IRibbonExtensibility.GetCustomUI
        #If debug = 1 Then
        Debug.Print("GetCustomUI called: " & ribbonId)
        #End If
        ' do not call "DoEvents" in the body of this subroutine (not advisable in a COM event handler).

        GetCustomUI = ""
        Try
            GetCustomUI = GetRibbonXML(ribbonId)
        Catch e As Exception
            MsgBoxMsg("Message ID 0027; Error Creating the Ribbon, " & Environment.NewLine & e.ToString, MsgBoxStyle.Critical)
        End Try
        Exit Function
    End Function

    ''' <summary>
    ''' After registration is handled, the register button is invalidated only in registration mode,
    ''' which makes Office call RgstrBtnVsbl again for it.
    ''' </summary>
    Public Sub RbnBtnRgstrClck(ByVal Btn As Office.IRibbonControl)
        #If Debug = 1 Then
        Debug.Print("RbnBtnRgstrClck")
        #End If
        HndlRgstrBtn()
        If g_RegMode Then
            g_Ribbon.InvalidateControl("EmlGrpBtnRgstr")
        End If
    End Sub


    ''' <summary>
    ''' Visible when not in registration mode, or when the licence parameter reduces to 1 and expiry
    ''' is at most 30 days away; an expiry already past gives a negative count and also passes.
    ''' Example: expiry 12 days ahead and AnlLcns "1" gives 12 &lt;= 30, so True.
    ''' </summary>
    Public Function RgstrBtnVsbl(ByVal control As Office.IRibbonControl) As Boolean
        #If Debug = 1 Then
        Debug.Print("RgstrBtnVsbl")
        #End If
        Dim ExprDt As String = ""
        Dim Lcns As String = ""
        Dim IntVal As Long

        GetPrmtr("LcnsExprtnDt", ExprDt)
        GetPrmtr("AnlLcns", Lcns)
        ' Counts day boundaries from now to the stored expiry date.
        IntVal = DateDiff("d", Now, CDate(ExprDt))

        If Not g_RegMode Or (NumericOnly(Lcns) = 1 And IntVal <= 30) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' The control Tag is the column index into CBButtonArray. In profile mode only buttons whose
    ''' row 13 reduces to 4 stay visible. Example: Tag "3", row 12 "1", g_ShowProfileBtn True, row
    ''' 13 "2" gives False.
    ''' </summary>
    Public Function ShowButton(control As Office.IRibbonControl) As Boolean
        #If Debug = 1 Then
        Debug.Print("ShowButton")
        #End If
        Try
            Dim val As Integer = CInt(control.Tag)
            'if button is visible...CBButtonsArray(12, x) <> 0 
            If NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, val)) > 0 Then
                If Not g_ShowProfileBtn Then Return True

                'If ShowProfiles button is visible and assigned.main.vers>4 then make button invisible
                If NumericOnly(CBButtonArray(CBB_INDX_TYP, val)) = BtnTyp.Setup Then
                    Return True
                Else
                    Return False
                End If

            Else
                Return False
            End If

        Catch a As Exception
            MsgBoxMsg("ShowButton Failed," & Environment.NewLine & a.ToString, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Counterpart of ShowButton: an enabled button is shown only while g_ShowProfileBtn is True.
    ''' There is no Try here, so a non-numeric Tag raises the error back to Office.
    ''' </summary>
    Public Function ShowButtonAdm(control As Office.IRibbonControl) As Boolean
        #If Debug = 1 Then
        Debug.Print("ShowButtonAdm")
        #End If
        Dim val As Integer = CInt(control.Tag)

        'if button is visible...CBButtonsArray(12, x) <> 0 
        If NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, val)) > 0 Then
            If g_ShowProfileBtn Then
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Probes the images folder in the order png, bmp, jpg, gif, and each hit appends its
    ''' extension. Later probes therefore test names such as "logo.png.bmp", so the first extension
    ''' found wins. With no hit, the bare name is opened. On failure a message is shown and Nothing
    ''' is returned.
    ''' </summary>
    Public Function loadImage(sFilename As String) As System.Drawing.Bitmap
        #If Debug = 1 Then
        Debug.Print("loadImage" & sFilename) '' all calls of this take ~ 50 ms.
        #End If
        Dim Bmp As System.Drawing.Bitmap = Nothing
        Try

            Dim DataFld As String = g_DataFolder & "\images\"
            Dim val As String

            val = Dir(DataFld & sFilename & ".png")
            If val <> "" Then
                sFilename = sFilename & ".png"
            End If

            val = Dir(DataFld & sFilename & ".bmp")
            If val <> "" Then
                sFilename = sFilename & ".bmp"
            End If

            val = Dir(DataFld & sFilename & ".jpg")
            If val <> "" Then
                sFilename = sFilename & ".jpg"
            End If

            val = Dir(DataFld & sFilename & ".gif")
            If val <> "" Then
                sFilename = sFilename & ".gif"
            End If

            ' Full path is rebuilt from g_DataFolder, so sFilename is expected to be a bare name
            ' without folders.
            sFilename = g_DataFolder & "\images\" & sFilename

            'modify path to handle image directory

            Bmp = New System.Drawing.Bitmap(Replace(sFilename, "\", System.IO.Path.DirectorySeparatorChar))

        Catch e As Exception
            MsgBoxMsg("Message ID 0026; Error loading image " & sFilename & Environment.NewLine & e.ToString, MsgBoxStyle.Critical)
        End Try
        Return Bmp
    End Function


    ''' <summary>
    ''' this is a static drop down.
    ''' </summary>
    ''' <param name="control"></param>
    ''' <returns></returns>
    ''' <remarks>the functions that return a length must be present in one ribbon for it to work properly,  Any variables can be buffers</remarks>
    Public Function GetSelectedItem(control As Office.IRibbonControl) As Integer
        ' Always selects the first entry.
        Return 0
    End Function

    ''' <summary>
    ''' When a button's row 13 is 4 and profile mode is on, only the modal admin form opens.
    ''' Otherwise the target inspector is found and its reference number is passed to HndlBtnClck.
    ''' wdDoc stays 0 when no inspector is found.
    ''' </summary>
    Public Sub RbnBtnClck(ByVal Btn As Office.IRibbonControl)
        Try
            Dim form As frmAdminSetup
            If CInt(CBButtonArray(CBB_INDX_TYP, CInt(Btn.Tag))) = BtnTyp.Setup AndAlso g_ShowProfileBtn Then
                form = New frmAdminSetup : form.ShowDialog()
                Exit Sub
            End If

            Dim Inspector As Outlook.Inspector = Nothing
            Dim wdDoc As Integer

            'If message inspector button
            If TypeName(Btn.Context) = "Inspector" OrElse TypeName(Btn.Context) = "InspectorClass" Then

                ' Option Compare Text makes the TypeName tests above case-insensitive; both type
                ' names are accepted for an inspector context.
                Inspector = CType(Btn.Context, Outlook.Inspector)

            Else
                ' Outside an inspector window, CreateInspector must succeed before ActiveInspector
                ' is trusted as the item's window.
                If CreateInspector(Btn) Then
                    Inspector = m_oApp.ActiveInspector
                End If
            End If

            If Inspector IsNot Nothing Then
                wdDoc = getReference(Inspector)

            End If
            ' Only the local reference is dropped here; the inspector is not released.
            Inspector = Nothing

            HndlBtnClck(CInt(Btn.Tag), wdDoc, "") 'Hndl the active item.

        Catch e As Exception
            MsgBoxMsg("Message ID 0001 - Button Not Handled: " & Environment.NewLine & e.ToString, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Drop-down onAction callback, which receives the control, the selected item ID and the
    ''' selected index. Index 0 is the "Select a Profile" entry, so picking it gives a profile index
    ''' of -1.
    ''' </summary>
    Public Sub RbnBtnAdmClck(ByVal DrpDwn As Office.IRibbonControl, ItmId As String, ItmIndx As Integer)

        '_nWDDoc is the reference used to identify various objects to this code
        '_nWDDoc for a MailItem; _nWDDoc is supposed to be same for an Inspector but is incremented by 1 with every new inspector creation.
        'therefore _nWDDoc is not always usable for inspectors. Active Inspector works however in all cases .

        'A Profiles button can only be created in an inspector context; therefore the button can only be clicked in the Inspector and _objApp_ActiveInspector always 
        'points to the correct inspector. Further, both //Btn// = //Item// and _nWDDoc are passed.
        Try
            Dim Inspector As Outlook.Inspector = Nothing
            Dim _nWDDoc As Integer
            'ItemIndx will be 1-based when called by a button
            Dim Itemindx As Integer
            Itemindx = ItmIndx - 1  'convert ItemIndx to 0 base

            'If message inspector button
            If TypeName(DrpDwn.Context) = "Inspector" OrElse TypeName(DrpDwn.Context) = "InspectorClass" Then

                Inspector = CType(DrpDwn.Context, Outlook.Inspector)

            Else
                If CreateInspector(DrpDwn) Then
                    Inspector = m_oApp.ActiveInspector
                End If
            End If

            If Inspector IsNot Nothing Then
                _nWDDoc = getReference(Inspector)

            End If
            Inspector = Nothing

            ' The chosen profile is assigned before HndlBtnClck runs, so the selection is in place
            ' when the button is handled. Example: picking the third entry (index 2) selects
            ' profile 1, matching the label GetItemLabel shows at index 2.
            g_objCurrentProfile = g_objProfiles.getProfileByIndex(Itemindx)
            HndlBtnClck(CInt(DrpDwn.Tag), _nWDDoc, "") 'Hndl the active item.

            ' Invalidating makes Office ask GetSelectedItemIndex again, which returns 0, so the
            ' drop-down goes back to "Select a Profile" after every choice.
            g_Ribbon.InvalidateControl(DrpDwn.Id)

        Catch e As Exception
            MsgBoxMsg("Message ID 0028; Error in Drop Down Click " & Environment.NewLine & e.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' One extra entry for the leading "Select a Profile" item.
    ''' </summary>
    Public Function GetItemCount(control As Office.IRibbonControl) As Integer
        Return g_objProfiles.ProfileCount + 1
    End Function

    Public Function GetSelectedItemIndex(control As Office.IRibbonControl) As Integer
        Return 0
    End Function

    Public Function GetItemLabel(control As Office.IRibbonControl, index As Integer) As String
        If index = 0 Then
            Return "Select a Profile"
        Else
            ' Entries from index 1 on map to profile index minus one, which keeps them aligned
            ' with RbnBtnAdmClck.
            Return g_objProfiles.getNameByIndex(index - 1)
        End If

    End Function

    Public Function GetItemID(control As Office.IRibbonControl, index As Integer) As String
        Dim IdStr1 As String

        If index = 0 Then
            IdStr1 = "Edit"
        Else
            IdStr1 = "Mgr"
        End If

        ' IDs stay unique per control and index. Example: control "DrpPrf" at index 2 gives
        ' "DrpPrfMgr2", and at index 0 gives "DrpPrfEdit0".
        Return control.Id & IdStr1 & index
    End Function


    ''' <summary>
    ''' Backstage load only writes a debug trace.
    ''' </summary>
    Public Sub BackStage_OnLoad(Ribbon As Office.IRibbonUI)
        #If Debug = 1 Then
        Debug.Print("BackStage_OnLoad " & Ribbon.ToString)
        #End If
    End Sub

    ''' <summary>
    ''' Outlook raises this while building its Options dialog. The page caption comes from the
    ''' OptnCptn parameter and defaults to "Collaboration". Exceptions are swallowed, so a failure
    ''' leaves no page and shows no message.
    ''' </summary>
    Public Sub m_objOutlook_OptionsPagesAdd _
                (ByVal Pages As Microsoft.Office.Interop.Outlook.PropertyPages) _
                Handles m_objOutlook.OptionsPagesAdd

        #If Debug = 1 Then
        Debug.Print("m_objOutlook_OptionsPagesAdd is called for tools/options page.")
        #End If
        'Obsolete; using new ribbon based options page frmEvolveConfiguration and the associated XML

        Dim objUserOptions As ToolsOptionsPP = New ToolsOptionsPP()
        Dim CollabOptns As String = ""

        Try


            GetPrmtr("OptnCptn", CollabOptns)
            If CollabOptns = "" Then CollabOptns = "Collaboration"

            objUserOptions.Caption = CollabOptns
            Pages.Add(objUserOptions, CollabOptns)
            objUserOptions = Nothing
        Catch e As Exception
        End Try
    End Sub

#End Region

#Region "Events"

    Public Sub Cnfgrtn_OnClick(ByVal Btn As Office.IRibbonControl)
        Dim sPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase)
        sPath = Replace(Replace(sPath, "file:\", ""), "file:", "")
        Dim val As Long = Shell("""" & sPath & "\RENRAVELCollab2010Page.exe""", AppWinStyle.NormalFocus)

        'Click on the Config Button; after last form submission it inspector loses focus. ActiveInspector = nothing
        'only with every first button on the tab...
        ' but an error is thrown first it seems
    End Sub

#End Region

#Region "Form and Control Events"
    ''' <summary>
    ''' Releases the explorer when its window closes; the field still holds the reference until
    ''' UninitHandler clears it.
    ''' </summary>
    Private Sub m_olExplorer_Close() Handles m_olExplorer.Close
        ReleaseComObject(m_olExplorer)
    End Sub

    ''' <summary>
    ''' Same pattern for the inspector field.
    ''' </summary>
    Private Sub m_olInspector_Close() Handles m_olInspector.Close
        ReleaseComObject(m_olInspector)
    End Sub

    ''' <summary>
    ''' A new item window becomes the inspector HndlBtnClck edits through. Below Outlook 12 it also
    ''' gets the add-in's command bar, the Word editor's for a Word mail, as the explorer does in
    ''' InitHandler.
    ''' </summary>
    Private Sub m_colInspectors_NewInspector(ByVal Inspector As Outlook.Inspector) Handles m_colInspectors.NewInspector
        GlobalDeclarations.m_olInspector = Inspector
        If g_OLVrsn < OlVrsn.OL2007 AndAlso Inspector.IsWordMail Then
            AddCmdBr(Inspector.WordEditor.CommandBars, g_WECmdBrNm, getReference(Inspector), 0, OlObjectClass.olMail)
        ElseIf g_OLVrsn < OlVrsn.OL2007 Then
            AddCmdBr(Inspector.CommandBars, g_OECmdBrNm, getReference(Inspector), 0, If(TypeOf Inspector.CurrentItem Is MailItem, OlObjectClass.olMail, OlObjectClass.olAppointment))
        End If
    End Sub

#End Region

End Class
