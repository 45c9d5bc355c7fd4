''' <summary>
''' The settings store as 001 uses it: JCSOAdIn.ini read and written through ParametersINI (kernel32's
''' INI functions, here the stand-in libkernel32.so), every field encrypted by Parameters/cls_Crypto.
''' Each test works on a copy of the shipped file, named the way GetIniFilePath builds it.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Each test gets a new instance of the class and so its own folder, which keeps tests from
    ''' changing each other's file.
    ''' </summary>
    Private ReadOnly strDir As String = Path.Combine(Path.GetTempPath(), "SettingsTests" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(strDir)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JCSOAdIn.ini"), Path.Combine(strDir, "JCSOAdIn.ini"))
        ' ParametersINI keeps the file name in shared state, so every later read or write in the
        ' test goes to this copy.
        ParametersINI.g_IniFileName = strDir & "\JCSOAdIn.ini"
    End Sub

    Private Sub ReadDecrypted()
        ' Clearing both arrays first means a value left from an earlier read cannot pass for one
        ' read from the file.
        ReDim ParametersINI.PrmtrArray(ParametersINI.PrmIndxMemo, ParametersINI.g_MxmPrmtr)
        ReDim ParametersINI.CBButtonArray(ParametersINI.g_MAX_BTN_PRMTRS, ParametersINI.g_MAX_BTN_INDX)
        Assert.True(ParametersINI.ReadData())
        ' ReadData leaves the fields encrypted, so they are decrypted before any value is checked.
        Parameters.DeCryptButtons()
        Parameters.DeCryptPrmtrs()
    End Sub

    <Fact>
    Public Sub ReadsShippedSettings()
        ReadDecrypted()
        Assert.Equal("RENRAVEL Technologies, Inc.", Parameters.GetPrmtr("CSPName"))
        Assert.Equal("CSPLogo.png", Parameters.GetPrmtr("Logo"))
        Assert.Equal("Use Cookies", ParametersINI.PrmtrArray(ParametersINI.PrmIndxNm, 125))
        ' Each button's type is expected to equal its own index, for example button 2 has type
        ' "2".
        For intBtn As Integer = 0 To ParametersINI.g_MAX_BTN_INDX
            Assert.Equal(CStr(intBtn), ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_TYP, intBtn))
        Next
    End Sub

    <Fact>
    Public Sub GetSettingStrGrowsBufferForLongValue()
        Dim strLong As String = New String("A"c, 20000)
        ' The value must come back whole rather than cut off at the buffer's first size.
        ParametersINI.SaveSettingStr("Customizations", "Long", strLong, ParametersINI.g_IniFileName)
        Assert.Equal(strLong, ParametersINI.GetSettingStr("Customizations", "Long", "", ParametersINI.g_IniFileName))
    End Sub

    <Fact>
    Public Sub UpdateDataWritesBackEncryptedAndReadsItDecrypted()
        ReadDecrypted()
        Parameters.SetPrmtr("SeparatorTxt", "Saved separator")
        ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_CPTN, 2) = "Saved caption"
        Assert.True(ParametersINI.UpdateData())
        Dim strIni As String = File.ReadAllText(Path.Combine(strDir, "JCSOAdIn.ini"))
        ' No plain "Saved" in the file shows that both values were written encrypted.
        Assert.DoesNotContain("Saved", strIni)
        ReadDecrypted()
        Assert.Equal("Saved separator", Parameters.GetPrmtr("SeparatorTxt"))
        Assert.Equal("Saved caption", ParametersINI.CBButtonArray(ParametersINI.CBB_INDX_CPTN, 2))
    End Sub
End Class
