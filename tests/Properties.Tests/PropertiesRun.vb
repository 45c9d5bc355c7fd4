''' <summary>
''' Starts the properties program (RENRAVELCollab2010Page.exe) in this process the way a user
''' starts it, on the settings under XDG_CONFIG_HOME, and presses Done once its main window shows.
''' </summary>
Module PropertiesRun

    <STAThread>
    Sub Main()
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 For Each frm As frmMain In Application.OpenForms.OfType(Of frmMain).ToList()
                                     frm.cmdDone.PerformClick()
                                 Next
                             End Sub
        tmr.Start()
        AppDomain.CurrentDomain.ExecuteAssembly(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RENRAVELCollab2010Page.exe"))
    End Sub

End Module
