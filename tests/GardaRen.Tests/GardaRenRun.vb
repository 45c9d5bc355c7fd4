''' <summary>
''' Starts GardaRen.exe in this process the way a user starts it, with this program's arguments,
''' pressing OK on each message box it raises and writing "Message: " and its text to standard output. With
''' GARDAREN_TIMEOUT set, the watch's time-out of the open Form1 is set to that many milliseconds.
''' </summary>
Module GardaRenRun

    <STAThread>
    Sub Main(args As String())
        Dim strTmOut As String = Environment.GetEnvironmentVariable("GARDAREN_TIMEOUT")
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     Dim fld = frmOpen.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                     If fld IsNot Nothing Then Console.WriteLine("Message: " & CStr(fld.GetValue(frmOpen))) : frmOpen.Close()
                                     fld = frmOpen.GetType().GetField("MaxTmOutInstl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                     If fld IsNot Nothing AndAlso strTmOut IsNot Nothing Then fld.SetValue(frmOpen, CInt(strTmOut))
                                 Next
                             End Sub
        tmr.Start()
        AppDomain.CurrentDomain.ExecuteAssembly(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GardaRen.exe"), args)
    End Sub

End Module
