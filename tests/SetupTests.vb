Imports VALRAVIA.My

''' <summary>
''' The settings windows that talk to the device: logging settings (16), CO/CO2 adjustment (17) and
''' the maker menu's temperature and humidity calibration (18 to 20).
''' </summary>
Public Class SetupTests
    Implements IDisposable

    ''' <summary>
    ''' The main window shown by the constructor; each test opens the settings windows from it, and
    ''' Dispose closes it.
    ''' </summary>
    Private ReadOnly main As FrmMain

    ''' <summary>
    ''' The registry values are written before FrmMain shows, so they are already in place when the
    ''' windows read them. Both sample times are 5 here; the humidity test overrides its own through
    ''' SetData.
    ''' </summary>
    Public Sub New()
        TestEnv.FreshStart()
        TestEnv.ConnectDevice()
        SaveSetting("VALRAVIA", "SYSTEM", "Pwd", "sst")
        SaveSetting("VALRAVIA", "SYSTEM", "TempSampleTime", "5")
        SaveSetting("VALRAVIA", "SYSTEM", "HumiSampleTime", "5")
        TestEnv.Answering(Sub() MyProject.Forms.FrmMain.Show())
        main = MyProject.Forms.FrmMain
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TestEnv.Answering(Sub() main.Close(), "Yes")
    End Sub

    ''' <summary>
    ''' Searches all nested controls; Single throws unless exactly one control has the name.
    ''' </summary>
    Private Shared Function Find(f As Form, name As String) As Control
        Return f.Controls.Find(name, True).Single()
    End Function

    Private Shared Sub Press(f As Form, name As String)
        DirectCast(Find(f, name), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Presses ファイル保存 twice, cancelling the save dialog and then saving; returns the texts of
    ''' the messages shown and of the file written.
    ''' </summary>
    Private Shared Function SaveResult(f As Form) As String()
        ' Builds a handler that clicks the dialog button with the given text, such as "Cancel" or
        ' "Save" in the save dialog.
        Dim answer = Function(button As String) New Action(Of Form)(Sub(dialog) dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick())
        Dim shown = TestEnv.Answering(Sub() Press(f, "BtnFileSave"), onDialog:=answer("Cancel"))
        shown.AddRange(TestEnv.Answering(Sub() Press(f, "BtnFileSave"), onDialog:=answer("Save")))
        ' Single requires the save to have left exactly one CSV in the data folder.
        Dim saved = IO.Directory.GetFiles("C:\VALRAVIA\Data", "*.csv").Single()
        ' Part 1 of each "caption|text" message is its text: first the cancel message, then the
        ' save message.
        Return {shown(0).Split("|"c)(1), shown(1).Split("|"c)(1), IO.File.ReadAllText(saved)}
    End Function

    <Fact>
    Public Sub LoggingSettingsGoToTheRegistryAndTheDevice()
        ' Tomorrow at 09:00 is a future start; with a logging time of 30 minutes, the last save
        ' reads tomorrow at 09:30.
        Dim start = Now.Date.AddDays(1).AddHours(9)
        Dim lastSave As String = Nothing
        Dim pulledOut As List(Of String) = Nothing
        Dim shown = TestEnv.Answering(
            Sub() main.BtnLogSetting.PerformClick(),
            onDialog:=Sub(f)
                          Dim s = DirectCast(f, FrmLogSetting)
                          s.UdLogInterval.Value = 10
                          s.OptTimerLogging.Checked = True
                          s.ChkDateEnable.Checked = True
                          s.DateTimePicker_StartTime.Value = start
                          s.OptLogTime.Checked = True
                          s.UdLogTime.Value = 30
                          lastSave = s.LblLastSaveDateTime.Text
                          ' The first Set with the device pulled out must give only the
                          ' communication error. The second Set, with the device back, does the
                          ' real write.
                          pulledOut = TestEnv.Answering(Sub() TestEnv.Unplugged(Sub() s.BtnSet.PerformClick()))
                          s.BtnSet.PerformClick()
                          s.BtnBack.PerformClick()
                      End Sub)
        Assert.Equal(start.AddMinutes(30).ToString("yyyy/MM/dd HH:mm:ss"), lastSave)
        Assert.Single(shown)
        Assert.Equal({"通信エラー|通信中にエラーが発生しました" & vbCrLf & "通信を中止します。"}, pulledOut)
        ' The device keeps each setting under a key; the start time goes to it as yyMMddHHmmss.
        Assert.Equal({"10", "1", "1", start.ToString("yyMMddHHmmss"), "1", "30"},
                     {"interval", "timer", "dateenable", "start", "endselect", "time"}.Select(AddressOf TestEnv.DeviceValue))
        Assert.Equal("True", GetSetting("VALRAVIA", "SYSTEM", "LoggingTimerFlag"))
    End Sub

    ''' <summary>Whether the main window still opens a dialog: its version window shows and closes.</summary>
    Private Function MainAnswers() As Boolean
        Dim opened = False
        ' opened turns True only if the version window actually appears, so a main window left
        ' unable to open dialogs returns False.
        TestEnv.Answering(Sub() main.BtnVersion.PerformClick(), onDialog:=Sub(f)
                                                                              opened = True
                                                                              f.Close()
                                                                          End Sub)
        Return opened
    End Function

    <Fact>
    Public Sub AdjustmentSamplesTheDeviceAndSendsTheCorrection()
        Dim readings As String() = Nothing
        Dim saved As String() = Nothing
        Dim result As String = Nothing
        Dim pulledOut As List(Of String) = Nothing
        TestEnv.Answering(
            Sub() main.BtnAdjust.PerformClick(), "Yes",
            Sub(f)
                Dim a = DirectCast(f, FrmAdjust)
                ' the user stops the sampling after a few readings
                Dim stopper As New Timer With {.Interval = 2500}
                AddHandler stopper.Tick, Sub()
                                             stopper.Stop()
                                             a.BtnStartStop.PerformClick()
                                         End Sub
                stopper.Start()
                a.BtnStartStop.PerformClick()
                ' These are read after the start click returns, by which point the timer has
                ' stopped the sampling.
                readings = {a.LblMeasureCo.Text, a.LblMeasureCo2.Text}
                ' With references 10 and 450, the expected CO correction is 1.500, and 450 goes to
                ' the device and the registry.
                a.UdCoStdGas.Value = 10D
                a.UdCo2StdGas.Value = 450D
                a.BtnAdjust.PerformClick()
                result = a.TxtCoefs.Text
                saved = SaveResult(a)
                ' Each unplugged press must give one message, captioned with its setting and
                ' ending in NG.
                pulledOut = TestEnv.Answering(Sub()
                                                  TestEnv.Unplugged(Sub() a.BtnCo_CoefsInit.PerformClick())
                                                  TestEnv.Unplugged(Sub() a.BtnCo2Adjust.PerformClick())
                                              End Sub)
                a.BtnOK.PerformClick()
            End Sub)
        ' After OK, the main window must still open a dialog.
        Assert.True(MainAnswers())
        Assert.Equal({"8.5", "415"}, readings)
        Assert.Contains("CO補正値：1.500", result)
        Assert.Contains("設定OK", result)
        Assert.Equal("1.500", TestEnv.DeviceValue("co_correction"))
        Assert.Equal("450", TestEnv.DeviceValue("co2_reference"))
        Assert.Equal("450", GetSetting("VALRAVIA", "SYSTEM", "Co2StdGas"))
        Assert.Equal("ファイル保存をキャンセルしました。", saved(0))
        Assert.Equal("補正データを保存しました。", saved(1))
        Assert.Contains("1.500", saved(2))
        ' with the device pulled out, the span reset and the CO2 setting each end as NG
        Assert.Equal({"CO補正値初期化", "基準ガス濃度設定"}, pulledOut.Select(Function(s) s.Split("|"c)(0)))
        Assert.All(pulledOut, Sub(s) Assert.EndsWith("設定結果：NG" & vbCrLf, s))
    End Sub

    ''' <summary>
    ''' Opens the maker menu, presses the given buttons of it, each window they open handed to
    ''' use, then 戻る; fails where the menu is left disabled.
    ''' </summary>
    Private Sub WithMakerMenu(use As Action(Of Form), ParamArray buttons As String())
        TestEnv.Answering(
            Sub() main.BtnMakerSetup.PerformClick(), "Yes",
            Sub(f)
                If TypeOf f Is FrmMakerSetup Then
                    For Each button In buttons
                        ' Checked before every press, so a window that leaves the menu disabled
                        ' fails at the next button.
                        Assert.True(f.Enabled)
                        Press(f, button)
                    Next
                    Press(f, "BtnBack")
                Else
                    ' Each window opened by the pressed buttons comes here and must close itself,
                    ' so that the next button can be pressed.
                    use(f)
                End If
            End Sub)
    End Sub

    <Fact>
    Public Sub AdjustmentCancelReturnsToTheMainWindow()
        ' Cancel must leave the main window able to open dialogs, as MainAnswers checks.
        TestEnv.Answering(Sub() main.BtnAdjust.PerformClick(), "Yes", Sub(f) Press(f, "BtnCancel"))
        Assert.True(MainAnswers())
    End Sub

    <Fact>
    Public Sub MakerMenuOpensBothCalibrationWindowsAndTakesClicksAfterEach()
        Dim opened As New List(Of String)
        WithMakerMenu(Sub(f)
                          opened.Add(f.GetType().Name)
                          Press(f, "BtnCancel")
                      End Sub, "BtnCalTemp", "BtnCalHumi")
        Assert.Equal({"FrmCal_Temp", "FrmCal_Humi"}, opened)
        Assert.True(MainAnswers())
    End Sub

    <Fact>
    Public Sub HumidityCalibrationSamplesForItsOwnSampleTime()
        ' SetData says 6 while the registry says 5, so both the box and the progress bar must
        ' follow SetData.
        SetData.Humi_SampleTime = 6
        Dim shown As New List(Of Decimal)
        WithMakerMenu(Sub(f)
                          Dim h = DirectCast(f, FrmCal_Humi)
                          shown.Add(h.UdSampleTime.Value)
                          Press(f, "BtnCoefsReset")
                          Press(f, "BtnStartStop_1")
                          shown.Add(h.PrgSampleTime.Maximum)
                          Press(f, "BtnCancel")
                      End Sub, "BtnCalHumi")
        ' the box and the progress bar of the sampling
        Assert.Equal({6D, 6D}, shown)
    End Sub

    ''' <summary>
    ''' Resets the coefficients, samples point 1 at the device's reading, point 2 at the second
    ''' reading, computes and writes the coefficients and saves the result file; returns the
    ''' window's result text.
    ''' </summary>
    Private Function Calibrate(button As String, key As String, second As String) As String
        Dim result As String = Nothing
        Dim saved As String() = Nothing
        Dim pulledOut As List(Of String) = Nothing
        WithMakerMenu(
            Sub(f)
                Press(f, "BtnCoefsReset")
                Press(f, "BtnStartStop_1")
                ' Reconnecting with key=second makes point 2 sample the new reading.
                TestEnv.ConnectDevice(key & "=" & second)
                Press(f, "BtnStartStop_2")
                Press(f, "BtnCal")
                ' The unplugged write must end as NG; the second press then writes to the
                ' connected device.
                pulledOut = TestEnv.Answering(Sub() TestEnv.Unplugged(Sub() Press(f, "BtnSet")))
                Press(f, "BtnSet")
                ' The result box is chosen by key: TxtTempCoefs for "temp", TxtHumiCoefs
                ' otherwise.
                result = f.Controls.Find(If(key = "temp", "TxtTempCoefs", "TxtHumiCoefs"), True).Single().Text
                saved = SaveResult(f)
                Press(f, "BtnOK")
            End Sub, button)
        Assert.True(MainAnswers())
        Assert.Equal({"ファイル保存をキャンセルしました。", "校正データを保存しました。"}, saved.Take(2))
        Assert.Contains("a1,2", saved(2))
        ' a write to a device pulled out ends as NG
        Assert.EndsWith("設定結果：NG" & vbCrLf, pulledOut.Single())
        Return result
    End Function

    ''' <summary>
    ''' Raises the line type to three points, whose third reference box is still blank, types the
    ''' three readings by hand and computes; returns the captions of the messages shown.
    ''' </summary>
    Private Function ComputeWithABlankReference(button As String, quantity As String) As IEnumerable(Of String)
        Dim shown As List(Of String) = Nothing
        Dim hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        WithMakerMenu(Sub(f)
                          ' Index 1 is the three-point line type, whose third reference box is
                          ' still blank.
                          DirectCast(Find(f, "CboLineType"), ComboBox).SelectedIndex = 1
                          ' Control.OnClick is protected, so reflection raises Click on the title
                          ' label before the readings are typed.
                          GetType(Control).GetMethod("OnClick", hidden).Invoke(Find(f, "LblMeasure" & quantity & "Title"), {EventArgs.Empty})
                          For i = 1 To 3
                              Dim box = Find(f, "Txt" & quantity & "_" & i)
                              box.Text = (10 * i).ToString()
                              ' Raising Validating makes the window take each typed value, as
                              ' leaving the box would.
                              GetType(Control).GetMethod("OnValidating", hidden).Invoke(box, {New ComponentModel.CancelEventArgs()})
                          Next
                          shown = TestEnv.Answering(Sub() Press(f, "BtnCal"))
                          Press(f, "BtnCancel")
                      End Sub, button)
        ' Keeps only the captions, part 0 of each "caption|text" message.
        Return shown.Select(Function(s) s.Split("|"c)(0))
    End Function

    <Fact>
    Public Sub ABlankReferenceCountsAsZeroAndIsRefusedOutOfOrder()
        ' The blank third reference counts as 0 and is refused, so the only message is the
        ' reference setting error.
        Assert.Equal({"設定エラー(基準温度)"}, ComputeWithABlankReference("BtnCalTemp", "Temp"))
        Assert.Equal({"設定エラー(基準湿度)"}, ComputeWithABlankReference("BtnCalHumi", "Humi"))
    End Sub

    <Fact>
    Public Sub TemperatureCalibrationWritesTheComputedCoefficients()
        ' references 0 and 50 (the defaults) read as 24.0 and 49.0: a = 2, b = -48
        Dim result = Calibrate("BtnCalTemp", "temp", "49.0")
        Assert.Contains("a1,2", result)
        Assert.Contains("b1,-48", result)
        ' The device value starts with 0 and 1000, then a and b as singles in GetHexString form.
        Assert.StartsWith("0,1000," & GetHexString(2.0!) & "," & GetHexString(-48.0!) & ",", TestEnv.DeviceValue("temp_coefs"))
    End Sub

    <Fact>
    Public Sub HumidityCalibrationWritesTheComputedCoefficients()
        ' references 0 and 60 (the defaults) read as 45.0 and 75.0: a = 2, b = -90
        Dim result = Calibrate("BtnCalHumi", "humi", "75.0")
        Assert.Contains("a1,2", result)
        Assert.Contains("b1,-90", result)
        ' Same layout as the temperature coefficients, stored under the humi_coefs key.
        Assert.StartsWith("0,1000," & GetHexString(2.0!) & "," & GetHexString(-90.0!) & ",", TestEnv.DeviceValue("humi_coefs"))
    End Sub

End Class
