''' <summary>
''' Stand-in for the InstallShield installer (setup.exe, and the same program copied as setup03.exe)
''' that GardaRen starts from the install media folder. It shows a window titled like the real
''' wizard, says which program was started and what Setup.ini its working directory holds, appends
''' that line to setup.log there, and ends after a few seconds.
''' </summary>
Module SetupStandIn

    Sub Main()
        Dim strExe As String = Path.GetFileName(Reflection.Assembly.GetEntryAssembly().Location)
        Dim strIni As String = Path.Combine(Environment.CurrentDirectory, "Setup.ini")
        Dim strLine As String
        If File.Exists(strIni) Then
            strLine = strExe & " started in " & Environment.CurrentDirectory & " with Setup.ini: " & File.ReadAllText(strIni).Trim().Replace(vbCrLf, " ").Replace(vbLf, " ")
        Else
            strLine = strExe & " started in " & Environment.CurrentDirectory & " with no Setup.ini"
        End If
        Console.WriteLine(strLine)
        File.AppendAllText("setup.log", strLine & vbLf)

        Dim frm As New Form With {.Text = "Collaboration Addin - InstallShield Wizard", .Width = 520, .Height = 120}
        frm.Controls.Add(New Label With {.Text = strLine, .Dock = DockStyle.Fill})
        Dim tmr As New Timer With {.Interval = 5000}
        AddHandler tmr.Tick, Sub() frm.Close()
        tmr.Start()
        Application.Run(frm)
    End Sub

End Module
