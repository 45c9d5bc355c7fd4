''' <summary>
''' Runs GardaRen's Form1 as the program does, from an install media folder, for each registry
''' layout an installed Outlook leaves. The debug log is on, since the test runner has arguments.
''' </summary>
Public Class Form1Tests

    Private ReadOnly strMedia As String = Path.Combine(Path.GetTempPath(), "GardaRenMedia" & Guid.NewGuid.ToString("N"))
    Private ReadOnly lstMsgs As New List(Of String)

    Public Sub New()
        Dim strStandIn As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "setup.exe")
        Directory.CreateDirectory(Path.Combine(strMedia, "program files"))
        ' MONO_IOMAP maps C:\Temp\GardaRenTest.txt to this folder under the current directory.
        Directory.CreateDirectory(Path.Combine(strMedia, "C:", "Temp"))
        File.WriteAllText(Path.Combine(strMedia, "Setup32.ini"), "Product=32-bit")
        File.WriteAllText(Path.Combine(strMedia, "Setup64.ini"), "Product=64-bit")
        File.Copy(strStandIn, Path.Combine(strMedia, "setup.exe"))
        File.Copy(strStandIn, Path.Combine(strMedia, "setup03.exe"))
    End Sub

    Private Sub SetOutlook(strVersion As String, Optional strBitness As String = Nothing)
        Registry.ClassesRoot.DeleteSubKeyTree("Outlook.Application", False)
        If strVersion <> "" Then Registry.ClassesRoot.CreateSubKey("Outlook.Application\CurVer").SetValue("", "Outlook.Application." & strVersion)
        If strBitness IsNot Nothing Then Registry.LocalMachine.CreateSubKey("Software\Microsoft\Office\" & strVersion & ".0\Outlook").SetValue("Bitness", strBitness)
    End Sub

    ''' <summary>Shows Form1 in the media folder, closing any message box it raises, and returns what the installer stand-in logged.</summary>
    Private Function RunGardaRen() As String
        Environment.CurrentDirectory = strMedia
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     Dim fld = frmOpen.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                     If fld IsNot Nothing Then lstMsgs.Add(CStr(fld.GetValue(frmOpen))) : frmOpen.Close()
                                 Next
                             End Sub
        tmr.Start()
        Dim frm As New GardaRen.Form1
        Try
            frm.Show()
        Catch ex As ObjectDisposedException
            ' Load closed the form: the program ends there.
        End Try
        tmr.Stop()
        Dim strLog As String = Path.Combine(strMedia, "setup.log")
        Dim dtEnd As Date = Now.AddSeconds(30)
        Do Until File.Exists(strLog) OrElse Now > dtEnd
            Threading.Thread.Sleep(200)
        Loop
        frm.Dispose()
        Return If(File.Exists(strLog), File.ReadAllText(strLog), "")
    End Function

    Private Function DebugLog() As String
        Return File.ReadAllText(Path.Combine(strMedia, "C:", "Temp", "GardaRenTest.txt"))
    End Function

    <Fact>
    Public Sub Outlook2003StartsSetup03WithNoRename()
        SetOutlook("11")
        Assert.StartsWith("setup03.exe started", RunGardaRen())
        Assert.Empty(lstMsgs)
        Assert.False(File.Exists(Path.Combine(strMedia, "Setup.ini")))
        Assert.Contains("Set proc.filename Setup03.exe", DebugLog())
    End Sub

    <Fact>
    Public Sub Outlook2007Uses32BitSetupIni()
        SetOutlook("12")
        Assert.Contains("setup.exe started in " & strMedia & " with Setup.ini: Product=32-bit", RunGardaRen())
        Assert.True(File.Exists(Path.Combine(strMedia, "Setup64.ini")))
        Assert.Contains("Rename Setup32.ini", DebugLog())
    End Sub

    <Fact>
    Public Sub Outlook2010x64Uses64BitSetupIniAndProgramFiles64()
        SetOutlook("14", "x64")
        Assert.Contains("setup.exe started in " & strMedia & " with Setup.ini: Product=64-bit", RunGardaRen())
        Assert.True(Directory.Exists(Path.Combine(strMedia, "program files 64")))
        Assert.Contains("keyValue = x64", DebugLog())
        Assert.Contains("GardaRen.exe started at", DebugLog())
    End Sub

    <Fact>
    Public Sub Outlook2013x86Uses32BitSetupIni()
        SetOutlook("15", "x86")
        Assert.Contains("with Setup.ini: Product=32-bit", RunGardaRen())
        Assert.True(Directory.Exists(Path.Combine(strMedia, "program files")))
    End Sub

    <Fact>
    Public Sub NoOutlookAbortsWithMessage()
        SetOutlook("")
        RunGardaRen()
        Assert.Single(lstMsgs)
        Assert.StartsWith("Unable to determine the version of Outlook", lstMsgs(0))
        Assert.False(File.Exists(Path.Combine(strMedia, "Setup.ini")))
    End Sub

End Class
