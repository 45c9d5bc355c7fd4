' Stand-in for Outlook as the host of the Collaboration add-in (003): it creates the add-in by its ProgId
' (EvolveAddin.Connect, found by the VB run-time in the dlls beside this program), connects it to the
' Outlook stand-in (stubs/OfficeInterop) of the version given as first start option (11, 12 or 14;
' second option: the Outlook user's name) and carries out typed commands that stand for a user's
' clicks: Office's late-bound calls of the callbacks the add-in's ribbon XML names, with an
' IRibbonControl whose Id, Tag and Context are set; item Send/Close; Tools > Options; the backstage
' Preferences; explorer command-bar buttons. Modal dialogs the add-in shows are answered as the
' "answer" command says (default: OK). Type "help" for the commands.
Imports System.Reflection
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Core
Imports Extensibility

Module OutlookHost

    Private m_oApp As Outlook.Application
    Private m_oAddin As Object
    Private ReadOnly m_RbnUI As New IRibbonUI
    ''' <summary>Ribbon id -> the customUI the add-in gave for it (asked once, as Office does).</summary>
    Private ReadOnly m_Rbns As New Dictionary(Of String, XElement)
    Private ReadOnly m_RbnIds() As String = {"Microsoft.Outlook.Explorer", "Microsoft.Outlook.Mail.Compose", "Microsoft.Outlook.Appointment"}
    Private m_Answr() As String = {"OK"}
    Private ReadOnly m_Dlgs As New HashSet(Of Form)

    <STAThread>
    Sub Main(ByVal args() As String)
        m_oApp = New Outlook.Application(If(args.Length > 0, args(0), "14") & ".0.0.6000", If(args.Length > 1, args(1), "Unknown"))
        Dim Tmr As New Timer With {.Interval = 300}
        AddHandler Tmr.Tick, AddressOf AnswerDialogs
        Tmr.Start()
        Console.WriteLine("Outlook " & m_oApp.Version & " stand-in; type help for the commands")
        Dim Cstm As Array = New Object() {}
        m_oAddin = CreateObject("EvolveAddin.Connect")
        Dim AddIn As New COMAddIn With {.ProgId = "EvolveAddin.Connect"}
        CType(m_oAddin, IDTExtensibility2).OnConnection(m_oApp, ext_ConnectMode.ext_cm_Startup, AddIn, Cstm)
        CType(m_oAddin, IDTExtensibility2).OnStartupComplete(Cstm)
        Console.WriteLine("connected " & TypeName(m_oAddin) & " (" & m_oAddin.GetType.Assembly.Location & ")")
        Do
            Console.Write("> ")
            Dim Ln As String = Console.ReadLine()
            If Ln Is Nothing Then Exit Do
            If Console.IsInputRedirected Then Console.WriteLine(Ln)
            Dim Wrds() As String = Ln.Trim.Split({" "c}, 3, StringSplitOptions.RemoveEmptyEntries)
            If Wrds.Length = 0 Then Continue Do
            Dim Arg As String = If(Wrds.Length > 1, Wrds(1), "")
            Try
                Select Case Wrds(0).ToLower
                    Case "ribbon" ' the ribbon XML the add-in gives for a ribbon id
                        Console.WriteLine(Ribbon(Arg))
                    Case "mail", "appointment" ' a new item in its window
                        Dim Itm As Object = m_oApp.CreateItem(If(Wrds(0).ToLower = "mail", Outlook.OlItemType.olMailItem, Outlook.OlItemType.olAppointmentItem))
                        Itm.Display()
                        Console.WriteLine("opened " & m_oApp.ActiveInspector.Caption)
                    Case "click", "preferences" ' a ribbon button's onAction; preferences: the backstage button
                        If Wrds(0).ToLower = "preferences" Then Arg = "RENRAVELCnfgrtn"
                        CallByName(m_oAddin, Attr(Arg, "onAction"), CallType.Method, Control(Arg))
                    Case "pick" ' a drop-down: its entries, or choose entry n (its onAction gets the entry's id and index)
                        Dim Ctrl As IRibbonControl = Control(Arg)
                        Dim Cnt As Integer = CInt(CallByName(m_oAddin, Attr(Arg, "getItemCount"), CallType.Method, Ctrl))
                        For i As Integer = 0 To Cnt - 1
                            Dim ItmId As String = CStr(CallByName(m_oAddin, Attr(Arg, "getItemID"), CallType.Method, Ctrl, i))
                            If Wrds.Length < 3 Then
                                Console.WriteLine(i & ": " & ItmId & " " & CStr(CallByName(m_oAddin, Attr(Arg, "getItemLabel"), CallType.Method, Ctrl, i)))
                            ElseIf i = CInt(Wrds(2)) Then
                                CallByName(m_oAddin, Attr(Arg, "onAction"), CallType.Method, Ctrl, ItmId, i)
                            End If
                        Next
                    Case "visible"
                        Dim GetVsbl As String = Attr(Arg, "getVisible")
                        Console.WriteLine(If(GetVsbl = "", "True (no getVisible)", CStr(CallByName(m_oAddin, GetVsbl, CallType.Method, Control(Arg)))))
                    Case "image" ' the customUI's loadImage callback for an image name
                        Dim Bmp As Bitmap = CType(CallByName(m_oAddin, "loadImage", CallType.Method, Arg), Bitmap)
                        Console.WriteLine(If(Bmp Is Nothing, "Nothing", "Bitmap " & Bmp.Width & "x" & Bmp.Height))
                    Case "send"
                        Dim Itm As Outlook.OutlookItem = CType(m_oApp.ActiveInspector.CurrentItem, Outlook.OutlookItem)
                        Console.WriteLine(If(Itm.RaiseSend(), "sent", "send cancelled") & "; attachments: " & String.Join(", ", Itm.Attachments.Select(Function(A) A.FileName)))
                    Case "close"
                        CType(m_oApp.ActiveInspector.CurrentItem, Outlook.OutlookItem).RaiseClose()
                        Console.WriteLine(If(m_oApp.ActiveInspector Is Nothing, "no item open", "open: " & m_oApp.ActiveInspector.Caption))
                    Case "options" ' Tools > Options: the pages the add-in adds, shown in the dialog
                        Dim Pages As Outlook.PropertyPages = m_oApp.RaiseOptionsPagesAdd()
                        Console.WriteLine(Pages.Count & " page(s) added")
                        Dim Dlg As New Form With {.Text = "Options", .Size = New Size(520, 400)}
                        Dim OK As New Button With {.Text = "OK", .Name = "btnOK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                        Dlg.Controls.Add(OK)
                        For i As Integer = 1 To Pages.Count
                            Dlg.Controls.Add(CType(Pages(i), Control))
                        Next
                        If Dlg.ShowDialog() = DialogResult.OK Then
                            For i As Integer = 1 To Pages.Count
                                If CType(Pages(i), Outlook.PropertyPage).Dirty Then CType(Pages(i), Outlook.PropertyPage).Apply()
                            Next
                        End If
                    Case "cmdbar" ' the command-bar buttons of the open item's window, else of the explorer, or click the one with this tag
                        Dim Bars As CommandBars = If(m_oApp.ActiveInspector Is Nothing, m_oApp.ActiveExplorer.CommandBars, m_oApp.ActiveInspector.CommandBars)
                        If Arg <> "" Then
                            CType(Bars.FindControl(Tag:=Arg), CommandBarButton).Execute()
                        Else
                            For Each Sffx As String In {"", "Eml", "Apt", "Expl"}
                                For Each i As Integer In {0, 1, 2, 3, 4, 5, 100, 101, 102}
                                    Dim Ctrl As CommandBarControl = Bars.FindControl(Tag:="JCSCBB" & i & Sffx)
                                    If Ctrl IsNot Nothing Then Console.WriteLine(Ctrl.Tag & ": " & Ctrl.Caption & If(Ctrl.Enabled, "", " (disabled)"))
                                Next
                            Next
                        End If
                    Case "show"
                        Show(m_oApp.ActiveInspector.CurrentItem)
                    Case "answer" ' how to answer the add-in's next dialogs: control names/texts to click, name=text to type, or manual
                        m_Answr = Ln.Trim.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Skip(1).ToArray
                    Case "disconnect"
                        CType(m_oAddin, IDTExtensibility2).OnDisconnection(ext_DisconnectMode.ext_dm_UserClosed, Cstm)
                        Console.WriteLine("disconnected")
                    Case "quit", "exit"
                        m_oApp.ActiveExplorer.RaiseClose()
                        CType(m_oAddin, IDTExtensibility2).OnBeginShutdown(Cstm)
                        CType(m_oAddin, IDTExtensibility2).OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, Cstm)
                        Exit Do
                    Case Else
                        Console.WriteLine("commands: ribbon <ribbon id> | mail | appointment | click <control id> | pick <drop-down id> [n] |" &
                                          " visible <control id> | image <name> | send | close | options | preferences | cmdbar [tag] | show |" &
                                          " answer <control> [name=text] ... | answer manual | disconnect | quit")
                End Select
                If m_RbnUI.Invalidated.Count > 0 Then Console.WriteLine("invalidated: " & String.Join(", ", m_RbnUI.Invalidated)) : m_RbnUI.Invalidated.Clear()
            Catch ex As Exception
                Console.WriteLine("error: " & If(ex.InnerException, ex).Message)
            End Try
        Loop
    End Sub

    ''' <summary>Asks the add-in for a ribbon's XML once, as Office does, and calls its onLoad.</summary>
    Private Function Ribbon(ByVal RbnId As String) As String
        If Not m_Rbns.ContainsKey(RbnId) Then
            Dim Xml As String = CType(m_oAddin, IRibbonExtensibility).GetCustomUI(RbnId)
            m_Rbns(RbnId) = If(Xml = "", Nothing, XElement.Parse(Xml))
            If Xml <> "" AndAlso m_Rbns(RbnId).@onLoad <> "" Then CallByName(m_oAddin, m_Rbns(RbnId).@onLoad, CallType.Method, m_RbnUI)
        End If
        Return If(m_Rbns(RbnId) Is Nothing, "(no custom UI)", m_Rbns(RbnId).ToString)
    End Function

    ''' <summary>The ribbon element with this id, and the ribbon it sits in.</summary>
    Private Function Find(ByVal Id As String, ByRef RbnId As String) As XElement
        For Each RbnId In m_RbnIds
            Ribbon(RbnId)
            If m_Rbns(RbnId) Is Nothing Then Continue For
            Dim El As XElement = m_Rbns(RbnId).Descendants.FirstOrDefault(Function(E) E.@id = Id)
            If El IsNot Nothing Then Return El
        Next
        Throw New ArgumentException("no control " & Id & " in the ribbons")
    End Function

    Private Function Attr(ByVal Id As String, ByVal Name As String) As String
        Return If(Find(Id, "").Attribute(Name)?.Value, "")
    End Function

    ''' <summary>What Office hands a callback: the control's id and tag, and the window it sits in.</summary>
    Private Function Control(ByVal Id As String) As IRibbonControl
        Dim RbnId As String = ""
        Dim El As XElement = Find(Id, RbnId)
        Return New IRibbonControl With {.Id = Id, .Tag = El.@tag,
            .Context = If(RbnId = m_RbnIds(0), CObj(m_oApp.ActiveExplorer), m_oApp.ActiveInspector)}
    End Function

    Private Sub Show(ByVal Itm As Object)
        Console.WriteLine("Subject: " & Itm.Subject)
        If TypeOf Itm Is Outlook.MailItem Then
            Console.WriteLine("Body: " & Itm.Body)
            Console.WriteLine("HTMLBody: " & Itm.HTMLBody)
        Else
            Console.WriteLine("Location: " & Itm.Location & vbCrLf & "Start: " & Itm.Start & ", " & Itm.Duration & " minutes" & vbCrLf & "Body: " & Itm.Body)
        End If
        Dim Props As IEnumerable(Of Outlook.UserProperty) = CType(GetType(Outlook.UserProperties).GetField("m_List", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Itm.UserProperties), IEnumerable(Of Outlook.UserProperty))
        Console.WriteLine("UserProperties: " & String.Join(", ", Props.Select(Function(P) P.Name & "=" & CStr(P.Value))))
        For Each Att As Outlook.Attachment In CType(Itm.Attachments, Outlook.Attachments)
            Console.WriteLine("Attachment: " & Att.FileName & " (" & Att.Size & " bytes)")
        Next
    End Sub

    ''' <summary>
    ''' Answers each modal dialog each time it is shown: prints its title and text, then clicks (or
    ''' types into) the controls the answer names, by name ending or text; a dialog none of them fits
    ''' is closed. Each tick hands on to a new timer, whose ticks answer a dialog that a click here opens.
    ''' </summary>
    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Timer).Dispose()
        Dim Tmr As New Timer With {.Interval = 300}
        AddHandler Tmr.Tick, AddressOf AnswerDialogs
        Tmr.Start()
        If m_Answr.Length > 0 AndAlso m_Answr(0) = "manual" Then Exit Sub
        m_Dlgs.RemoveWhere(Function(F) F.IsDisposed OrElse Not F.Visible)
        For Each Frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not Frm.Modal OrElse Not Frm.Visible OrElse Not m_Dlgs.Add(Frm) Then Continue For
            Dim Fld As FieldInfo = Frm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim Msg As String = If(Fld IsNot Nothing, CStr(Fld.GetValue(Frm)), String.Join(" | ", Ctrls(Frm).OfType(Of Label).Where(Function(L) L.Visible AndAlso L.Text <> "").Select(Function(L) L.Text)))
            Console.WriteLine("[dialog """ & Frm.Text & """] " & Msg.Replace(vbCrLf, " ").Replace(vbLf, " "))
            Dim Clckd As Boolean = False
            For Each Wrd As String In m_Answr
                Dim Nm As String = Wrd.Split("="c)(0)
                Dim Ctrl As Control = Ctrls(Frm).FirstOrDefault(Function(C) C.Name.EndsWith(Nm, StringComparison.OrdinalIgnoreCase) OrElse C.Text.Replace("&", "") = Nm)
                If Ctrl Is Nothing OrElse Frm.IsDisposed Then Continue For
                If Wrd.Contains("=") Then
                    Ctrl.Text = Wrd.Substring(Nm.Length + 1)
                ElseIf TypeOf Ctrl Is RadioButton Then
                    CType(Ctrl, RadioButton).Checked = True
                ElseIf TypeOf Ctrl Is CheckBox Then
                    CType(Ctrl, CheckBox).Checked = Not CType(Ctrl, CheckBox).Checked
                ElseIf TypeOf Ctrl Is Button Then
                    Console.WriteLine("  clicked " & Ctrl.Text.Replace("&", ""))
                    CType(Ctrl, Button).PerformClick()
                    Clckd = True
                End If
            Next
            If Not Clckd AndAlso Not Frm.IsDisposed Then Console.WriteLine("  closed") : Frm.Close()
        Next
    End Sub

    Private Function Ctrls(ByVal Prnt As Control) As IEnumerable(Of Control)
        Return Prnt.Controls.Cast(Of Control).SelectMany(Function(C) {C}.Concat(Ctrls(C)))
    End Function

End Module
