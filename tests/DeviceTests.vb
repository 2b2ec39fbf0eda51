Imports VALRAVIA.My

''' <summary>
''' The device jobs of the main window (2, 4 to 9) through FrmMain with the USB logger stand-in,
''' and the rules they rest on.
''' </summary>
Public Class DeviceTests
    Implements IDisposable

    Private ReadOnly main As FrmMain

    Public Sub New()
        TestEnv.FreshStart()
        TestEnv.ConnectDevice()
        TestEnv.Answering(Sub() MyProject.Forms.FrmMain.Show())
        main = MyProject.Forms.FrmMain
        ' RetryCount is not a member of this class, so it is set back to zero here and each test
        ' starts from the same count.
        RetryCount = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TestEnv.Answering(Sub() main.Close(), "Yes")
    End Sub

    Private Function Click(button As Button, Optional answer As String = "OK", Optional onDialog As Action(Of Form) = Nothing) As List(Of String)
        ' onDialog receives any form the click opens and must close it, so that the click can
        ' return.
        Return TestEnv.Answering(Sub() button.PerformClick(), answer, onDialog)
    End Function

    Private Function UsbList() As String
        Dim text As String = Nothing
        Click(main.BtnUSB, onDialog:=Sub(f)
                                         text = DirectCast(f, FrmUsbConnect).txtUsb.Text
                                         f.Close()
                                     End Sub)
        Return text
    End Function

    <Fact>
    Public Sub UsbListShowsTheDeviceOrDeviceNotFound()
        ' The stub reports its one device under the description COMM-01, and the window numbers it
        ' from 1.
        Assert.Equal("1：COMM-01" & vbCrLf, UsbList())
        ' Clearing VALRAVIA_DEVICE makes the stub's IsConnected false, so the device count drops
        ' to 0 as if the device were unplugged.
        Environment.SetEnvironmentVariable("VALRAVIA_DEVICE", Nothing)
        Assert.Contains("DEVICE NOT FOUND", UsbList())
        ' without the device, every device button says it is not connected
        Assert.Single(Click(main.BtnGetInfo))
    End Sub

    <Fact>
    Public Sub GetInfoListsTheLogFilesAndDetailShowsTheSettings()
        ' The expected values come from the device fixture: version V1.00, interval 60, and two
        ' log files, the second of which holds three records from 12:00 to 12:20.
        Assert.Empty(Click(main.BtnGetInfo))
        Assert.Equal("V1.00", main.LblVersion.Text)
        Assert.Equal("60", main.LblLogInterval.Text)
        Assert.Equal("手動ロギング", main.LblLogMode.Text)
        Assert.Equal("2", main.LblLogFileCount.Text)
        Assert.Equal(2, main.DgvLogFile.Rows.Count)
        Dim row = main.DgvLogFile.Rows(1).Cells
        Assert.Equal({"2", "2026/12/14 12:00:00", "2026/12/14 12:20:00", "3"},
                     {row(0).Value.ToString(), row(1).Value.ToString(), row(2).Value.ToString(), row(3).Value.ToString()})

        Dim detail As String() = Nothing
        Click(main.BtnDetail, onDialog:=Sub(f)
                                            Dim d = DirectCast(f, FrmDetail)
                                            detail = {d.LblDeviceVersion.Text, d.LblLogFileCount.Text, d.LblLogInterval.Text, d.LblLogMode.Text}
                                            f.Close()
                                        End Sub)
        Assert.Equal({"V1.00", "2", "60", "手動ロギング"}, detail)
    End Sub

    <Fact>
    Public Sub GetInfoRefusesAnotherModel()
        ' The RID reply ends with the model field. Another model name makes GetInfo stop with one
        ' message and leave the version label and the file list empty.
        TestEnv.ConnectDevice("model=OTHER-1")
        Dim shown = Click(main.BtnGetInfo)
        Assert.Single(shown)
        Assert.Equal("", main.LblVersion.Text)
        Assert.Equal(0, main.DgvLogFile.Rows.Count)
    End Sub

    <Fact>
    Public Sub SetClockSetsTheDeviceClockToThePcTime()
        ' The clock value is the device clock's offset from the PC in seconds, here two hours
        ' ahead. WCL stores the sent time minus Now, and the sent time is cut to whole seconds.
        ' For example, a PC time of 10:00:00.7 is sent as 10:00:00 and stored as -1 after CLng
        ' rounds -0.7. So right after the set, the offset lands between -2 and 0.
        TestEnv.ConnectDevice("clock=7200")
        Click(main.BtnGetInfo)
        Dim shown = Click(main.BtnSetClock)
        Assert.Single(shown)
        Assert.InRange(CInt(TestEnv.DeviceValue("clock")), -2, 0)
        Assert.InRange(Date.Parse(main.LblClock.Text), Now.AddSeconds(-5), Now.AddSeconds(1))
    End Sub

    <Fact>
    Public Sub ModeSetsGoToTheRegistryAndTheDevice()
        main.OptLedOFF.Checked = True
        main.OptAscON.Checked = True
        main.OptFanON.Checked = True
        Assert.Single(Click(main.BtnLedSet))
        Assert.Single(Click(main.BtnAscSet))
        Assert.Single(Click(main.BtnFanSet))
        ' LED off, ASC on and fan on reach the device as 0, 1 and 1 through WLL, WAS and WFN. The
        ' same digits are also kept in the VALRAVIA\SYSTEM settings that GetSetting reads.
        Assert.Equal({"0", "1", "1"}, {TestEnv.DeviceValue("led"), TestEnv.DeviceValue("asc"), TestEnv.DeviceValue("fan")})
        Assert.Equal({"0", "1", "1"}, {GetSetting("VALRAVIA", "SYSTEM", "LedMode"), GetSetting("VALRAVIA", "SYSTEM", "AscMode"), GetSetting("VALRAVIA", "SYSTEM", "FanMode")})
    End Sub

    <Fact>
    Public Sub ADevicePulledOutEndsASetWithACommunicationError()
        main.OptLedOFF.Checked = True
        ' While its handle is open, a device that is gone makes the stub answer with FT_IO_ERROR.
        ' The window reports this as a communication error, led keeps the fixture's value 1, and
        ' the button is enabled again.
        Dim shown = TestEnv.Answering(Sub() TestEnv.Unplugged(Sub() main.BtnLedSet.PerformClick()))
        Assert.Equal({"通信エラー|通信中にエラーが発生しました" & vbCrLf & "通信を中止します。"}, shown)
        Assert.Equal("1", TestEnv.DeviceValue("led"))
        Assert.True(main.BtnLedSet.Enabled)
    End Sub

    <Fact>
    Public Sub ALoggingDeviceRefusesTheSetsAndTheErase()
        ' logging=1 makes the stub refuse WLL, WCL and ELF with status 4. None of the three jobs
        ' may therefore change the memory file, which is compared as text before and after.
        TestEnv.ConnectDevice("logging=1")
        Dim before = IO.File.ReadAllText(Environment.GetEnvironmentVariable("VALRAVIA_DEVICE"))
        main.OptLedOFF.Checked = True
        Dim shown = Click(main.BtnLedSet)
        shown.AddRange(Click(main.BtnSetClock))
        shown.AddRange(Click(main.BtnLogErase, "Yes"))
        Assert.Contains(shown, Function(s) s.Contains("ロギング中"))
        Assert.Equal(before, IO.File.ReadAllText(Environment.GetEnvironmentVariable("VALRAVIA_DEVICE")))
        Assert.Equal(4, shown.Count)
    End Sub

    <Fact>
    Public Sub EraseLeavesNoLogFiles()
        Click(main.BtnGetInfo)
        ' ELF removes every file= and rec= line from the device memory, so no file key is left
        ' afterwards.
        Click(main.BtnLogErase, "Yes")
        Assert.Equal("0", main.LblLogFileCount.Text)
        Assert.Equal(0, main.DgvLogFile.Rows.Count)
        Assert.Null(TestEnv.DeviceValue("file"))
    End Sub

    <Fact>
    Public Sub DownloadShowsEveryRecordOfTheChosenFile()
        Click(main.BtnGetInfo)
        ' the user's click on the second row
        main.DgvLogFile.CurrentCell = main.DgvLogFile.Rows(1).Cells(0)
        ' Setting CurrentCell does not raise CellClick, so the grid's protected OnCellClick is
        ' called through reflection. This runs the handler that enables the download button.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.DgvLogFile, {New DataGridViewCellEventArgs(0, 1)})
        Assert.True(main.BtnGetLogData.Enabled)
        Dim rows As New List(Of String)
        Click(main.BtnGetLogData, "Yes", Sub(f)
                                              For Each r As DataGridViewRow In DirectCast(f, FrmLogData).DgvMeasureData.Rows
                                                  rows.Add(String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.FormattedValue)))
                                              Next
                                              f.Close()
                                          End Sub)
        ' One row per rec= line of the second log file, in order, each starting with its row
        ' number.
        Assert.Equal({"1 2026/12/14 12:00:00 1.2 602 25.1 38.0 0", "2 2026/12/14 12:10:00 1.5 615 25.2 38.1 1", "3 2026/12/14 12:20:00 1.4 610 25.0 38.3 0"}, rows)
    End Sub

    <Fact>
    Public Sub ALogOfADayDownloadsWhole()
        Dim start = New Date(2026, 12, 13)
        ' A third log file of 1440 records, one a minute from 00:00 on 2026-12-13, is appended to
        ' the fixture. Its last record, at index 1439, is therefore 23:59:00 of the same day. Row
        ' 2 of the grid is this file, after the fixture's two.
        IO.File.AppendAllLines(TestEnv.ConnectDevice(), {"file=60,0,0,261213000000,0,261214000000,1440,0,0,1"}.Concat(
                               Enumerable.Range(0, 1440).Select(Function(i) "rec=" & start.AddMinutes(i).ToString("yyMMddHHmmss") & ",85,415,240,450,0")))
        Click(main.BtnGetInfo)
        main.DgvLogFile.CurrentCell = main.DgvLogFile.Rows(2).Cells(0)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.DgvLogFile, {New DataGridViewCellEventArgs(0, 2)})
        Dim rows As New List(Of String)
        Click(main.BtnGetLogData, "Yes", Sub(f)
                                              Dim grid = DirectCast(f, FrmLogData).DgvMeasureData
                                              rows.Add(grid.Rows.Count.ToString())
                                              rows.Add(grid.Rows(1439).Cells(1).FormattedValue.ToString())
                                              f.Close()
                                          End Sub)
        Assert.Equal({"1440", "2026/12/13 23:59:00"}, rows)
    End Sub

    <Fact>
    Public Sub ASavedLogIsListedLoadedBackAndDeleted()
        Click(main.BtnGetInfo)
        main.DgvLogFile.CurrentCell = main.DgvLogFile.Rows(0).Cells(0)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.DgvLogFile, {New DataGridViewCellEventArgs(0, 0)})
        ' the user fills in the file details and saves the log under a name of his own
        Dim saved As List(Of String) = Nothing
        Click(main.BtnGetLogData, "Yes", Sub(f)
                                             Dim log = DirectCast(f, FrmLogData)
                                             log.txtMeasureLocation.Text = "倉庫"
                                             log.txtComment.Lines = {"一行目", "二行目"}
                                             saved = TestEnv.Answering(Sub() log.btnFileSave.PerformClick(),
                                                                       onDialog:=Sub(d)
                                                                                     ' The save dialog is worked through its controls:
                                                                                     ' the editable ComboBox takes the file name, and the
                                                                                     ' button captioned Save confirms it.
                                                                                     d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = "log1.csv"
                                                                                     d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                                                                 End Sub)
                                             f.Close()
                                         End Sub)
        Assert.Single(saved)

        Dim details As String() = Nothing
        Dim listed As New List(Of String)
        Dim shown = Click(main.BtnFileManage, "Yes",
                          Sub(f)
                              Dim m = DirectCast(f, FrmFileManage)
                              listed.AddRange(m.lstDataFile.Items.Cast(Of String))
                              m.lstDataFile.SelectedIndex = 0
                              details = {m.lblStartDateTime.Text, m.lblMeasureLocation.Text, m.lblComment.Text}
                              m.BtnFileDelete.PerformClick()
                              listed.Add(m.lstDataFile.Items.Count.ToString())
                              m.BtnReturn.PerformClick()
                          End Sub)
        Assert.Equal({"log1.csv", "0"}, listed)
        Assert.Equal({"2026年12月14日 09時00分00秒", "倉庫", "一行目" & vbCrLf & "二行目" & vbCrLf}, details)
        Assert.Equal(4, MeasureData.Length)
        Assert.Equal(9.0!, MeasureData(3).Co)
        Assert.Empty(IO.Directory.GetFiles("C:\VALRAVIA\Data", "*.csv"))
    End Sub

    <Fact>
    Public Sub AReplyThatNeverComesTimesOut()
        ' No request is sent after Comm_DeviceCheck, so the stub has no reply pending.
        ' GetReceiveData therefore returns COMM_RES_TIMEOUT and leaves its reply argument empty.
        Assert.Equal(0, CInt(Comm_DeviceCheck()))
        Dim reply = "unchanged"
        Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_TIMEOUT, CType(GetReceiveData(reply, 200), EnumCOMM_RESPONSE))
        Assert.Equal("", reply)
        Usb_DeviceClose()
    End Sub

End Class
