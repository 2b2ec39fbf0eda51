''' <summary>
''' Form that shows the device settings held in DeviceInfo as read-only labels and is closed with
''' the Back button. All values are read once when the form loads. The logging mode decides which
''' timer-related labels are greyed out. The date setting decides how start and end times are
''' formatted, and the end-select value decides which end-condition group is active.
''' </summary>
Public Class FrmDetail
    Private Sub FrmDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With DeviceInfo
            LblDeviceVersion.Text = .Version        'バージョン
            LblDeviceClock.Text = .Clock            '時刻

            LblLogFileCount.Text = .LogFileCount.ToString       'ログファイル数
            LblLogInterval.Text = .LogInterval.ToString         'ロギング間隔【秒】

            ' In manual mode every timer label is disabled and given dash placeholders, so no
            ' timer values are shown.
            If .LoggingTimerFlag = False Then       '手動ロギングモード
                LblLogMode.Text = "手動ロギング"    'ロギングモード

                LblLogStartDateTimeTitle.Enabled = False
                LblLogStartDateTime.Enabled = False
                LblLogEndDateTimeTitle.Enabled = False
                LblLogEndDateTime.Enabled = False
                LblLogEndTimeTitle.Enabled = False
                LblLogEndTime.Enabled = False
                LblLogEndTimeUnit.Enabled = False

                LblDateEnableTitle.Enabled = False
                LblDateEnable.Enabled = False
                LblDateEnable.Text = "----"
                LblLogStartDateTime.Text = "--/--/-- --:--:--"
                LblLogEndDateTime.Text = "--/--/-- --:--:--"
                LblLogEndTime.Text = "----"

            Else                                    'タイマー自動ロギングモード
                LblLogMode.Text = "タイマー自動ロギング"

                ' All timer labels are enabled first; the end-select block below then disables one
                ' of the two end-condition groups, so this order must be kept.
                LblLogStartDateTimeTitle.Enabled = True
                LblLogStartDateTime.Enabled = True
                LblLogEndDateTimeTitle.Enabled = True
                LblLogEndDateTime.Enabled = True
                LblLogEndTimeTitle.Enabled = True
                LblLogEndTime.Enabled = True
                LblLogEndTimeUnit.Enabled = True

                LblLogEndTime.Text = .LoggingTime.ToString          'タイマーロギング終了時間
                LblDateEnableTitle.Enabled = True
                LblDateEnable.Enabled = True
                ' When the date setting is on, start and end are shown with the full date-time
                ' format; otherwise only the time of day is shown.
                If .Logging_DateEnable Then         '日付設定
                    LblDateEnable.Text = "有効"
                    LblLogStartDateTime.Text = .LoggingStartTime.ToString(LOGDATA_DATETIME_FORMAT)    'タイマーロギング【開始】設定
                    LblLogEndDateTime.Text = .LoggingEndTime.ToString(LOGDATA_DATETIME_FORMAT)        'タイマーロギング【終了】時間設定
                Else
                    LblDateEnable.Text = "無効"
                    LblLogStartDateTime.Text = .LoggingStartTime.ToString(LOGDATA_DATETIME_TIMEONLY_FORMAT)
                    LblLogEndDateTime.Text = .LoggingEndTime.ToString(LOGDATA_DATETIME_TIMEONLY_FORMAT)
                End If
                ' A value of 0 enables the end date-time labels and disables the end-time labels;
                ' any other value does the opposite.
                If .LoggingEndSelect = 0 Then           '日付設定
                    LblLogEndDateTimeTitle.Enabled = True
                    LblLogEndDateTime.Enabled = True
                    LblLogEndTimeTitle.Enabled = False
                    LblLogEndTime.Enabled = False
                    LblLogEndTimeUnit.Enabled = False
                Else
                    LblLogEndDateTimeTitle.Enabled = False
                    LblLogEndDateTime.Enabled = False
                    LblLogEndTimeTitle.Enabled = True
                    LblLogEndTime.Enabled = True
                    LblLogEndTimeUnit.Enabled = True
                End If
            End If

            'DSP_LogLedMode
            Select Case .LogLedMode
                Case 0
                    LblLogLedMode.Text = "消灯"
                Case 1
                    LblLogLedMode.Text = "点灯"
                Case 2
                    LblLogLedMode.Text = "10秒自動消灯"
                ' Any other LED mode value leaves the label text as it already was.
                Case Else
            End Select


            'CO2自動校正機能
            If .AscMode = 0 Then
                ' Any nonzero AscMode shows ON.
                LblAsc.Text = "OFF"
            Else
                LblAsc.Text = "ON"
            End If

            '吸引FAN
            If .FanMode = 0 Then
                LblFan.Text = "OFF"  'OFF=0, ON<>0
            Else
                LblFan.Text = "ON"
            End If

        End With


    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        ' Closing the form only dismisses this view; DeviceInfo is not changed here.
        Me.Close()
    End Sub
End Class
