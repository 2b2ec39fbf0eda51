''' <summary>
''' A desktop tool for a measurement logging device. Over USB it reads the device's settings, clock
''' and list of log files, lets the user pick one file and download its records, and sends LED, ASC,
''' fan, clock and erase commands. Most device actions share one pattern: Button_Disable,
''' Comm_DeviceCheck, then a Do loop around one Comm_ call that repeats on timeout until RetryCount
''' reaches RETRY_MAX and reads a status digit from the reply, then Usb_DeviceClose and
''' Button_Enable. Data moves through shared structures. BtnGetInfo_Click fills DeviceInfo,
''' DgvLogFile_CellClick copies one entry into LogFileInfo and sizes MeasureData, and
''' Get_LogData_Start fills MeasureData through SetLogData before FrmLogData opens. A download
''' therefore needs an info fetch and a row click first, and the row click is what enables
''' BtnGetLogData.
''' </summary>
Public Class FrmMain
    ''' <summary>
    ''' The 1-based number of the log file chosen in DgvLogFile. It indexes DeviceInfo.LogFileInfo
    ''' and is passed to Comm_RLG.
    ''' </summary>
    Private LogFileSelect As Integer
    ''' <summary>
    ''' True while Get_LogData_Start is running. A second click on BtnGetLogData is then treated as
    ''' a stop request. Get_LogData_Start clears it at the end, and so does Get_LogData_ErrorStop.
    ''' </summary>
    Private LogDataGetFlag As Boolean
    ''' <summary>
    ''' Holds the whole reply from Comm_RLG, so SetLogData can parse it after the status digit has
    ''' been checked.
    ''' </summary>
    Private LogReceiveData As String
    ''' <summary>
    ''' These three hold the pending modes taken from the radio button Tags. They reach SetData, the
    ''' registry and the device only when the matching Set button is clicked.
    ''' </summary>
    Private LedMode As Integer
    Private AscMode As Integer
    Private FanMode As Integer

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'フォームタイトル表示
        Me.Text = My.Application.Info.ProductName

        'レジストリー情報読み込み
        Load_Registry()

        'データディレクトリーチェック
        If System.IO.Directory.Exists(DATA_SAVE_FOLDER) = False Then
            MkDir(DATA_SAVE_FOLDER)
        End If
        ' The maker setup button and its caption label are shown together, and only when the
        ' stored SystemPassword equals SYSTEM_PASSWORD.
        If SystemPassword = SYSTEM_PASSWORD Then
            BtnMakerSetup.Visible = True
            LblMakerSetupTitle.Visible = True
        Else
            BtnMakerSetup.Visible = False
            LblMakerSetupTitle.Visible = False
        End If
    End Sub
    Private Sub FrmMain_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'バージョン、ログファイル情報　クリア
        DeviceInfo.Version = ""
        DeviceInfo.LogFileCount = 0

        'ロギング時LED設定
        Select Case SetData.LedMode
            Case 0
                OptLedOFF.Checked = True
            Case 1
                OptLedON.Checked = True
            Case 2
                OptLedAutoOFF.Checked = True
        End Select

        'CO2自動校正機能設定
        Select Case SetData.AscMode
            Case 0
                OptAscOFF.Checked = True
            Case 1
                OptAscON.Checked = True
        End Select

        'ファン設定　
        Select Case SetData.FanMode
            Case 0
                OptFanOFF.Checked = True
            Case 1
                OptFanON.Checked = True
        End Select
    End Sub
    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Every way of closing passes through this prompt, including Me.Close from BtnExit.
        ' Answering No sets Cancel, and the form stays open.
        If DispMessage_Query_ApplicationExit() = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub
    Private Sub BtnUSB_Click(sender As Object, e As EventArgs) Handles BtnUSB.Click
        'USB表示
        FrmUsbConnect.ShowDialog()
        ' ShowDialog blocks until the dialog closes. Disposing the default instance then means the
        ' next use of FrmUsbConnect builds a fresh form instead of reusing old control state. The
        ' other dialog buttons follow the same pattern.
        FrmUsbConnect.Dispose()
    End Sub
    Private Sub BtnVersion_Click(sender As Object, e As EventArgs) Handles BtnVersion.Click
        'バージョン表示
        FrmAbout.ShowDialog()
        FrmAbout.Dispose()
    End Sub
    Private Sub BtnFileManage_Click(sender As Object, e As EventArgs) Handles BtnFileManage.Click
        'ファイル管理 表示
        FrmFileManage.ShowDialog()
        FrmFileManage.Dispose()
    End Sub
    Private Sub BtnAdjust_Click(sender As Object, e As EventArgs) Handles BtnAdjust.Click
        '補正　表示
        If DispMessage_Query_Adjust() = MsgBoxResult.Yes Then
            ' The adjust dialog opens only after the user answers Yes to DispMessage_Query_Adjust.
            FrmAdjust.ShowDialog()
            FrmAdjust.Dispose()
        End If
    End Sub
    Private Sub BtnLogSetting_Click(sender As Object, e As EventArgs) Handles BtnLogSetting.Click
        'ロギング設定　表示
        FrmLogSetting.ShowDialog()
        FrmLogSetting.Dispose()
    End Sub
    Private Sub BtnMakerSetup_Click(sender As Object, e As EventArgs) Handles BtnMakerSetup.Click
        'メーカー設定　表示
        FrmMakerSetup.ShowDialog()
        FrmMakerSetup.Dispose()
    End Sub

    ''' <summary>
    ''' Saves the chosen LED mode and then sends it with Comm_WLL. A reply with status
    ''' DEVICE_STATUS_ERROR shows the logging-in-progress error instead of the finish message.
    ''' </summary>
    Private Sub BtnLedSet_Click(sender As Object, e As EventArgs) Handles BtnLedSet.Click
        Dim rs As String
        Dim res As EnumCOMM_RESPONSE

        '処理中はボタンを無効にする
        Button_Disable()

        'レジストリー更新
        SetData.LedMode = LedMode
        ' The setting is saved before the device is contacted, so the new mode persists even when
        ' no device answers or the device refuses it.
        Reg_Save_Setup()

        ' If Comm_DeviceCheck does not return COMM_RES_OK, nothing is sent, but the close and
        ' re-enable steps below still run.
        If Comm_DeviceCheck() = EnumCOMM_RESPONSE.COMM_RES_OK Then
            'USBデバイスOK
            Do
                ' DoEvents keeps the window painting while the same command is sent again after
                ' each timeout.
                Application.DoEvents()

                rs = ""
                res = Comm_WLL(SetData.LedMode, rs)
                Select Case res
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        ' The status is the second character of the first comma-separated field.
                        ' For example, a first field whose second character is '1' gives 1. A
                        ' non-digit there makes CInt throw. A status other than OK or ERROR shows
                        ' no message but still ends the loop.
                        Select Case CInt(rs.Split(",")(0).Substring(1, 1))
                            Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_OK
                                DispMessage_Finish_SetLed(SetData.LedMode)
                            Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_ERROR
                                'ロギング中エラー
                                DispMessage_Error_SetLogging()
                        End Select
                        Exit Do
                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            DispMessage_Error_NoResponse()
                            Exit Do
                        End If
                    ' Any other result ends the loop at once with no retry.
                    Case Else
                        DispMessage_Error_CommIo()
                        Exit Do
                End Select
            Loop
        End If

        'USB デバイスクローズ
        Usb_DeviceClose()

        'ボタンを有効にする
        Button_Enable()
    End Sub
    ''' <summary>
    ''' Same sequence as BtnLedSet_Click, but it saves AscMode and sends it with Comm_WAS.
    ''' </summary>
    Private Sub BtnAscSet_Click(sender As Object, e As EventArgs) Handles BtnAscSet.Click
        Dim rs As String
        Dim res As EnumCOMM_RESPONSE

        '処理中はボタンを無効にする
        Button_Disable()

        'レジストリー更新
        SetData.AscMode = AscMode
        Reg_Save_Setup()

        If Comm_DeviceCheck() = EnumCOMM_RESPONSE.COMM_RES_OK Then
            'USBデバイスOK
            Do
                Application.DoEvents()

                rs = ""
                res = Comm_WAS(SetData.AscMode, rs)
                Select Case res
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        Select Case CInt(rs.Split(",")(0).Substring(1, 1))
                            Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_OK
                                DispMessage_Finish_SetAsc(SetData.AscMode)
                            Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_ERROR
                                'ロギング中エラー
                                DispMessage_Error_SetLogging()
                        End Select
                        Exit Do
                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            DispMessage_Error_NoResponse()
                            Exit Do
                        End If
                    Case Else
                        DispMessage_Error_CommIo()
                        Exit Do
                End Select
            Loop
        End If

        'USB デバイスクローズ
        Usb_DeviceClose()

        'ボタンを有効にする
        Button_Enable()
    End Sub
    ''' <summary>
    ''' Same sequence as BtnLedSet_Click, but it saves FanMode and sends it with Comm_WFN.
    ''' </summary>
    Private Sub BtnFanSet_Click(sender As Object, e As EventArgs) Handles BtnFanSet.Click
        Dim rs As String
        Dim res As EnumCOMM_RESPONSE

        '処理中はボタンを無効にする
        Button_Disable()

        'レジストリー更新
        SetData.FanMode = FanMode
        Reg_Save_Setup()

        If Comm_DeviceCheck() = EnumCOMM_RESPONSE.COMM_RES_OK Then
            'USBデバイスOK
            Do
                Application.DoEvents()

                rs = ""
                res = Comm_WFN(SetData.FanMode, rs)
                Select Case res
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        Select Case CInt(rs.Split(",")(0).Substring(1, 1))
                            Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_OK
                                DispMessage_Finish_SetFan(SetData.FanMode)
                            Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_ERROR
                                'ロギング中エラー
                                DispMessage_Error_SetLogging()
                        End Select
                        Exit Do
                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            DispMessage_Error_NoResponse()
                            Exit Do
                        End If
                    Case Else
                        DispMessage_Error_CommIo()
                        Exit Do
                End Select
            Loop
        End If

        'USB デバイスクローズ
        Usb_DeviceClose()

        'ボタンを有効にする
        Button_Enable()
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        '終了
        Me.Close()
    End Sub
    ''' <summary>
    ''' Stops itself after the first tick, so each start of the timer raises CommTimeoutFlag only
    ''' once.
    ''' </summary>
    Private Sub TmrCommTimeout_Tick(sender As Object, e As EventArgs) Handles TmrCommTimeout.Tick
        CommTimeoutFlag = True
        TmrCommTimeout.Stop()
    End Sub
    ''' <summary>
    ''' Reads the device information with Comm_RID and the clock with Comm_RCL. It then reads one
    ''' header per log file with Comm_RLF into DeviceInfo.LogFileInfo and lists them in DgvLogFile.
    ''' </summary>
    Private Sub BtnGetInfo_Click(sender As Object, e As EventArgs) Handles BtnGetInfo.Click
        Dim rs As String
        Dim res As EnumCOMM_RESPONSE
        Dim rdt() As String

        '処理中はボタンを無効にする
        Button_Disable()

        ' Clearing first means a failed fetch leaves empty labels and an empty grid rather than
        ' values from an earlier device.
        Disp_DeviceInfo_Clear()
        '取得ボタン無効　ログファイル削除ボタン無効
        BtnGetLogData.Enabled = False
        BtnLogErase.Enabled = False

        If Comm_DeviceCheck() = EnumCOMM_RESPONSE.COMM_RES_OK Then
            'USB デバイスOK
            'バージョン、ログファイル数等 取得
            Do
                Application.DoEvents()

                rs = ""
                res = Comm_RID(rs)
                Select Case res
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        ' A valid reply has exactly 14 fields, so UBound is 13, and the last field
                        ' must begin with DEVICE_CHECK_CODE. Otherwise DispMessage_Error_Info is
                        ' shown and DeviceInfo stays cleared, so Disp_DeviceInfo shows nothing.
                        rdt = rs.Split(",")
                        ' UBound(rdt)=13だとCCS-1
                        If UBound(rdt) = 13 Then
                            ' "VELRANEX"がある場合 VELRANEX-1判断
                            If Trim(Strings.Left(rdt(13), DEVICE_CHECK_CODE.Length)) = DEVICE_CHECK_CODE Then
                                With DeviceInfo
                                    ' This has only Case Else, so every status digit takes the
                                    ' same path. CInt still throws if the digit is not numeric.
                                    Select Case CInt(rdt(0).Substring(1, 1))
                                        Case Else
                                            .Version = "V" & rdt(1)

                                            ' Field layout: 1 is the version, 2 the file count, 3
                                            ' the interval in seconds, 4 the timer flag, 5 the
                                            ' reservation flag, 6 the start time, 7 the end
                                            ' selection, 8 the end time, 9 the logging time, 10
                                            ' ASC, 11 fan and 12 LED mode.
                                            .LogFileCount = rdt(2)

                                            '秒単位
                                            .LogInterval = CInt(rdt(3))
                                            .LoggingTimerFlag = CInt(rdt(4))

                                            '予約日時が設定されているか？
                                            .Logging_DateEnable = CBool(rdt(5))

                                            'ロギング開始日時
                                            .LoggingStartTime = Date.ParseExact(rdt(6), "yyMMddHHmmss", Nothing)

                                            '記録終了日時選択
                                            .LoggingEndSelect = CInt(rdt(7))
                                            .LoggingEndTime = Date.ParseExact(rdt(8), "yyMMddHHmmss", Nothing)

                                            .LoggingTime = CInt(rdt(9))

                                            .AscMode = CInt(rdt(10))
                                            .FanMode = CInt(rdt(11))
                                            .LogLedMode = rdt(12)

                                    End Select
                                End With
                            Else
                                DispMessage_Error_Info()
                                Exit Do
                            End If
                        Else
                            DispMessage_Error_Info()
                            Exit Do
                        End If
                        ' A reply that is accepted is read only once; only timeouts repeat the
                        ' request.
                        Exit Do

                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            DispMessage_Error_NoResponse()
                            Exit Do
                        End If
                    Case Else
                        DispMessage_Error_CommIo()
                        Exit Do
                End Select
            Loop

            'クロック取得
            Do
                Application.DoEvents()

                rs = ""
                res = Comm_RCL(rs)
                Select Case res
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        Dim clock As Date
                        rdt = rs.Split(",")
                        Select Case CInt(rdt(0).Substring(1, 1))
                            Case Else
                                ' Field 1 must have at least 14 characters. Characters 0-3 give
                                ' the year, 4-5 the month, 6-7 the day, 8-9 the hour, 10-11 the
                                ' minute and 12-13 the second. A shorter field makes Substring
                                ' throw.
                                Dim y = CInt(rdt(1).Substring(0, 4))
                                Dim m = CInt(rdt(1).Substring(4, 2))
                                Dim d = CInt(rdt(1).Substring(6, 2))
                                Dim h = CInt(rdt(1).Substring(8, 2))
                                Dim mi = CInt(rdt(1).Substring(10, 2))
                                Dim s = CInt(rdt(1).Substring(12, 2))
                                clock = New Date(y, m, d, h, mi, s)
                                ' The clock is kept as text in CLOCK_DATETIME_FORMAT, ready for
                                ' LblClock.
                                DeviceInfo.Clock = clock.ToString(CLOCK_DATETIME_FORMAT)
                        End Select
                        Exit Do
                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            DispMessage_Error_NoResponse()
                            Exit Do
                        End If
                    Case Else
                        DispMessage_Error_CommIo()
                        Exit Do
                End Select
            Loop

            '表示
            Disp_DeviceInfo()

            'ログファイル（DeviceInfo.LogFileInfo）
            If DeviceInfo.LogFileCount > 0 Then
                ' ReDim with upper bound LogFileCount creates LogFileCount + 1 elements. Index 0
                ' stays unused, so with 3 files the array spans 0..3 and entries 1..3 are filled.
                ReDim DeviceInfo.LogFileInfo(DeviceInfo.LogFileCount)

                LogDataGetCount = 0
                LblMessage.Text = "ログファイルを取得中・・・"
                ' The bar counts files here. TmrTick copies LogDataGetCount into it through
                ' Disp_Progress.
                PrgDataGetCount.Maximum = DeviceInfo.LogFileCount
                PrgDataGetCount.Value = 0
                PnlProgress.Visible = True
                TmrTick.Start()
                PnlProgress.BringToFront()

                For i = 1 To DeviceInfo.LogFileCount
                    ' RetryCount is reset for each file, so every file gets up to RETRY_MAX
                    ' attempts.
                    RetryCount = 0
                    Do
                        rs = ""
                        res = Comm_RLF(i, rs)
                        Select Case res
                            Case EnumCOMM_RESPONSE.COMM_RES_OK
                                Try
                                    rdt = rs.Split(",")
                                    With DeviceInfo.LogFileInfo(i)
                                        ' In the Comm_RLF reply, field 2 is the start time, 3 the
                                        ' end time, 4 the interval and 5 the record count, read as
                                        ' a Long. Fields 6-14 repeat the logging settings, and
                                        ' field 1 is not read.
                                        .LogFileData.StartDateTime = Date.ParseExact(rdt(2), "yyMMddHHmmss", Nothing)
                                        ' The graph start is the file start cut down to the whole
                                        ' hour. A start at 14:37:52 becomes 14:00:00 on the same
                                        ' day.
                                        .LogFileData.GraphStartDateTime = New Date(.LogFileData.StartDateTime.Year, .LogFileData.StartDateTime.Month, .LogFileData.StartDateTime.Day, .LogFileData.StartDateTime.Hour, 0, 0)
                                        .LogFileData.EndDateTime = Date.ParseExact(rdt(3), "yyMMddHHmmss", Nothing)
                                        .LogFileData.LogInterval = CInt(rdt(4))
                                        .LogFileData.LogDataCount = CLng(rdt(5))
                                        .LogFileData.LoggingTimerFlag = CInt(rdt(6))

                                        '予約日時が設定されているか？
                                        .LogFileData.Logging_DateEnable = CBool(rdt(7))

                                        'ロギング開始日時
                                        .LogFileData.LoggingStartDateTime = Date.ParseExact(rdt(8), "yyMMddHHmmss", Nothing)

                                        '記録終了日時選択
                                        .LogFileData.LoggingEndSelect = CInt(rdt(9))
                                        .LogFileData.LoggingEndDateTime = Date.ParseExact(rdt(10), "yyMMddHHmmss", Nothing)

                                        .LogFileData.LoggingTime = CInt(rdt(11))

                                        .LogFileData.AscMode = CInt(rdt(12))
                                        .LogFileData.FanMode = CInt(rdt(13))
                                        .LogFileData.LogLedMode = CInt(rdt(14))


                                    End With
                                    ' The count is set only after a header parses, so the progress
                                    ' bar counts completed files.
                                    LogDataGetCount = i
                                Catch ex As Exception
                                    TmrTick.Stop()
                                    PnlProgress.Visible = False
                                    'エラー内容書き込み
                                    ErrorLogFile_Save(rs)
                                    DispMessage_Error_LogFile()
                                    GoTo COMM_END
                                End Try
                                Exit Do
                            Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                                'タイムアウトの時
                                RetryCount += 1
                                ' When timeouts reach RETRY_MAX in this loop, the code hides the
                                ' progress panel and jumps to COMM_END without a message box,
                                ' unlike the other loops.
                                If RetryCount >= RETRY_MAX Then
                                    TmrTick.Stop()
                                    PnlProgress.Visible = False
                                    GoTo COMM_END
                                End If
                            Case Else
                                TmrTick.Stop()
                                PnlProgress.Visible = False
                                DispMessage_Error_CommIo()
                                GoTo COMM_END
                        End Select
                    Loop

                Next
                TmrTick.Stop()
                PnlProgress.Visible = False
            End If
            ' This line is reached only when the device check passed and every file header was
            ' read.
            BtnDetail.Enabled = True

            ' ファイル
            Disp_LogFileList()
        End If

' Every path ends here, including the GoTo jumps, so the device is always closed and the buttons
' re-enabled.
COMM_END:
        'USB デバイスクローズ
        Usb_DeviceClose()

        'ボタンを有効にする
        Button_Enable()
    End Sub
    Private Sub BtnDetail_Click(sender As Object, e As EventArgs) Handles BtnDetail.Click
        '詳細　表示
        FrmDetail.ShowDialog()
        FrmDetail.Dispose()
    End Sub
    ''' <summary>
    ''' Any answer other than No to the prompt proceeds. It sends Comm_ELF and then refreshes
    ''' everything by running BtnGetInfo_Click.
    ''' </summary>
    Private Sub BtnLogErase_Click(sender As Object, e As EventArgs) Handles BtnLogErase.Click
        Dim rs As String
        Dim res As EnumCOMM_RESPONSE

        If DispMessage_Query_LogFileErase() <> MsgBoxResult.No Then
            '処理中表示
            PnlMessage.Visible = True
            PnlMessage.BringToFront()
            Button_Disable()
            ' The display is cleared before erasing, so the grid never lists files that may
            ' already be gone.
            Disp_DeviceInfo_Clear()
            BtnLogErase.Enabled = False

            If Comm_DeviceCheck() = EnumCOMM_RESPONSE.COMM_RES_OK Then
                'USB デバイスOK

                Do
                    Application.DoEvents()

                    rs = ""
                    res = Comm_ELF(rs)
                    Select Case res
                        Case EnumCOMM_RESPONSE.COMM_RES_OK
                            Select Case CInt(rs.Split(",")(0).Substring(1, 1))
                                Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_OK
                                    '完了メッセージ
                                    DispMessage_Finish_LogFileErase()
                                Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_ERROR
                                    'ロギング中エラー
                                    DispMessage_Error_LogFileErase()
                            End Select
                            Exit Do
                        Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                            RetryCount += 1
                            If RetryCount >= RETRY_MAX Then
                                DispMessage_Error_NoResponse()
                                Exit Do
                            End If
                        Case Else
                            DispMessage_Error_CommIo()
                            Exit Do
                    End Select
                Loop

                'USB デバイスクローズ
                Usb_DeviceClose()

                '情報取得
                BtnGetInfo_Click(sender, e)

            End If
            ' This step runs whether or not the device check passed.
            PnlMessage.Visible = False
            'USB デバイスクローズ
            Usb_DeviceClose()

            Button_Enable()
        End If
    End Sub
    ''' <summary>
    ''' Sends Comm_WCL and then reads the clock back with Comm_RCL, so LblClock shows what the
    ''' device now holds.
    ''' </summary>
    Private Sub BtnSetClock_Click(sender As Object, e As EventArgs) Handles BtnSetClock.Click
        Dim rs As String
        Dim res As EnumCOMM_RESPONSE
        Dim rdt() As String

        'ボタンを押せなくする
        Button_Disable()

        If Comm_DeviceCheck() = EnumCOMM_RESPONSE.COMM_RES_OK Then
            'USB デバイスOK

            '時刻合わせ
            Do
                Application.DoEvents()

                rs = ""
                res = Comm_WCL(rs)
                Select Case res
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        rdt = rs.Split(",")
                        Select Case CInt(rdt(0).Substring(1, 1))
                            Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_OK
                                '完了
                                DispMessage_Finish_SetClock()
                            Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_ERROR
                                'ロギング中エラー
                                DispMessage_Error_SetClock()
                        End Select
                        Exit Do
                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            DispMessage_Error_NoResponse()
                            Exit Do
                        End If
                    Case Else
                        DispMessage_Error_CommIo()
                        Exit Do
                End Select
            Loop

            'クロック取得
            Do
                Application.DoEvents()

                rs = ""
                res = Comm_RCL(rs)

                Select Case res
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        'Case 0 OK
                        Dim clock As Date
                        rdt = rs.Split(",")
                        ' Unlike BtnGetInfo_Click, the clock is taken only when the status is
                        ' DEVICE_STATUS_OK. Any other status leaves DeviceInfo.Clock unchanged.
                        Select Case CInt(rdt(0).Substring(1, 1))
                            Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_OK
                                Dim y = CInt(rdt(1).Substring(0, 4))
                                Dim m = CInt(rdt(1).Substring(4, 2))
                                Dim d = CInt(rdt(1).Substring(6, 2))
                                Dim h = CInt(rdt(1).Substring(8, 2))
                                Dim mi = CInt(rdt(1).Substring(10, 2))
                                Dim s = CInt(rdt(1).Substring(12, 2))
                                clock = New Date(y, m, d, h, mi, s)
                                DeviceInfo.Clock = clock.ToString(CLOCK_DATETIME_FORMAT)
                        End Select
                        Exit Do
                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        RetryCount += 1
                        If RetryCount >= RETRY_MAX Then
                            DispMessage_Error_NoResponse()
                            Exit Do
                        End If
                    Case Else
                        DispMessage_Error_CommIo()
                        Exit Do
                End Select
            Loop

            '表示
            Disp_DeviceInfo()

            ' DeviceInfo was not cleared in this handler, so the labels redisplay the last fetched
            ' information with the new clock, and LogFileCount is the count read then.
            If DeviceInfo.LogFileCount > 0 Then
                'ログファイル消去ボタンを有効にする
                BtnLogErase.Enabled = True
            End If
        End If

        PnlMessage.Visible = False

        'USB デバイスクローズ
        Usb_DeviceClose()

        'ボタンを押せる
        Button_Enable()
    End Sub
    ''' <summary>
    ''' Acts as a start/stop toggle. Its caption switches between LABEL_GET_LOGDATA_START and
    ''' LABEL_GET_LOGDATA_STOP, and BtnGetLogData_TextChanged swaps the image to match.
    ''' </summary>
    Private Sub BtnGetLogData_Click(sender As Object, e As EventArgs) Handles BtnGetLogData.Click
        Dim res As EnumCOMM_RESPONSE

        'ボタンを無効にする
        Button_Disable()
        ' Button_Disable turned this button off, so it is turned back on here to stay clickable as
        ' the stop control while the other buttons stay off.
        BtnGetLogData.Enabled = True

        ' When the flag is set, a transfer is running, and this click stops it through
        ' Get_LogData_UserStop.
        If LogDataGetFlag = True Then
            Get_LogData_UserStop()
            BtnGetLogData.Text = LABEL_GET_LOGDATA_START
        Else
            BtnGetLogData.Text = LABEL_GET_LOGDATA_STOP
            res = Get_LogData_Start()
            ' FrmLogData opens only when Get_LogData_Start returns COMM_RES_OK. Every other result
            ' just restores the caption.
            If res = EnumCOMM_RESPONSE.COMM_RES_OK Then
                BtnGetLogData.Text = LABEL_GET_LOGDATA_START
                'ボタンを有効にする
                Button_Enable()
                '   表示-----
                FrmLogData.ShowDialog()
                FrmLogData.Dispose()
            Else
                BtnGetLogData.Text = LABEL_GET_LOGDATA_START
            End If
        End If
        'ボタンを有効にする
        Button_Enable()
    End Sub
    ''' <summary>
    ''' Turns off every device and dialog button plus the three setting groups. The caption labels
    ''' follow through the EnabledChanged handlers.
    ''' </summary>
    Private Sub Button_Disable()
        BtnGetInfo.Enabled = False
        BtnDetail.Enabled = False
        BtnExit.Enabled = False
        BtnUSB.Enabled = False
        BtnVersion.Enabled = False
        BtnGetLogData.Enabled = False
        BtnFileManage.Enabled = False
        BtnAdjust.Enabled = False
        BtnMakerSetup.Enabled = False
        BtnLogSetting.Enabled = False
        BtnLogErase.Enabled = False
        BtnSetClock.Enabled = False
        GrpLed.Enabled = False
        GrpAsc.Enabled = False
        GrpFan.Enabled = False
    End Sub
    ''' <summary>
    ''' This leaves BtnGetLogData as Button_Disable set it. It comes back only through a grid row
    ''' click or BtnGetLogData_Click.
    ''' </summary>
    Private Sub Button_Enable()
        BtnGetInfo.Enabled = True
        BtnDetail.Enabled = True
        BtnExit.Enabled = True
        BtnUSB.Enabled = True
        BtnVersion.Enabled = True
        BtnFileManage.Enabled = True
        BtnAdjust.Enabled = True
        BtnMakerSetup.Enabled = True
        BtnLogSetting.Enabled = True
        BtnLogErase.Enabled = True
        BtnSetClock.Enabled = True
        GrpLed.Enabled = True
        GrpAsc.Enabled = True
        GrpFan.Enabled = True
    End Sub
    ''' <summary>
    ''' Appends one line to ERROR_LOG_FILE in Shift-JIS, made of the current time in
    ''' LOGDATA_DATETIME_FORMAT, a comma and the raw reply. OpenTextFileWriter in append mode
    ''' creates the file if it does not exist.
    ''' </summary>
    Private Sub ErrorLogFile_Save(rdt As String)
        Dim objWriter As System.IO.StreamWriter =
            My.Computer.FileSystem.OpenTextFileWriter(ERROR_LOG_FILE, True, System.Text.Encoding.GetEncoding("Shift-JIS"))

        objWriter.WriteLine(Now.ToString(LOGDATA_DATETIME_FORMAT) & "," &
                    rdt)
        objWriter.Flush()
        objWriter.Close()
    End Sub

    Private Sub DgvLogFile_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvLogFile.CellClick
        '選択行／列変更時
        If DgvLogFile.CurrentCell IsNot Nothing Then
            'ファイル番号取得
            LogFileSelect = DgvLogFile.CurrentCell.RowIndex + 1

            'ログファイル情報更新
            LogFileInfo = DeviceInfo.LogFileInfo(LogFileSelect)

            '指定のログファイルのメモリを動的に確保
            ReDim MeasureData(LogFileInfo.LogFileData.LogDataCount - 1)

            'ログデータ取得ボタン有効
            BtnGetLogData.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Resets the DeviceInfo fields the labels show and empties the labels and the grid. Version
    ''' becomes empty, which is what Disp_DeviceInfo checks.
    ''' </summary>
    Private Sub Disp_DeviceInfo_Clear()
        'バージョン、ログファイル情報　クリア
        With DeviceInfo
            .Version = ""
            .LogFileCount = 0
            .LogInterval = 0
            .LoggingStartTime = Nothing
            .LoggingEndTime = Nothing
            .Clock = ""
        End With

        LblVersion.Text = ""
        LblLogInterval.Text = ""
        LblLogMode.Text = ""
        LblLogFileCount.Text = ""
        LblClock.Text = ""
        DgvLogFile.Rows.Clear()
    End Sub
    Private Sub Disp_DeviceInfo()
        'バージョン、ログファイル数等 表示
        LblVersion.Text = DeviceInfo.Version
        ' An empty Version means no valid information was read, so only the version label is
        ' updated.
        If DeviceInfo.Version <> "" Then
            '秒単位
            LblLogInterval.Text = DeviceInfo.LogInterval.ToString

            ' A zero or False timer flag is shown as manual logging. Any other value is shown as
            ' timer logging.
            If DeviceInfo.LoggingTimerFlag = False Then
                LblLogMode.Text = "手動ロギング"
            Else
                LblLogMode.Text = "タイマー自動ロギング"
            End If
            LblLogFileCount.Text = DeviceInfo.LogFileCount.ToString
            LblClock.Text = DeviceInfo.Clock
        End If
    End Sub
    Private Sub Disp_LogFileList()
        'ファイル一覧
        If DeviceInfo.LogFileCount > 0 Then
            ' UBound equals LogFileCount after the ReDim in BtnGetInfo_Click, so rows follow file
            ' numbers 1..n.
            For i = 1 To UBound(DeviceInfo.LogFileInfo)
                With DeviceInfo.LogFileInfo(i)
                    DgvLogFile.Rows.Add(i, .LogFileData.StartDateTime.ToString(LOGDATA_DATETIME_FORMAT), .LogFileData.EndDateTime.ToString(LOGDATA_DATETIME_FORMAT), .LogFileData.LogDataCount)
                End With
            Next
            'ログファイル一覧のSelect解除
            DgvLogFile.CurrentCell = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Downloads the selected file with Comm_RLG, checks the status digit and parses the records
    ''' into MeasureData. Every path ends at ERR_OVER, which closes the device, clears
    ''' LogDataGetFlag and returns res.
    ''' </summary>
    Private Function Get_LogData_Start() As EnumCOMM_RESPONSE
        Dim res As EnumCOMM_RESPONSE

        ' The flag is raised before the device check, so a click during the transfer is taken as a
        ' stop. ERR_OVER clears it even when the device check fails.
        LogDataGetFlag = True

        If Comm_DeviceCheck() <> EnumCOMM_RESPONSE.COMM_RES_OK Then
            'USB デバイスエラー
            res = EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
        Else

            With PnlProgress

                LogDataGetCount = 0
                LblMessage.Text = "ログデータを取得中・・・"
                ' The bar now counts records of the selected file instead of files.
                PrgDataGetCount.Maximum = DeviceInfo.LogFileInfo(LogFileSelect).LogFileData.LogDataCount
                .Visible = True
                TmrTick.Start()
                .BringToFront()

                ' One call returns the whole file into LogReceiveData.
                res = Comm_RLG(LogFileSelect, LogReceiveData)
                Select Case res
                    Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                        'デバイスエラー
                        DispMessage_Error_CommIo()
                        Get_LogData_ErrorStop()
                        BtnGetLogData.Text = LABEL_GET_LOGDATA_START
                        GoTo ERR_OVER
                    Case EnumCOMM_RESPONSE.COMM_RES_OK
                        Dim logrs As Integer
                        'Case EnumCOMM_RESPONSE.COMM_RES_OKの時
                        logrs = CInt(LogReceiveData.Split(",")(0).Substring(1, 1))
                        Select Case logrs
                            Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_OK
                                'データ取得完了
                                PrgDataGetCount.Value = DeviceInfo.LogFileInfo(LogFileSelect).LogFileData.LogDataCount
                            Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_ERROR
                                'ロギング中エラー
                                TmrTick.Stop()
                                .Visible = False
                                DispMessage_Error_GetLog()
                                BtnGetLogData.Text = LABEL_GET_LOGDATA_START
                                ' res takes the status value itself.
                                res = logrs
                                GoTo ERR_OVER
                        End Select

                    Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                        'タイムアウトエラー
                        DispMessage_Error_CommTimeout()
                        Get_LogData_ErrorStop()
                        BtnGetLogData.Text = LABEL_GET_LOGDATA_START
                        GoTo ERR_OVER
                    Case Else
                        'その他エラー
                        Get_LogData_ErrorStop()
                        BtnGetLogData.Text = LABEL_GET_LOGDATA_START
                        GoTo ERR_OVER
                End Select

                LblMessage.Text = "データ処理中・・・"
                LblMessage.Update()
                ' Update and DoEvents repaint the message before the long parse starts.
                Application.DoEvents()

                ' LogFileInfo was copied from the same entry in DgvLogFile_CellClick, so this
                ' normally sets the same maximum.
                PrgDataGetCount.Maximum = LogFileInfo.LogFileData.LogDataCount
                'ログデータをMeasureDateへ設定
                res = SetLogData(LogReceiveData)

                TmrTick.Stop()
                .Visible = False

                ' The SetLogData result, 0 or -1, is compared with COMM_RES_CANCEL here. On a
                ' match, the code shows DispMessage_Error_LogData and sets res to
                ' COMM_RES_ERROR_DATA.
                If res = EnumCOMM_RESPONSE.COMM_RES_CANCEL Then '中断されてる
                    'シリアル通信エラー
                    DispMessage_Error_LogData()
                    res = EnumCOMM_RESPONSE.COMM_RES_ERROR_DATA
                End If
            End With
        End If

ERR_OVER:

        Usb_DeviceClose()

        LogDataGetFlag = False

        Get_LogData_Start = res

    End Function
    ''' <summary>
    ''' Shows the stopping message, cancels the transfer through Get_LogData_ErrorStop and then
    ''' tells the user it was stopped.
    ''' </summary>
    Private Sub Get_LogData_UserStop()
        LblMessage.Text = "取り込みを中止しています・・・"
        ' Refresh paints the message at once, because the drain loop that follows blocks the UI.
        LblMessage.Refresh()

        Get_LogData_ErrorStop()

        DispMessage_Info_LogGetStop()
    End Sub
    ''' <summary>
    ''' Sends the NAK character, sets CommCancelFlag and clears LogDataGetFlag. It then discards
    ''' anything still arriving, hides the progress panel and closes the device.
    ''' </summary>
    Private Sub Get_LogData_ErrorStop()

        Dim RS As String
        Dim st As Integer

        '本体に中止コードをUSB送信
        Usb.Send(Chr(NAK))

        'キャンセルフラグをセット
        CommCancelFlag = True
        '初期化
        LogDataGetFlag = False

        'ゴミ掃除
        Do
            RS = ""
            st = Usb.Receive(RS)
            ' The loop reads until Usb.Receive returns zero or less, so leftover reply data cannot
            ' be mistaken for the answer to the next command.
            If st <= 0 Then
                Exit Do
            End If
        Loop
        PnlProgress.Visible = False
        Usb.DeviceClose()

    End Sub
    ''' <summary>
    ''' Parses a Comm_RLG reply into MeasureData. Field 0 is the status field, and each record then
    ''' takes 6 fields. Returns 0 on success and -1 if any conversion or index fails.
    ''' </summary>
    Private Function SetLogData(dt As String) As Integer
        Dim i As Integer
        Dim rdt() As String

        rdt = dt.Split(",")

        '最後のチェックサムを削除（単純な計算しかしてない・・・）
        Dim ln = UBound(rdt)
        ' The last field loses its final four characters. For example, a seven-character last
        ' field keeps only its first three.
        rdt(ln) = rdt(ln).Substring(0, Len(rdt(ln)) - 4)

        '１つのデータサイズ
        Dim dsz As Integer = 6

        Try
            LogDataGetCount = 0
            ' The upper bound is UBound / 6 - 1. Two records give 13 fields, UBound 12, 12 / 6 - 1
            ' = 1, so i runs 0..1, and record i occupies fields i*6+1 to i*6+6.
            For i = 0 To (UBound(rdt) / dsz) - 1
                Application.DoEvents()
                ' The count rises before each record and DoEvents runs for each one, so TmrTick
                ' can show progress during the parse.
                LogDataGetCount += 1
                With MeasureData(i)
                    .MeasureDateTime = Date.ParseExact(rdt(i * dsz + 1), "yyMMddHHmmss", Nothing)
                    ' Co and Temp arrive as tenths. A raw value of 123 becomes 12.3, and -52
                    ' becomes -5.2. Co2 is stored unscaled, and Humi is divided by 10 like Temp.
                    .Co = CInt(rdt(i * dsz + 2)) / 10
                    .Co2 = CInt(rdt(i * dsz + 3))
                    .Temp = CSng(rdt(i * dsz + 4)) / 10
                    .Humi = CSng(rdt(i * dsz + 5)) / 10
                    .PowerFail = CInt(rdt(i * dsz + 6))
                End With
            Next
            Application.DoEvents()
            SetLogData = 0
        Catch ex As Exception
            SetLogData = -1
        End Try

    End Function

    ''' <summary>
    ''' Each EnabledChanged handler keeps a caption label greyed in step with its button, so
    ''' Button_Disable and Button_Enable cover the labels too.
    ''' </summary>
    Private Sub BtnExit_EnabledChanged(sender As Object, e As EventArgs) Handles BtnExit.EnabledChanged
        LblExitTitle.Enabled = BtnExit.Enabled
    End Sub
    Private Sub BtnUSB_EnabledChanged(sender As Object, e As EventArgs) Handles BtnUSB.EnabledChanged
        LblUsbTitle.Enabled = BtnUSB.Enabled
    End Sub
    Private Sub BtnVersion_EnabledChanged(sender As Object, e As EventArgs) Handles BtnVersion.EnabledChanged
        LblVersionTitle.Enabled = BtnVersion.Enabled
    End Sub
    Private Sub BtnFileManage_EnabledChanged(sender As Object, e As EventArgs) Handles BtnFileManage.EnabledChanged
        LblFileManageTitle.Enabled = BtnFileManage.Enabled
    End Sub
    Private Sub BtnAdjust_EnabledChanged(sender As Object, e As EventArgs) Handles BtnAdjust.EnabledChanged
        LblAdjustTitle.Enabled = BtnAdjust.Enabled
    End Sub
    Private Sub BtnMakerSetup_EnabledChanged(sender As Object, e As EventArgs) Handles BtnMakerSetup.EnabledChanged
        LblMakerSetupTitle.Enabled = BtnMakerSetup.Enabled
    End Sub
    Private Sub BtnLogSetting_EnabledChanged(sender As Object, e As EventArgs) Handles BtnLogSetting.EnabledChanged
        LblLogSettingTitle.Enabled = BtnLogSetting.Enabled
    End Sub
    ''' <summary>
    ''' The image follows the caption.
    ''' </summary>
    Private Sub BtnGetLogData_TextChanged(sender As Object, e As EventArgs) Handles BtnGetLogData.TextChanged
        ' A caption other than the two labels leaves the image unchanged.
        Select Case BtnGetLogData.Text
            Case LABEL_GET_LOGDATA_START
                BtnGetLogData.Image = My.Resources.imgStart
            Case LABEL_GET_LOGDATA_STOP
                BtnGetLogData.Image = My.Resources.imgStop
        End Select
    End Sub
    Private Sub Disp_Progress()
        ' The count is clamped to the bar maximum before it is assigned. A count of 503 against a
        ' maximum of 500 shows 500, because Value must not exceed Maximum.
        If PrgDataGetCount.Maximum < LogDataGetCount Then
            LogDataGetCount = PrgDataGetCount.Maximum
        End If
        PrgDataGetCount.Value = LogDataGetCount
        ' Each number is right-aligned in six characters. A count of 120 out of 500 reads "   120/
        ' 500".
        LblDataGetCount.Text = LogDataGetCount.ToString.PadLeft(6) & "/" & PrgDataGetCount.Maximum.ToString.PadLeft(6)
    End Sub
    Private Sub TmrTick_Tick(sender As Object, e As EventArgs) Handles TmrTick.Tick
        ' Runs only while TmrTick is started during header or record transfers.
        Disp_Progress()
    End Sub
    Private Sub OptLed_CheckedChanged(sender As Object, e As EventArgs) Handles OptLedOFF.CheckedChanged, OptLedON.CheckedChanged, OptLedAutoOFF.CheckedChanged
        ' The Tag holds the numeric mode. The Tag of the button that raised the event is stored,
        ' whether that event checked it or unchecked it.
        Dim rb As RadioButton = CType(sender, RadioButton)
        LedMode = CInt(rb.Tag)
    End Sub
    Private Sub OptAsc_CheckedChanged(sender As Object, e As EventArgs) Handles OptAscOFF.CheckedChanged, OptAscON.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        AscMode = CInt(rb.Tag)
    End Sub
    Private Sub OptFan_CheckedChanged(sender As Object, e As EventArgs) Handles OptFanOFF.CheckedChanged, OptFanON.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        FanMode = CInt(rb.Tag)
    End Sub
End Class
