''' <summary>
''' Runs GardaRen.exe in a process of its own, from an install media folder, for each registry
''' layout an installed Outlook leaves. The debug log is on, since it is given an argument.
''' </summary>
Public Class Form1Tests

    Private ReadOnly strMedia As String = Path.Combine(Path.GetTempPath(), "GardaRenMedia" & Guid.NewGuid.ToString("N"))
    Private ReadOnly lstMsgs As New List(Of String)
    Private blnEnded As Boolean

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
        If strVersion <> "" Then WriteValue(Registry.ClassesRoot.CreateSubKey("Outlook.Application\CurVer"), "", "Outlook.Application." & strVersion)
        If strBitness IsNot Nothing Then WriteValue(Registry.LocalMachine.CreateSubKey("Software\Microsoft\Office\" & strVersion & ".0\Outlook"), "Bitness", strBitness)
    End Sub

    ''' <summary>Sets the value and writes the key to Mono's registry files at once, where GardaRen's process reads it.</summary>
    Private Sub WriteValue(key As RegistryKey, strName As String, strValue As String)
        key.SetValue(strName, strValue)
        key.Flush()
        key.Close()
    End Sub

    ''' <summary>
    ''' Starts GardaRen in the media folder through GardaRenRun, which presses OK on its message boxes and
    ''' prints them, with the watch's time-out shortened; waits for it to end and returns what the
    ''' installer stand-in logged.
    ''' </summary>
    Private Function RunGardaRen() As String
        Dim psi As New ProcessStartInfo("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GardaRen.Tests.exe") & " debug") With {
            .WorkingDirectory = strMedia, .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        psi.EnvironmentVariables("GARDAREN_TIMEOUT") = "2000"
        Using prc As Process = Process.Start(psi)
            Dim tskOut = prc.StandardOutput.ReadToEndAsync(), tskErr = prc.StandardError.ReadToEndAsync()
            blnEnded = prc.WaitForExit(60000)
            If Not blnEnded Then prc.Kill()
            ' The installer stand-in writes to the same output.
            For Each strLine As String In tskOut.Result.Split({vbLf}, StringSplitOptions.None)
                If strLine.StartsWith("Message: ") Then lstMsgs.Add(strLine.Substring(9))
            Next
            Assert.DoesNotContain("Exception", tskErr.Result)
        End Using
        Dim strLog As String = Path.Combine(strMedia, "setup.log")
        Dim dtEnd As Date = Now.AddSeconds(10)
        Do Until File.Exists(strLog) OrElse Now > dtEnd
            Threading.Thread.Sleep(200)
        Loop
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
    Public Sub Outlook2007Uses32BitSetupIniAndEndsAtTheTimeOut()
        SetOutlook("12")
        Assert.Contains("setup.exe started in " & strMedia & " with Setup.ini: Product=32-bit", RunGardaRen())
        Assert.True(blnEnded)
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
        Assert.Equal("", RunGardaRen())
        Assert.True(blnEnded)
        Assert.Single(lstMsgs)
        Assert.StartsWith("Unable to determine the version of Outlook", lstMsgs(0))
        Assert.False(File.Exists(Path.Combine(strMedia, "Setup.ini")))
    End Sub

End Class
