Imports VALRAVIA.My

''' <summary>Jobs 1 (start), 3 (version info) and 21 (exit), and the registry rules of the start.</summary>
Public Class StartTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with no saved settings, no
    ''' data folder and a new SetData.
    ''' </summary>
    Public Sub New()
        TestEnv.FreshStart()
    End Sub

    ''' <summary>
    ''' The window is shown inside Answering, so each message box shown at start is clicked with OK.
    ''' Each one comes back as "caption|text".
    ''' </summary>
    Private Shared Function StartMain() As List(Of String)
        Return TestEnv.Answering(Sub() MyProject.Forms.FrmMain.Show())
    End Function

    ''' <summary>
    ''' The answer Yes confirms the exit question that closing asks, as
    ''' ExitAsksFirstAndNoKeepsTheWindow shows.
    ''' </summary>
    Private Shared Sub CloseMain()
        TestEnv.Answering(Sub() MyProject.Forms.FrmMain.Close(), "Yes")
    End Sub

    <Fact>
    Public Sub FirstStartCreatesTheRegistryAndShowsTheMainWindow()
        Dim shown = StartMain()
        Try
            ' Only the caption before the "|" is compared. The first start must show exactly these
            ' two boxes, in this order.
            Assert.Equal({"レジストリ作成", "レジストリ作成完了"}, shown.Select(Function(s) s.Split("|"c)(0)))
            Dim main = MyProject.Forms.FrmMain
            Assert.Equal("VALRAVIA", main.Text)
            Assert.True(IO.Directory.Exists("C:\VALRAVIA\Data"))
            Assert.Equal("0.01", GetSetting("VALRAVIA", "SYSTEM", "Version"))
            Assert.True(main.OptLedON.Checked)
            ' The button stays hidden while no Pwd is saved; the next test saves one and expects
            ' it shown.
            Assert.False(main.BtnMakerSetup.Visible)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub NextStartShowsTheSavedModesWithoutMessages()
        ' A first start and close leave a registry of the current version. The start at 44
        ' therefore has nothing to create or update.
        StartMain()
        CloseMain()
        ' The saved numbers select the option buttons checked at 48 to 50. For example, LedMode 2
        ' checks OptLedAutoOFF.
        SaveSetting("VALRAVIA", "SYSTEM", "LedMode", "2")
        SaveSetting("VALRAVIA", "SYSTEM", "AscMode", "1")
        SaveSetting("VALRAVIA", "SYSTEM", "FanMode", "1")
        SaveSetting("VALRAVIA", "SYSTEM", "Pwd", "sst")

        Dim shown = StartMain()
        Try
            Assert.Empty(shown)
            Dim main = MyProject.Forms.FrmMain
            Assert.True(main.OptLedAutoOFF.Checked)
            Assert.True(main.OptAscON.Checked)
            Assert.True(main.OptFanON.Checked)
            Assert.True(main.BtnMakerSetup.Visible)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub AnOlderRegistryIsUpdatedKeepingItsValues()
        SaveSetting("VALRAVIA", "SYSTEM", "Version", "0.00")
        SaveSetting("VALRAVIA", "SYSTEM", "LogInterval", "30")
        SaveSetting("VALRAVIA", "SYSTEM", "StdTemp2", "40")

        ' Load_Registry runs without the main window, so only its own message boxes are recorded.
        Dim shown = TestEnv.Answering(AddressOf Load_Registry)

        Assert.Equal({"レジストリ更新", "レジストリ更新完了"}, shown.Select(Function(s) s.Split("|"c)(0)))
        Assert.Equal("0.01", GetSetting("VALRAVIA", "SYSTEM", "Version"))
        Assert.Equal("30", GetSetting("VALRAVIA", "SYSTEM", "LogInterval"))
        ' The kept strings also reach SetData: "30" becomes 30, and StdTemp2 becomes StdTemp(2) =
        ' 40.
        Assert.Equal(30, SetData.LogInterval)
        Assert.Equal(40.0!, SetData.StdTemp(2))
        ' the keys that were missing are filled with their defaults
        Assert.Equal("10", GetSetting("VALRAVIA", "SYSTEM", "TempSampleTime"))
        Assert.Equal("0", GetSetting("VALRAVIA", "SYSTEM", "OperatorRegCount"))
    End Sub

    <Fact>
    Public Sub VersionButtonShowsTheAssemblyInformation()
        StartMain()
        Dim labels As String() = Nothing
        Try
            ' FrmAbout is modal, so its labels are read in onDialog, and OK closes it as Answering
            ' requires.
            TestEnv.Answering(Sub() MyProject.Forms.FrmMain.BtnVersion.PerformClick(),
                              onDialog:=Sub(f)
                                            Dim about = DirectCast(f, FrmAbout)
                                            labels = {about.lblProductName.Text, about.lblVersion.Text, about.lblCompanyName.Text, about.lblCopyright.Text}
                                            about.btnOK.PerformClick()
                                        End Sub)
        Finally
            CloseMain()
        End Try
        Assert.Equal({"VALRAVIA", "Version 1.00", "VALRAVIA", "Copyright © 2026"}, labels)
    End Sub

    <Fact>
    Public Sub ExitAsksFirstAndNoKeepsTheWindow()
        StartMain()
        Dim main = MyProject.Forms.FrmMain
        ' With No, the click shows only the question and the window stays up. With Yes at 100, the
        ' closed window is disposed.
        Dim shown = TestEnv.Answering(Sub() main.BtnExit.PerformClick(), "No")
        Assert.Single(shown)
        Assert.True(main.Visible)

        TestEnv.Answering(Sub() main.BtnExit.PerformClick(), "Yes")
        Assert.True(main.IsDisposed)
    End Sub

End Class
