''' <summary>
''' The settings the add-in's button tests start from: a copy of the shipped "Collaboration Addin"
''' folder, read and decrypted the way OutAddin.InitHandler reads them, its logos checked, with
''' Outlook 2010's version and a profile from the template.
''' </summary>
Friend Module ShippedSettings
    Friend Sub LoadShippedSettings()
        Dim strShppd As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Collaboration Addin")
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "AddinTests" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(strDir)
        For Each strFl As String In Directory.GetFiles(strShppd)
            File.Copy(strFl, Path.Combine(strDir, Path.GetFileName(strFl)))
        Next
        ParametersINI.g_DataFolder = strDir
        ParametersINI.g_IniFileName = strDir & "\JCSOAdIn.ini"
        Assert.True(ParametersINI.ReadData())
        Parameters.DeCryptButtons()
        Parameters.DeCryptPrmtrs()
        Assert.True(AreLogosValid())
        g_OLVrsn = 14
        g_objProfiles = New clsProfileCollection
        g_objCurrentProfile = g_objProfiles.getProfileTemplate
    End Sub
End Module
