Option Compare Text
Imports System.Threading
Imports System.Timers
Imports System
Imports System.IO
Imports System.Security.Principal

''' <summary>
''' Runs as the main form, minimized and hidden from the taskbar. Load picks and launches the
''' installer, then the timer polls running processes until it decides setup is over and ends the
''' process.
''' </summary>
Public Class Form1

    Private Const Form1_marker As String = "^*|Form1.vb,$Revision: 10 $,$Date: 6/25/13 9:08p $|"

    Private WithEvents Tmr As System.Timers.Timer
    Private TenSeconds As Integer = 10000
    Private FiveSeconds As Integer = 5000
    ''' <summary>
    ''' 300000 * 5 = 1,500,000 ms, so the watch gives up once the summed tick intervals pass 25
    ''' minutes, which is 6000 ticks at a quarter second.
    ''' </summary>
    Private MaxTmOutInstl As Integer = 300000 * 5
    Private OneSecond As Integer = 1000
    Private QuarterSecond As Integer = 250
    Private OL64Vrsn As String
    Private DbgMode As Boolean = False
    ''' <summary>
    ''' Holds a Phases value as an Integer; Load sets it to NotStarted and only Tmr_Tick moves it
    ''' on.
    ''' </summary>
    Private Phase As Integer
    ''' <summary>
    ''' Stages of the installer watch: the first InstallShield Wizard window (Setup), a wizard
    ''' window owned by another process (MSI), a gap where only the first process may remain
    ''' (InBetween), and the end (Complete).
    ''' </summary>
    Public Enum Phases
        NotStarted = 0
        Setup = 1
        MSI = 2
        InBetween = 3
        Complete = 4
    End Enum


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ProductionInstallPrefix As String = String.Empty
            Dim IsAdmin As Boolean = True

            ' OSVersion reads like "6.1.7601.65536"; its major version, here 6, gates the
            ' administrator check below.
            Dim strOSVersion As String = My.Computer.Info.OSVersion
            strOSVersion = Split(strOSVersion, ".")(0)
            Dim intOSVersion As Integer = CInt(strOSVersion)

            ' Below this major version IsAdmin stays True, so the installer is started without the
            ' runas verb.
            If intOSVersion >= 6 Then
                Dim identity = WindowsIdentity.GetCurrent()
                Dim principal = New WindowsPrincipal(identity)
                ' IsAdmin is True when the current user is in the Administrators role; False later
                ' makes the launch ask for elevation.
                IsAdmin = principal.IsInRole(WindowsBuiltInRole.Administrator)
            End If

            ' Any command-line argument at all turns on debug mode; the argument text itself is
            ' never read.
            If My.Application.CommandLineArgs.Count > 0 Then
                'Write logging
                DbgMode = True

                ' WriteAllText with append True adds a line to the log, creating the file if it is
                ' absent.
                My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "GardaRen.exe started at " + Now.ToString + ControlChars.CrLf, True)
            End If

            Dim OutlookVersion As String = Determine_OfficeVersion()

            ' Version 11 gets its own installer and 12 is taken as 32-bit; any other version reads
            ' the Bitness value under that version's Outlook key.
            If OutlookVersion = "11" Then
                ProductionInstallPrefix = "OL03"
            ElseIf OutlookVersion = "12" Then
                'When Outlook is not 32 nor 64bit
                ProductionInstallPrefix = "x86"
            Else
                If My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Office\" + OutlookVersion + ".0\Outlook") IsNot Nothing Then
                    ' The key is known to exist here, so GetValue returns "Default Value" if
                    ' Bitness is absent; that prefix matches none of the cases below, so setup.exe
                    ' runs with no renaming.
                    ProductionInstallPrefix = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Office\" + OutlookVersion + ".0\Outlook", "Bitness", "Default Value")
                Else
                    ' Also reached when CurVer was missing and OutlookVersion is empty, since the
                    ' path then has no version number in it.
                    MsgBox("Unable to determine the version of Outlook. The Installation is being aborted.", MsgBoxStyle.Critical, "Collaboration Addin Install")
                    End
                End If
            End If

            My.Computer.Registry.LocalMachine.Close()

            If DbgMode Then
                My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "keyValue = " + ProductionInstallPrefix + ControlChars.CrLf, True)
            End If

            Dim psi As New ProcessStartInfo
            psi.UseShellExecute = True
            psi.WorkingDirectory = Environment.CurrentDirectory

            ' The renames are relative to the current directory, which is also the installer's
            ' working directory, so setup.exe finds the Setup.ini chosen here. If Setup.ini
            ' already exists or the source is missing, the exception goes to the outer Catch.
            If ProductionInstallPrefix = "x64" Then
                My.Computer.FileSystem.RenameFile("Setup64.ini", "Setup.ini")
                My.Computer.FileSystem.RenameDirectory("program files", "program files 64")
                If DbgMode Then
                    My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "Rename Setup64.ini" & ControlChars.CrLf, True)
                End If
            ElseIf ProductionInstallPrefix = "x86" Then
                My.Computer.FileSystem.RenameFile("Setup32.ini", "Setup.ini")
                If DbgMode Then
                    My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "Rename Setup32.ini" & ControlChars.CrLf, True)
                End If
            End If

            ' Only the version 11 path uses setup03.exe; every other prefix, including unknown
            ' ones, launches setup.exe.
            If ProductionInstallPrefix = "OL03" Then
                psi.FileName = "setup03.exe"
                If DbgMode Then
                    My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "Set proc.filename Setup03.exe" & ControlChars.CrLf, True)
                End If
            Else
                psi.FileName = "setup.exe"
            End If

            ' With UseShellExecute True, the runas verb raises the UAC elevation prompt; declining
            ' it makes Process.Start throw, which the inner Catch reports.
            If IsAdmin = False Then
                psi.Verb = "runas"
            End If

            Try
                System.Diagnostics.Process.Start(psi)
            Catch
                MsgBox("The Installation is being aborted.", MsgBoxStyle.Critical, "Collaboration Addin Install")
                End
            End Try

        Catch ex As Exception
            MsgBox("The install file was not found. The Installation is being aborted" + ControlChars.CrLf + ex.ToString(), MsgBoxStyle.Critical, "Collaboration Addin Install")
            End
        End Try


        ' The watch starts once the installer is started, first checking after 250 ms.
        Phase = Phases.NotStarted
        Tmr = New System.Timers.Timer
        Tmr.Interval = QuarterSecond
        Tmr.Start()

    End Sub

    Private Sub Tmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmr.Elapsed
        Try
            ' Stopping first keeps ticks from overlapping while the process list is scanned; each
            ' branch that carries on restarts the timer at the end.
            Tmr.Stop()
            ' Static locals keep their values across ticks: elapsed time, the two installer
            ' process ids and the one-time grace count for InBetween.
            Static TimeSpent As Integer = 0
            Static ISProcessId As Integer = 0
            Static MySetupProcId As Integer = 0
            Static GraceCount As Integer = 0

            Dim allProc As Process()
            ' The current interval is added, so ticks after the interval drops to 100 count 100 ms
            ' each.
            TimeSpent = TimeSpent + Tmr.Interval
            If TimeSpent > MaxTmOutInstl Then
                Tmr.Interval = 100
                Phase = Phases.Complete
            End If
            Select Case Phase
                Case Phases.NotStarted
                    GraceCount = 0
                    ' getting the first part
                    allProc = Process.GetProcesses
                    For Each p In allProc
                        ' InStr returns the 1-based position or 0, so any title containing the
                        ' text, in any case, is a match; the first such process is taken as the
                        ' setup process.
                        If InStr(p.MainWindowTitle, "InstallShield Wizard", CompareMethod.Text) Then
                            If DbgMode Then
                                My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "1 Found IS form, Time Spent=" + CStr(TimeSpent) + ", p.Id=" + CStr(p.Id) + " ProcessName=" + p.ProcessName + ControlChars.CrLf, True)
                            End If
                            MySetupProcId = p.Id
                            Phase = Phases.Setup
                            Exit For
                        End If
                    Next
                Case Phases.Setup
                    ' Defaults to InBetween; finding a wizard window either keeps Setup, when it
                    ' is the same process, or records the new process and moves to MSI.
                    Phase = Phases.InBetween
                    allProc = Process.GetProcesses
                    For Each p In allProc
                        If InStr(p.MainWindowTitle, "InstallShield Wizard", CompareMethod.Text) Then
                            If DbgMode Then
                                My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "2 Still on IS form, Time Spent=" + CStr(TimeSpent) + ", p.Id=" + CStr(p.Id) + " ProcessName=" + p.ProcessName + ControlChars.CrLf, True)
                            End If
                            Phase = Phases.Setup
                            ' The loop stops at the first wizard window found, so one window from
                            ' the setup process keeps Setup even if another process also shows
                            ' one.
                            If MySetupProcId = p.Id Then Exit For
                            ISProcessId = p.Id
                            Phase = Phases.MSI
                            Exit For
                        End If
                    Next
                    If Phase = Phases.InBetween Then
                        If DbgMode Then
                            My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "3 Not Found by title, Time Spent=" + CStr(TimeSpent) + ControlChars.CrLf, True)
                        End If
                    End If
                Case Phases.InBetween
                    ' Defaults to Complete; the setup process still existing by id and name keeps
                    ' InBetween, and a wizard window from a different process moves to MSI.
                    Phase = Phases.Complete
                    allProc = Process.GetProcesses
                    For Each p In allProc
                        ' Option Compare Text makes this name comparison case-insensitive; Like
                        ' matches setup.exe and setup03.exe.
                        If p.Id = MySetupProcId And p.ProcessName Like "Setup*" Then
                            If DbgMode Then
                                My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "4 Found by pid, Time Spent=" + CStr(TimeSpent) + ", p.Id=" + CStr(p.Id) + " ProcessName=" + p.ProcessName + ControlChars.CrLf, True)
                            End If
                            Phase = Phases.InBetween
                            Exit For
                        End If
                    Next
                    For Each p In allProc
                        If InStr(p.MainWindowTitle, "InstallShield Wizard", CompareMethod.Text) Then
                            If DbgMode Then
                                My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "5 Found by title, Time Spent=" + CStr(TimeSpent) + ", p.Id=" + CStr(p.Id) + ControlChars.CrLf, True)
                            End If
                            If MySetupProcId = p.Id Then Exit For
                            If DbgMode Then
                                My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "6 both at the same time, Time Spent=" + CStr(TimeSpent) + ", p.Id=" + CStr(p.Id) + ControlChars.CrLf, True)
                            End If
                            ISProcessId = p.Id
                            Phase = Phases.MSI
                            Exit For
                        End If
                    Next
                    If Phase = Phases.Complete Then
                        If DbgMode Then
                            My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "7 Not found by title or pid, Time Spent=" + CStr(TimeSpent) + " Count =" + CStr(GraceCount) + ControlChars.CrLf, True)
                        End If
                        ' The first miss gets one more tick as a grace period; a second miss
                        ' leaves Complete set and shortens the interval to 100 ms for the final
                        ' tick. GraceCount is reset only in NotStarted.
                        If GraceCount < 1 Then
                            Phase = Phases.InBetween
                            GraceCount = 1
                        Else
                            Tmr.Interval = 100
                        End If

                    End If
                Case Phases.MSI
                    ' NotStarted is only a marker here: a Restart Outlook window ends the watch,
                    ' the MSI process still being present keeps MSI, and neither of those leaves
                    ' Complete set.
                    Phase = Phases.NotStarted
                    allProc = Process.GetProcesses
                    For Each p In allProc
                        If InStr(p.MainWindowTitle, "Restart Outlook", CompareMethod.Text) Then
                            If DbgMode Then
                                My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "8 Restart Outlook found, Time Spent=" + CStr(TimeSpent) + ", p.Id=" + CStr(p.Id) + ControlChars.CrLf, True)
                            End If
                            Phase = Phases.Complete
                            Tmr.Interval = 100
                            Exit For
                        End If
                    Next
                    If Phase = Phases.NotStarted Then
                        For Each p In allProc
                            If p.Id = ISProcessId Then
                                If DbgMode Then
                                    My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "9 Found by pid, Time Spent=" + CStr(TimeSpent) + ", p.Id=" + CStr(p.Id) + " ProcessName=" + p.ProcessName + ControlChars.CrLf, True)
                                End If
                                Phase = Phases.MSI
                                Exit For
                            End If
                        Next
                        If Phase = Phases.NotStarted Then
                            If DbgMode Then
                                My.Computer.FileSystem.WriteAllText("C:\Temp\GardaRenTest.txt", "10 Not Found by or pid, Time Spent=" + CStr(TimeSpent) + ControlChars.CrLf, True)
                            End If
                            Phase = Phases.Complete
                            Tmr.Interval = 100
                        End If
                    End If
                Case Phases.Complete
                    ' End terminates the application immediately after the timer is released.
                    Tmr.Dispose()

                    End
            End Select
            Tmr.Start()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Tmr.Start()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the default value of Outlook.Application\CurVer in the classes root, such as
    ''' "Outlook.Application.15", and keeps the text after the last dot, giving "15"; without the
    ''' key it returns an empty string.
    ''' </summary>
    Private Function Determine_OfficeVersion() As Object
        Dim rvKey As String = "Outlook.Application\CurVer"
        Dim ReturnVersion As String = String.Empty
        Dim frk As Microsoft.Win32.RegistryKey = Nothing
        frk = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(rvKey, False)
        If frk IsNot Nothing Then
            ReturnVersion = CStr(frk.GetValue(String.Empty, String.Empty))
            ' If the default value is missing, CStr gives an empty string, LastIndexOf returns -1
            ' and Substring(0) keeps it empty.
            ReturnVersion = ReturnVersion.Substring(ReturnVersion.LastIndexOf(".") + 1)
        End If
        Determine_OfficeVersion = ReturnVersion
    End Function

End Class
