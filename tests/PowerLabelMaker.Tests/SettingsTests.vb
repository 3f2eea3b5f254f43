''' <summary>
''' Program settings, and the update check that rests on CompareVersion.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub SettingsComeBackFromTheSettingsFile()
        StartProgram()
        Dim TempRecent As String = TestFolder & "recent.PLM2"
        Dim TempLoaded As New ProgramClass
        IO.File.WriteAllText(TempRecent, "")
        Prg.FirstRun = False
        Prg.DefaultZoom = 1.5
        Prg.DefaultStartUPC = 1234
        Prg.DefaultLeadingZeros = False
        Prg.DefaultCRC = False
        Prg.RecentFile = TempRecent
        Prg.SerialCode = "AB-12 ÄÖ"
        ' The zoom is written the same way when the user's culture has a decimal comma.
        Dim TempCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Prg.SaveProgramSettings()
        Threading.Thread.CurrentThread.CurrentCulture = TempCulture
        TempLoaded.LoadProgramSettings()

        Assert.False(TempLoaded.FirstRun)
        Assert.Equal(1.5F, TempLoaded.DefaultZoom)
        Assert.Equal(1234L, TempLoaded.DefaultStartUPC)
        Assert.False(TempLoaded.ShowLeadingZeros)
        Assert.False(TempLoaded.ShowCRC)
        Assert.Equal(TempRecent, TempLoaded.RecentFile)
        Assert.Equal("AB-12 ÄÖ", TempLoaded.SerialCode)
        Assert.DoesNotContain("AB-12", IO.File.ReadAllText(Application.StartupPath & "/PLM2 Settings.txt"))

        ' A remembered file that is gone is forgotten.
        IO.File.Delete(TempRecent)
        TempLoaded.LoadProgramSettings()
        Assert.Equal("", TempLoaded.RecentFile)
    End Sub

    <Fact>
    Public Sub VersionsCompareByNumberAndSharedParts()
        Dim TempProgram As New ProgramClass
        Assert.Equal(1, TempProgram.CompareVersion("1.10", "1.9"))
        Assert.Equal(-1, TempProgram.CompareVersion("2.0.0.0", "2.0.1.0"))
        Assert.Equal(0, TempProgram.CompareVersion("1.2", "1.2.1"))
        Assert.Throws(Of InvalidCastException)(Function() TempProgram.CompareVersion("1.a", "1.2"))
    End Sub

    ''' <summary>
    ''' Check for update and Online store read PLM.txt from the update-site stub, which the
    ''' standard http_proxy setting puts in place of the site's host, and hand the update and order
    ''' pages to the desktop's browser.
    ''' </summary>
    <Fact>
    Public Sub UpdateCheckReadsTheSite()
        Dim TempMain As fMain = StartMain()
        ' The version the program itself reports, as Application.ProductVersion does in it.
        Dim TempVersion() As String = GetType(fMain).Assembly.GetName.Version.ToString.Split(".")
        Dim TempSite As String = TestFolder & "www/"
        IO.Directory.CreateDirectory(TempSite & "PLM")
        TempVersion(TempVersion.Length - 1) = Val(TempVersion(TempVersion.Length - 1)) + 1
        WriteSite(TempSite, String.Join(".", TempVersion))
        Dim TempPort As Integer = UpdateSite.UpdateSiteServer.Start(0, TempSite)
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & TempPort)

        FakeOpener()
        Assert.StartsWith("An update version is available", AnswerMessage(Sub() TempMain.mInfoCheckUpdate.PerformClick(), DialogResult.Yes))
        Assert.Equal("http://software.zenmevel.com/PLM/update.html", Opened())
        WriteSite(TempSite, GetType(fMain).Assembly.GetName.Version.ToString)
        Assert.Equal("No update available.", AnswerMessage(Sub() TempMain.mInfoCheckUpdate.PerformClick(), DialogResult.OK))
        ' The order address goes to the desktop's browser without a message.
        Assert.Equal("", AnswerMessage(Sub() TempMain.mOrder.PerformClick(), DialogResult.OK))
        Assert.Equal("http://software.zenmevel.com/PLM/order.html", Opened())

        UpdateSite.UpdateSiteServer.Stop()
        Assert.StartsWith("Could not connect", AnswerMessage(Sub() TempMain.mInfoCheckUpdate.PerformClick(), DialogResult.OK))
    End Sub

    Private Sub WriteSite(ByVal TempSite As String, ByVal TempVersion As String)
        IO.File.WriteAllText(TempSite & "PLM/PLM.txt", "<p id=""Version"">" & TempVersion & "</p><p id=""UpdateURL"">http://software.zenmevel.com/PLM/update.html</p><p id=""OrderURL"">http://software.zenmevel.com/PLM/order.html</p>")
    End Sub
End Class
