' Runs the add-in's Connect class against an Outlook object model inside a run folder of its own.
' Each test first seeds the machine-wide settings and a version file, then calls OnConnection
' through Connect, and then asks for ribbon XML or calls callbacks by name. The tests read the
' add-in's shared globals (m_oApp, g_*) directly, since a new connection replaces them. tmrDlg is
' a WinForms timer, so its Tick runs in the message loop that a modal dialog keeps pumping. That
' lets it answer dialogs the add-in shows in the middle of a call. Tests therefore set strAnswr
' and dctTyp before the call and check lstMsgs after it.
Imports System.Linq
Imports System.Windows.Forms
Imports Microsoft.Office.Core
Imports Extensibility
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The add-in's jobs as the Outlook host stand-in (stubs/OutlookHost) drives them: Connect connected
''' to the Outlook stand-in on a first start (machine-wide settings seeded as the installer leaves
''' them, a new user's empty settings folder), ribbon XML asked by ribbon id and its callbacks called
''' by name. A timer answers the add-in's modal dialogs: it notes each one's text in lstMsgs, types
''' dctTyp's texts into the controls so named, and clicks the controls named in strAnswr (by name
''' ending or text) once the tick is over, so that it also answers a dialog the click opens, or
''' closes it.
''' </summary>
Public Class ConnectTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own folder under the temp path, made unique by a GUID in "N" format
    ''' (32 hex digits, no hyphens). Dispose deletes the folder with everything in it.
    ''' </summary>
    Private ReadOnly strRun As String = Path.Combine(Path.GetTempPath(), "ConnectTests" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Dispose never deletes this folder. The constructor's copy with overwrite is what restores a
    ''' file that an earlier test removed, such as the JCSOAdIn.ini deleted in
    ''' ConnectRefusesWithoutSettingsOrWithCorruptFiles.
    ''' </summary>
    Private ReadOnly strCmmn As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Collaboration Addin"
    ''' <summary>
    ''' Dialog texts are kept in the order the dialogs appeared, so tests read .Last for the newest
    ''' one. Last throws if no dialog was seen.
    ''' </summary>
    Private ReadOnly lstMsgs As New List(Of String)
    ''' <summary>
    ''' Each entry is matched against the end of a control's Name, or against its Text with "&amp;"
    ''' removed. The entries are applied in order, so a radio button listed first is checked before
    ''' the OK button listed after it is clicked.
    ''' </summary>
    Private strAnswr() As String = {"OK"}
    Private ReadOnly dctTyp As New Dictionary(Of String, String)
    ''' <summary>
    ''' The 200 ms interval decides how soon an open dialog gets answered.
    ''' </summary>
    Private WithEvents tmrDlg As New Timer With {.Interval = 200}
    ''' <summary>
    ''' The same Connect instance is reused when one test connects more than once.
    ''' </summary>
    Private ReadOnly oCnnct As New Connect
    Private oApp As Outlook.Application
    ''' <summary>
    ''' This is handed to Ribbon_OnLoad, and its Invalidated list records the control ids the add-in
    ''' asks to refresh.
    ''' </summary>
    Private ReadOnly oRbnUI As New IRibbonUI
    ''' <summary>
    ''' This is captured during field initialisation, before the constructor moves the current
    ''' directory into strRun, so Dispose can restore it.
    ''' </summary>
    Private ReadOnly strOldDir As String = Environment.CurrentDirectory

    Public Sub New()
        Dim strBin As String = AppDomain.CurrentDomain.BaseDirectory
        ' Overwriting with True brings back files that an earlier test deleted or corrupted.
        My.Computer.FileSystem.CopyDirectory(Path.Combine(strBin, "Collaboration Addin"), strCmmn, True)
        ' a new user: the per-user settings folder (ApplicationData) starts empty
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(strRun, "config"))
        ' File.Copy in LayOutWindowsVersion does not create folders, so this nested folder must
        ' exist first.
        Directory.CreateDirectory(Path.Combine(strRun, "c:", "windows", "system32"))
        ' The shipped version file is laid out by default, and
        ' ConnectSeedsTheUsersSettingsAndStartsUnregistered expects it to give g_OSVrsn 6. That
        ' test lays a newer file over it.
        LayOutWindowsVersion(Path.Combine(strBin, "WindowsVersion", "kernel32.dll"))
        ' With the run folder as the current directory, relative paths such as "c:\windows\..."
        ' resolve inside it.
        Environment.CurrentDirectory = strRun
        tmrDlg.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first, so no tick touches forms while the test is torn down.
        tmrDlg.Stop()
        Environment.CurrentDirectory = strOldDir
        ' Setting the variable to Nothing removes it, so later processes no longer redirect
        ' ApplicationData.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
        ' This runs after the current directory has moved back out of the run folder.
        Directory.Delete(strRun, True)
    End Sub

    ''' <summary>
    ''' Puts a copy of strVrsn where the add-in reads c:\windows\system32\kernel32.dll's version: MONO_IOMAP's path
    ''' for the existence check, the literal name for the version reader.
    ''' </summary>
    Private Sub LayOutWindowsVersion(ByVal strVrsn As String)
        ' Path.Combine splits this into folders "c:", "windows" and "system32" inside the run
        ' folder.
        File.Copy(strVrsn, Path.Combine(strRun, "c:", "windows", "system32", "kernel32.dll"), True)
        ' cp receives a single name with backslashes, so it creates one file directly in strRun.
        ' WaitForExit makes sure the file is in place before the caller connects.
        Process.Start("cp", """" & strVrsn & """ """ & strRun & "/c:\windows\system32\kernel32.dll""").WaitForExit()
    End Sub

    Private Sub tmrDlg_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrDlg.Tick
        ' OpenForms is copied with ToList because answering a dialog can close forms while the
        ' loop runs.
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' The tag marks a dialog as handled. A clicked dialog can stay open for a later tick,
            ' because the click is only queued, and the tag stops it from being answered twice.
            If Not frmOpen.Modal OrElse Not frmOpen.Visible OrElse frmOpen.Tag Is "answered" Then Continue For
            frmOpen.Tag = "answered"
            ' If the form has a private msgbox_text field, its text is recorded as it stands.
            ' Otherwise the record is the caption, ": ", and the labels joined with " | ". For
            ' example, a dialog titled "Schedule" with labels "A" and "B" gives "Schedule: A | B",
            ' which is the form the StartsWith checks expect.
            Dim fld = frmOpen.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            lstMsgs.Add(If(fld IsNot Nothing, CStr(fld.GetValue(frmOpen)), frmOpen.Text & ": " & String.Join(" | ", Ctrls(frmOpen).OfType(Of Label).Select(Function(L) L.Text))))
            ' Text is typed before any click, so the handler of the button that closes the dialog
            ' reads the typed values.
            For Each oCtrl As Control In Ctrls(frmOpen).Where(Function(C) dctTyp.ContainsKey(C.Name)).ToList()
                oCtrl.Text = dctTyp(oCtrl.Name)
            Next
            Dim blnClckd As Boolean = False
            For Each strWrd As String In strAnswr
                ' Both match rules are tried together. "btnOK" matches a control whose name ends
                ' in it, and "OK" also matches a button whose text is "&OK".
                Dim oCtrl As Control = Ctrls(frmOpen).FirstOrDefault(Function(C) C.Name.EndsWith(strWrd) OrElse C.Text.Replace("&", "") = strWrd)
                ' An earlier entry's action may have already disposed the form, so the remaining
                ' entries are skipped.
                If oCtrl Is Nothing OrElse frmOpen.IsDisposed Then Continue For
                ' Radio buttons are checked at once. Any other matched control is cast to Button
                ' and clicked through BeginInvoke, so the click runs after this tick returns. If
                ' that click opens another modal dialog, a later tick finds it and answers it.
                If TypeOf oCtrl Is RadioButton Then CType(oCtrl, RadioButton).Checked = True Else frmOpen.BeginInvoke(New Action(AddressOf CType(oCtrl, Button).PerformClick)) : blnClckd = True
            Next
            ' When nothing was clicked, the dialog is closed so that the add-in's modal call can
            ' return.
            If Not blnClckd AndAlso Not frmOpen.IsDisposed Then frmOpen.Close()
        Next
    End Sub

    Private Function Ctrls(ByVal oPrnt As Control) As IEnumerable(Of Control)
        ' Walks the control tree recursively and lazily, depth first, placing each control before
        ' its own children. The walk is repeated on every enumeration, so it always sees the
        ' current controls.
        Return oPrnt.Controls.Cast(Of Control).SelectMany(Function(C) {C}.Concat(Ctrls(C)))
    End Function

    Private Sub Connect(ByVal strVrsn As String, Optional ByVal strUser As String = "Unknown")
        ' A version such as "14" becomes "14.0.0.6000". Each call replaces oApp with a new
        ' application.
        oApp = New Outlook.Application(strVrsn & ".0.0.6000", strUser)
        ' The add-in is connected in startup mode, with a COMAddIn object carrying the add-in's
        ' ProgId and an empty custom array.
        oCnnct.OnConnection(oApp, ext_ConnectMode.ext_cm_Startup, New COMAddIn With {.ProgId = "EvolveAddin.Connect"}, New Object() {})
    End Sub

    ''' <summary>Office's call of a control's callback, with the control's id, tag and window.</summary>
    Private Function CallBack(ByVal strNm As String, ByVal strId As String, ByVal strTag As String, ParamArray oArgs() As Object) As Object
        ' The context is the active inspector when there is one, and the active explorer
        ' otherwise. A callback made after NewItem therefore sees the item's window.
        Dim oCtrl As New IRibbonControl With {.Id = strId, .Tag = strTag, .Context = If(oApp.ActiveInspector, CObj(oApp.ActiveExplorer))}
        ' The control is put in front of the extra arguments. For example, GetItemLabel is called
        ' as (control, 0).
        Return CallByName(oCnnct, strNm, CallType.Method, New Object() {oCtrl}.Concat(oArgs).ToArray)
    End Function

    Private Function NewItem(ByVal ItmTyp As Outlook.OlItemType) As Object
        Dim oItm As Object = oApp.CreateItem(ItmTyp)
        ' The item is displayed before any callback is made, because callbacks take the active
        ' inspector as their context.
        oItm.Display()
        Return oItm
    End Function

    <Fact>
    Public Sub ConnectSeedsTheUsersSettingsAndStartsUnregistered()
        Connect("14", "Jane Doe")
        ' ApplicationData follows the XDG_CONFIG_HOME value set in the constructor, so the seeded
        ' user ini lies inside the run folder.
        Dim strUsrIni As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Collaboration Addin\JCSOAdIn.ini"
        Assert.True(File.Exists(strUsrIni))
        Assert.Equal(ParametersINI.g_IniFileName, strUsrIni)
        ' The Version setting is expected to equal the add-in assembly's own file version.
        Assert.Equal(FileVersionInfo.GetVersionInfo(GetType(Connect).Assembly.Location).FileVersion, Parameters.GetPrmtr("Version"))
        Assert.Equal(6, g_OSVrsn)
        ' a two-digit Windows version, as Windows 10's kernel32.dll carries
        Dim strVrsn As String = GetType(Microsoft.VisualBasic.Strings).Assembly.Location
        Assert.True(FileVersionInfo.GetVersionInfo(strVrsn).FileMajorPart >= 10)
        ' The new file is laid over the shipped one, and connecting again re-reads the version.
        LayOutWindowsVersion(strVrsn)
        Connect("14", "Jane Doe")
        Assert.Equal(FileVersionInfo.GetVersionInfo(strVrsn).FileMajorPart, g_OSVrsn)
        Assert.Equal("Jane Doe", g_objCurrentProfile.ProfilePrmtrName)
        Assert.False(g_RegMode)
        Assert.Contains(lstMsgs, Function(M) M.Contains("Unregistered mode"))
        Assert.Same(oApp, m_oApp)
        ' On version 14 with the shipped settings, the explorer carries no command-bar button with
        ' this tag.
        Assert.Null(oApp.ActiveExplorer.CommandBars.FindControl(Tag:="JCSCBB0Eml"))
    End Sub

    <Fact>
    Public Sub ConnectRefusesWithoutSettingsOrWithCorruptFiles()
        ' Three failures are tried in turn, and each Connect appends one message. First, with the
        ' machine-wide ini gone, the add-in answers 4002.
        File.Delete(strCmmn & "\JCSOAdIn.ini")
        Connect("14")
        Assert.StartsWith("Message ID 4002", lstMsgs.Last)
        Dim strUsr As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Collaboration Addin"
        Directory.CreateDirectory(strUsr)
        ' A user ini holding only a section header gives 4000.
        File.WriteAllText(strUsr & "\JCSOAdIn.ini", "[Customizations]")
        Connect("14")
        Assert.StartsWith("Message ID 4000", lstMsgs.Last)
        My.Computer.FileSystem.CopyDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Collaboration Addin"), strUsr, True)
        ' The user folder now holds the full shipped set, with only the logo file's content
        ' replaced, which gives 4001.
        File.WriteAllText(strUsr & "\CSPLogo.png", "not the logo")
        Connect("14")
        Assert.StartsWith("Message ID 4001", lstMsgs.Last)
    End Sub

    <Fact>
    Public Sub RibbonsFollowTheSettingsMasks()
        Connect("14")
        Parameters.SetPrmtr("Email Home", "3")
        Parameters.SetPrmtr("Appointment Custom", "4")
        Parameters.SetPrmtr("RbnExplr", "1")
        Parameters.SetPrmtr("Inbox Home", "1")
        Dim strMl As String = oCnnct.GetCustomUI("Microsoft.Outlook.Mail.Compose")
        Assert.Contains("<tab idMso=""TabNewMailMessage""><group id=""EmlHmGrp1""", strMl)
        Assert.Contains("id=""EmlHmGrp2Btn2Std""", strMl)
        Assert.DoesNotContain("EmlHmGrp2Btn3Std", strMl)          ' button 3's mask 5 has no bit 2
        Assert.Contains("id = ""EmlHmGrp1Btn4Adm""", strMl)       ' button 4's admin drop-down
        Assert.Contains("id=""EmlHmGrp1BtnRgstr"" label=""Activate""", strMl)
        Assert.Contains("<tab id=""AptCstmTb"" label=""Collaboration""><group id=""AptCstmGrp3""", oCnnct.GetCustomUI("Microsoft.Outlook.Appointment"))
        Dim strExplr As String = oCnnct.GetCustomUI("Microsoft.Outlook.Explorer")
        Assert.Contains("<tab idMso=""TabMail""><group id=""InbxEmlHmGrp1""", strExplr)
        Assert.Contains("onAction=""Cnfgrtn_OnClick""", strExplr)
        ' A RbnEMail.xml in the data folder replaces the generated mail XML. The add-in adds the
        ' namespace, loadImage and onLoad attributes to its root element.
        File.WriteAllText(g_DataFolder & "\RbnEMail.xml", "<customUI><ribbon><tabs><tab id=""Mine""/></tabs></ribbon></customUI>")
        Assert.Equal("<customUI xmlns=""http://schemas.microsoft.com/office/2009/07/customui"" loadImage=""loadImage"" onLoad=""Ribbon_OnLoad""><ribbon><tabs><tab id=""Mine""/></tabs></ribbon></customUI>",
                     oCnnct.GetCustomUI("Microsoft.Outlook.Mail.Compose"))
    End Sub

    <Fact>
    Public Sub CallbacksAnswerForTheControls()
        Connect("14")
        ' Ribbon_OnLoad is called first so the add-in holds the ribbon before its callbacks run.
        oCnnct.Ribbon_OnLoad(oRbnUI)
        Assert.True(CBool(CallBack("ShowButton", "EmlHmGrp1Btn0Std", "0")))
        Assert.False(CBool(CallBack("ShowButtonAdm", "EmlHmGrp1Btn4Adm", "4")))
        Assert.True(CBool(CallBack("RgstrBtnVsbl", "EmlHmGrp1BtnRgstr", "Register")))
        ' loadImage receives an image id rather than a control, so it is called without CallBack.
        Assert.Equal(32, CType(CallByName(oCnnct, "loadImage", CallType.Method, "btn0"), Drawing.Bitmap).Width)
        ' The profile drop-down has one item here. Index 0 is labelled "Select a Profile", and
        ' index 1's id is the control id followed by "Mgr1".
        Assert.Equal(1, CInt(CallBack("GetItemCount", "EmlHmGrp1Btn4Adm", "4")))
        Assert.Equal("Select a Profile", CallBack("GetItemLabel", "EmlHmGrp1Btn4Adm", "4", 0))
        Assert.Equal("EmlHmGrp1Btn4AdmMgr1", CallBack("GetItemID", "EmlHmGrp1Btn4Adm", "4", 1))
    End Sub

    <Fact>
    Public Sub TextButtonFillsMailAndAppointmentWithLocation()
        Connect("14")
        Dim oMl As Outlook.MailItem = NewItem(Outlook.OlItemType.olMailItem)
        CallBack("RbnBtnClck", "EmlHmGrp1Btn0Std", "0")
        Assert.Contains("Join the meeting: Join online" & vbCrLf & "Dial-in 5551234", oMl.Body)
        Assert.Contains("<a href=""http://www.example.com/join"">Join</a>", oMl.HTMLBody)
        Dim oApt As Outlook.AppointmentItem = NewItem(Outlook.OlItemType.olAppointmentItem)
        ' The location already entered is kept, and " | " plus the button's location is appended
        ' to it.
        oApt.Location = "Room 5"
        CallBack("RbnBtnClck", "AptHmGrp1Btn0Std", "0")
        Assert.Equal("Room 5 | Conference call", oApt.Location)
        Assert.Contains("Dial-in 5551234", oApt.Body)
    End Sub

    <Fact>
    Public Sub ScheduleButtonFillsTheMeetingAndAttachesTheInvitationOnSend()
        Connect("14")
        Dim oMl As Outlook.MailItem = NewItem(Outlook.OlItemType.olMailItem)
        ' The Schedule dialog opened by this click is answered by the default "OK".
        CallBack("RbnBtnClck", "EmlHmGrp1Btn1Std", "1")
        Assert.StartsWith("Schedule: ", lstMsgs.Last)
        ' The expected date is one hour from now in short date format. No "#" may remain in the
        ' body.
        Assert.Contains("Meeting on " & Date.Now.AddHours(1).ToString("d"), oMl.Body)
        Assert.DoesNotContain("#", oMl.Body)
        ' RaiseSend returns True, because the send is not cancelled. The send is what attaches
        ' Invitation.ics.
        Assert.True(oMl.RaiseSend())
        Assert.Equal("Invitation.ics", oMl.Attachments.Single.FileName)
    End Sub

    ''' <summary>
    ''' Starts the Web Dialogs server stand-in on a free port of this machine, connects the add-in and
    ''' points its HstNm setting at the server once it listens.
    ''' </summary>
    Private Function ConnectToWebDialogsServer() As Process
        Dim oLstnr As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Binding to port 0 gets a free port from the system. The listener is stopped again so the
        ' server can bind that port.
        oLstnr.Start() : Dim intPrt As Integer = CType(oLstnr.LocalEndpoint, Net.IPEndPoint).Port : oLstnr.Stop()
        ' Assigning to the function's name sets its return value, the server process, which the
        ' caller must kill.
        ConnectToWebDialogsServer = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebDialogsServer.exe") & """ " & intPrt) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' This blocks until the server writes its first line, so the add-in is never pointed at a
        ' port nobody listens on yet.
        ConnectToWebDialogsServer.StandardOutput.ReadLine() ' listening
        Connect("14")
        ' HstNm is set after Connect, once the settings are loaded.
        Parameters.SetPrmtr("HstNm", "http://127.0.0.1:" & intPrt)
    End Function

    <Fact>
    Public Sub WebDialogsButtonGetsOneTimeCodeFromTheServerAndCloseCleansUp()
        Dim oSrvr As Process = ConnectToWebDialogsServer()
        Try
            Dim oMl As Outlook.MailItem = NewItem(Outlook.OlItemType.olMailItem)
            ' The one-time participant code option is checked before btnOK is clicked.
            strAnswr = {"optOneTmPrtcpntCd", "btnOK"}
            ' The memo text carries "&", an apostrophe and "#". The click must not end in message
            ' 8001 with this text.
            dctTyp("txtMm1") = "Q&A's #2"
            CallBack("RbnBtnClck", "EmlHmGrp1Btn2Std", "2")
            Assert.DoesNotContain(lstMsgs, Function(M) M.Contains("Message ID 8001"))
            Dim strCd As String = CStr(oMl.UserProperties("PC").Value)
            Assert.Matches("^\d{8}$", strCd)
            Assert.Contains("Web conference code " & strCd, oMl.Body)
            Assert.NotNull(g_objWD)
            oMl.RaiseClose()
            ' Closing the mail clears g_objWD.
            Assert.Null(g_objWD)
        Finally
            ' The server is killed in Finally, so a failed assertion does not leave it running.
            oSrvr.Kill()
        End Try
    End Sub

    ''' <summary>A second mail's Schedule click is refused (2004): that mail gets no schedule, and the invitation goes with the first mail.</summary>
    <Fact>
    Public Sub RefusedScheduleLeavesTheSecondMailWithoutTheSchedule()
        Connect("14")
        Dim oMl1 As Outlook.MailItem = NewItem(Outlook.OlItemType.olMailItem)
        CallBack("RbnBtnClck", "EmlHmGrp1Btn1Std", "1")
        Dim oMl2 As Outlook.MailItem = NewItem(Outlook.OlItemType.olMailItem)
        CallBack("RbnBtnClck", "EmlHmGrp1Btn1Std", "1")
        Assert.Contains(lstMsgs, Function(M) M.Contains("Message ID 2004"))
        Assert.Null(oMl2.UserProperties("Sched"))
        Assert.True(oMl2.RaiseSend())
        Assert.Equal(0, oMl2.Attachments.Count)
        Assert.True(oMl1.RaiseSend())
        Assert.Equal("Invitation.ics", oMl1.Attachments.Single.FileName)
    End Sub

    ''' <summary>Closing an appointment above slot 0 frees its Web Dialogs state, so the next appointment in that slot gets a code of its own.</summary>
    <Fact>
    Public Sub ClosedAppointmentFreesWebDialogsForTheNextOne()
        Dim oSrvr As Process = ConnectToWebDialogsServer()
        Try
            NewItem(Outlook.OlItemType.olAppointmentItem)
            ' This click, on a button of this group that does not ask the server for a code, gives
            ' the first appointment its slot. The two later appointments share the slot that comes
            ' next.
            CallBack("RbnBtnClck", "AptHmGrp2Btn0Std", "0") ' the first click takes the appointment's slot
            Dim oApt1 As Outlook.AppointmentItem = NewItem(Outlook.OlItemType.olAppointmentItem)
            strAnswr = {"optOneTmPrtcpntCd", "btnOK"}
            CallBack("RbnBtnClck", "AptHmGrp2Btn2Std", "2")
            Dim strCd As String = CStr(oApt1.UserProperties("PC").Value)
            oApt1.RaiseClose()
            Dim oApt2 As Outlook.AppointmentItem = NewItem(Outlook.OlItemType.olAppointmentItem)
            CallBack("RbnBtnClck", "AptHmGrp2Btn2Std", "2")
            ' Both appointments get the same slot index, yet the codes must differ, because the
            ' close freed the first appointment's state.
            Assert.Equal(CStr(oApt1.UserProperties("Indx").Value), CStr(oApt2.UserProperties("Indx").Value))
            Assert.Matches("^\d{8}$", CStr(oApt2.UserProperties("PC").Value))
            Assert.NotEqual(strCd, CStr(oApt2.UserProperties("PC").Value))
        Finally
            oSrvr.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub SetupButtonSavesTheProfileAndProfileDropDownOpensTheAdminDialog()
        Connect("14", "Jane Doe")
        NewItem(Outlook.OlItemType.olMailItem)
        ' The Plug-in Setup dialog is answered by the default "OK", and answering it saves the
        ' current profile to Profiles.xml.
        CallBack("RbnBtnClck", "EmlHmGrp1Btn4Std", "4")
        Assert.StartsWith("Plug-in Setup: ", lstMsgs.Last)
        Assert.Contains("<ProfilePrmtrName>Jane Doe</ProfilePrmtrName>", File.ReadAllText(g_DataFolder & "\Profiles.xml"))
        oCnnct.Ribbon_OnLoad(oRbnUI)
        g_ShowProfileBtn = True
        g_objProfiles = New clsProfileCollection
        strAnswr = {"Done"}
        ' The selected item's id and index 1 are passed after the control. That item opens the Set
        ' up Profiles dialog, which the "Done" entry answers.
        CallBack("RbnBtnAdmClck", "EmlHmGrp1Btn4Adm", "4", "EmlHmGrp1Btn4AdmMgr1", 1)
        Assert.StartsWith("Set up Profiles: ", lstMsgs.Last)
        Assert.Equal("Jane Doe", g_objCurrentProfile.ProfilePrmtrName)
        ' After the dialog, the add-in asks the ribbon to refresh the drop-down.
        Assert.Contains("EmlHmGrp1Btn4Adm", oRbnUI.Invalidated)
    End Sub

    ''' <summary>A profile renamed to a name in use keeps its own name when the user cancels at the prompt.</summary>
    <Fact>
    Public Sub CancelledRenameKeepsTheProfile()
        Connect("14", "Jane Doe")
        Dim oOthr As clsProfile = g_objProfiles.getProfileTemplate
        oOthr.ProfilePrmtrName = "John Roe"
        g_objProfiles.addProfile(oOthr)
        ' The current profile is added as well, so two names are in the collection before the
        ' rename.
        g_objProfiles.addProfile(g_objCurrentProfile)
        g_objCurrentProfile.ProfilePrmtrName = "John Roe"
        strAnswr = {"Cancel"}
        ' Renaming the current profile to "John Roe", a name already in use, brings up a prompt,
        ' and "Cancel" answers it.
        g_objProfiles.updateProfile("Jane Doe", g_objCurrentProfile)
        Assert.StartsWith("John Roe is already in use", lstMsgs.Last)
        Assert.Same(g_objCurrentProfile, g_objProfiles.getProfileByName("Jane Doe"))
        Assert.Contains("<ProfilePrmtrName>Jane Doe</ProfilePrmtrName>", File.ReadAllText(g_DataFolder & "\Profiles.xml"))
    End Sub

    <Fact>
    Public Sub ActivateLeavesTheAddinUnregistered()
        Connect("14")
        ' The list is cleared so that only messages from the Activate click are checked.
        lstMsgs.Clear()
        CallBack("RbnBtnRgstrClck", "EmlHmGrp1BtnRgstr", "Register")
        Assert.Contains(lstMsgs, Function(M) M.Contains("Unregistered mode"))
        Assert.False(g_RegMode)
    End Sub

    <Fact>
    Public Sub PreferencesStartsThePropertiesProgramFromTheAddinsFolder()
        Connect("14")
        ' CodeBase is a URI, and its LocalPath gives the folder the add-in was loaded from.
        Dim strExe As String = Path.Combine(Path.GetDirectoryName(New Uri(GetType(Connect).Assembly.CodeBase).LocalPath), "RENRAVELCollab2010Page.exe")
        ' a script in the properties program's place notes how it was started
        File.WriteAllText(strExe, "#!/bin/sh" & vbLf & "echo ""$0"" > """ & strRun & "/started.txt""" & vbLf)
        ' The script must be executable before the add-in starts it.
        Process.Start("chmod", "+x """ & strExe & """").WaitForExit()
        Try
            CallBack("Cnfgrtn_OnClick", "RENRAVELCnfgrtn", "")
            Dim dtEnd As Date = Now.AddSeconds(10)
            ' The program is started without waiting, so the test polls for up to 10 seconds for
            ' the file it writes.
            Do Until File.Exists(Path.Combine(strRun, "started.txt")) OrElse Now > dtEnd
                Threading.Thread.Sleep(100)
            Loop
            ' $0 shows the path the add-in started. Backslashes are turned into slashes before it
            ' is compared with strExe.
            Assert.Equal(strExe, File.ReadAllText(Path.Combine(strRun, "started.txt")).Trim.Replace("\", "/"))
        Finally
            File.Delete(strExe)
        End Try
    End Sub

    <Fact>
    Public Sub OptionsDialogGetsTheCollaborationPage()
        Connect("14")
        ' The pages collection is 1-based, so index 1 is the first page the add-in added.
        Dim oPages As Outlook.PropertyPages = oApp.RaiseOptionsPagesAdd()
        Assert.Equal("Collaboration", CType(oPages(1), ToolsOptionsPP).Caption)
    End Sub

    <Theory>
    <InlineData("11")>
    <InlineData("12")>
    Public Sub ExplorerCommandBarButtonOpensAMailWithTheText(ByVal strVrsn As String)
        Dim strUsr As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Collaboration Addin"
        ' The shipped settings are copied into the user folder, and the test edits them there
        ' before connecting.
        My.Computer.FileSystem.CopyDirectory(strCmmn, strUsr, True)
        ParametersINI.g_IniFileName = ""
        Assert.True(ParametersINI.ReadData())
        Parameters.DeCryptButtons()
        Parameters.DeCryptPrmtrs()
        Parameters.SetPrmtr("CBExplr", "1")
        ' CBExplr is written back to the ini, so the Connect that follows reads it as "1".
        Assert.True(ParametersINI.UpdateData())
        Connect(strVrsn)
        Dim oBtn As CommandBarButton = oApp.ActiveExplorer.CommandBars.FindControl(Tag:="JCSCBB0Eml")
        ' The caption is expected with a space on each side.
        Assert.Equal(" Meeting Text ", oBtn.Caption)
        ' The group button with tag JCSCBB100Eml is shown but disabled.
        Assert.False(oApp.ActiveExplorer.CommandBars.FindControl(Tag:="JCSCBB100Eml").Enabled)
        oBtn.Execute()
        Assert.Contains("Dial-in 5551234", CType(oApp.ActiveInspector.CurrentItem, Outlook.MailItem).HTMLBody)
    End Sub

    <Fact>
    Public Sub DisconnectReleasesOutlook()
        Connect("14")
        oCnnct.Ribbon_OnLoad(oRbnUI)
        ' Host shutdown must release every shared reference checked below.
        oCnnct.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, New Object() {})
        Assert.Null(m_oApp)
        Assert.Null(g_Ribbon)
        Assert.Null(g_objProfiles)
        Assert.Null(m_OutAddin)
    End Sub

End Class
