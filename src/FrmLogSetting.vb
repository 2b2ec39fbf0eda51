''' <summary>
''' A form for editing logging settings. On load it copies the saved values from SetData into its
''' controls. As the user edits, LastSaveDateTime_Calc recomputes the last save time and sets
''' LogTime_OK, and Check_BtnSet_Enable uses that flag to enable or disable the Set button. Clicking
''' Set copies the controls back into SetData, saves them, checks the device and validates the start
''' time. It then sends a clock command and a logging command, retrying each on timeout, and always
''' closes the USB device at the end.
''' </summary>
Public Class FrmLogSetting

    ''' <summary>
    ''' Set by LastSaveDateTime_Calc and by choosing normal logging. Read only by
    ''' Check_BtnSet_Enable.
    ''' </summary>
    Private LogTime_OK As Boolean

    Private Sub FrmLogSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        UdLogInterval.Value = SetData.LogInterval
        OptTimerLogging.Checked = SetData.LoggingTimerFlag

        ChkDateEnable.Checked = SetData.LoggingDateEnableFlag

        ' In time-only mode the stored start and end keep their time of day but move to today's
        ' date, so the pickers never show a stale date.
        If Not SetData.LoggingDateEnableFlag Then
            SetData.LoggingStartTime = New Date(Now.Year, Now.Month, Now.Day, SetData.LoggingStartTime.Hour, SetData.LoggingStartTime.Minute, SetData.LoggingStartTime.Second)
            SetData.LoggingEndTime = New Date(Now.Year, Now.Month, Now.Day, SetData.LoggingEndTime.Hour, SetData.LoggingEndTime.Minute, SetData.LoggingEndTime.Second)
        End If

        DateTimePicker_StartTime.Value = SetData.LoggingStartTime
        ' Assigning Checked can raise the CheckedChanged handlers while loading, and those run
        ' LastSaveDateTime_Calc before every control is filled.
        OptLogTime.Checked = (SetData.LoggingEndSelect <> 0)
        DateTimePicker_EndTime.Value = SetData.LoggingEndTime
        UdLogTime.Value = SetData.LoggingTime

        ' Called directly because assigning ChkDateEnable.Checked its current value raises no
        ' CheckedChanged, so the format would otherwise not be applied.
        DateTime_CustomFormat_Change(ChkDateEnable.Checked)

    End Sub

    Private Sub OptLogging_CheckedChanged(sender As Object, e As EventArgs) Handles OptNormalLogging.CheckedChanged, OptTimerLogging.CheckedChanged

        LoggingSelect = CInt(DirectCast(sender, RadioButton).Tag)

        ' In normal logging the time group is ignored, so Set is allowed whatever the period is.
        If LoggingSelect = 0 Then
            GrpLoggingTime.Enabled = False
            LogTime_OK = True
            Check_BtnSet_Enable()
            Exit Sub
        End If

        GrpLoggingTime.Enabled = True
        LastSaveDateTime_Calc()

    End Sub

    Private Sub UdLogInterval_ValueChanged(sender As Object, e As EventArgs) Handles UdLogInterval.ValueChanged

        DeviceInfo.LogInterval = UdLogInterval.Value

        ' The interval scales the cap on the displayed end, so the label is recomputed only in
        ' timer logging.
        If (LoggingSelect = 1) Then LastSaveDateTime_Calc()
    End Sub

    Private Sub OptLoggingEnd_CheckedChanged(sender As Object, e As EventArgs) Handles OptLogTime.CheckedChanged, OptEndDateTime.CheckedChanged
        LoggingEndSelect = CInt(DirectCast(sender, RadioButton).Tag)

        If LoggingEndSelect = 0 Then
            DateTimePicker_EndTime.Enabled = True

            UdLogTime.Enabled = False
            LblLogEndTimeUnit.Enabled = False
        Else
            DateTimePicker_EndTime.Enabled = False

            UdLogTime.Enabled = True
            LblLogEndTimeUnit.Enabled = True
        End If

        LastSaveDateTime_Calc()

    End Sub

    Private Sub LoggingCondition_Changed(sender As Object, e As EventArgs) Handles _
        DateTimePicker_StartTime.ValueChanged, DateTimePicker_EndTime.ValueChanged, UdLogTime.ValueChanged

        Call LastSaveDateTime_Calc()

    End Sub

    Private Sub LastSaveDateTime_Calc()

        Dim dtStartTime, dtEndTime As Date

        dtStartTime = DateTimePicker_StartTime.Value
        ' The end is either the end picker or the start plus UdLogTime minutes. For example, start
        ' 10:00 plus 90 gives 11:30.
        If LoggingEndSelect = 0 Then
            If ChkDateEnable.Checked Then
                dtEndTime = DateTimePicker_EndTime.Value
            Else
                ' In time-only mode the end picker's time is put on the start's date. A start of
                ' 23:00 and an end of 01:00 therefore gives a negative span and an error.
                dtEndTime = New Date(dtStartTime.Year, dtStartTime.Month, dtStartTime.Day, DateTimePicker_EndTime.Value.Hour, DateTimePicker_EndTime.Value.Minute, DateTimePicker_EndTime.Value.Second)
            End If
        Else
            dtEndTime = dtStartTime.AddMinutes(UdLogTime.Value)
        End If

        Dim DiffTime As TimeSpan = dtEndTime.Subtract(dtStartTime)

        If DiffTime.TotalSeconds < 0 Then
            With Me.LblLastSaveDateTime
                .ForeColor = Color.Red
                .Text = "日時設定エラー"
            End With
            LogTime_OK = False
            GoTo SkipSub
        End If

        ' The cap is 520191 multiplied by the interval, compared in seconds. With an interval of 2
        ' it is 1,040,382 s, so a 30-day span is shown as the start plus 12 days 0 h 59 m 42 s.
        Dim MaximumCount As Double = 520191 * UdLogInterval.Value 'CDbl() を使わないと誤差でオーバーする時がある
        Dim DiffLogCount As Double

        If DiffTime.TotalSeconds < MaximumCount Then
            ' DiffLogCount is used as a number of seconds added to the start.
            DiffLogCount = DiffTime.TotalSeconds
        Else
            DiffLogCount = MaximumCount
        End If

        With Me.LblLastSaveDateTime
            .ForeColor = Color.Black

            If ChkDateEnable.Checked Then
                .Text = dtStartTime.AddSeconds(DiffLogCount).ToString(LOGDATA_DATETIME_FORMAT)
            Else
                .Text = dtStartTime.AddSeconds(DiffLogCount).ToString(LOGDATA_TIME_FORMAT)
            End If
        End With

        LogTime_OK = True

' Both the error path and the success path refresh the Set button.
SkipSub:
        Call Check_BtnSet_Enable()

    End Sub

    Private Sub BtnSet_Click(sender As Object, e As EventArgs) Handles BtnSet.Click

        Dim returndata As String = ""
        Dim ret As EnumCOMM_RESPONSE
        Dim devstatus As Integer

        ' In time-only mode the pickers are moved to today before being stored.
        If ChkDateEnable.Checked = False Then
            DateTimePicker_StartTime.Value = New Date(Now.Year, Now.Month, Now.Day, DateTimePicker_StartTime.Value.Hour, DateTimePicker_StartTime.Value.Minute, DateTimePicker_StartTime.Value.Second)
            DateTimePicker_EndTime.Value = New Date(Now.Year, Now.Month, Now.Day, DateTimePicker_EndTime.Value.Hour, DateTimePicker_EndTime.Value.Minute, DateTimePicker_EndTime.Value.Second)
        End If

        With SetData
            .LogInterval = CType(UdLogInterval.Value, Integer)
            ' A LoggingSelect of 0 becomes False and any nonzero value becomes True.
            .LoggingTimerFlag = CType(LoggingSelect, Boolean)
            .LoggingDateEnableFlag = ChkDateEnable.Checked
            .LoggingStartTime = DateTimePicker_StartTime.Value
            .LoggingEndTime = DateTimePicker_EndTime.Value
            .LoggingTime = UdLogTime.Value
            .LoggingEndSelect = LoggingEndSelect
        End With

        ' The settings are saved before the device is contacted, so they persist even if the
        ' device check or the communication fails.
        Reg_Save_Setup()

        ' If the device check fails, the method jumps straight to closing the device.
        If Comm_DeviceCheck() <> EnumCOMM_RESPONSE.COMM_RES_OK Then GoTo SkipSetting

        '時刻設定を行う

        If LoggingSelect = 1 Then
            If ChkDateEnable.Checked = True Then
                ' The start must be at least 60 seconds in the future. For example, now 10:00:00
                ' with start 10:00:30 gives 30 s and is rejected.
                If SetData.LoggingStartTime.Subtract(Now).TotalSeconds < 60 Then
                    DispMessage_Error_StartDateTime()
                    GoTo SkipSetting
                End If
            Else
                'HH:MM:SSのみの時
                If SetData.LoggingStartTime.TimeOfDay.TotalSeconds < 60 Then
                    DispMessage_Error_StartDateTime()
                    GoTo SkipSetting
                End If
            End If
        End If

        ' An OK response ends this loop. A timeout counts toward the limit of 3, and any other
        ' response is a communication error that ends the setting.
        Do
            ' Keeps the form responsive between attempts.
            Application.DoEvents()

            returndata = ""

            ret = Comm_WCL(returndata)

            If ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                ' This method never resets RetryCount, so timeouts in the clock loop count toward
                ' the limit of the logging loop.
                RetryCount += 1
                If RetryCount >= RETRY_MAX Then
                    DispMessage_Error_NoResponse()
                    GoTo SkipSetting
                End If
            ElseIf ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
                ' The status is the second character of the first comma-separated field, so a
                ' reply starting "X1,…" yields 1. A clock status error only shows a message. The
                ' loop still ends on OK and the logging command is still sent.
                devstatus = returndata.Split(","c)(0).Substring(1, 1)
                Select Case devstatus
                    Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_OK
                    Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_ERROR
                        DispMessage_Error_SetClock()
                End Select
            Else
                DispMessage_Error_CommIo()
                GoTo SkipSetting
            End If

        Loop Until ret = EnumCOMM_RESPONSE.COMM_RES_OK

        ' Sends the logging settings in SetData, with the same retry and error handling as the
        ' clock exchange.
        Do
            Application.DoEvents()

            returndata = ""

            ret = Comm_WLG(SetData, returndata)
            If ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                RetryCount += 1
                If RetryCount >= RETRY_MAX Then
                    DispMessage_Error_NoResponse()
                    GoTo SkipSetting
                End If
            ElseIf ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
                devstatus = returndata.Split(","c)(0).Substring(1, 1)
                Select Case devstatus
                    Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_OK
                        DispMessage_Finish_SetLogging()
                    Case EnumDEVICE_STATUS_CODE.DEVICE_STATUS_ERROR
                        DispMessage_Error_SetLogging()
                End Select
            Else
                DispMessage_Error_CommIo()
                GoTo SkipSetting
            End If
        Loop Until ret = EnumCOMM_RESPONSE.COMM_RES_OK


' Every path after the device check ends here, including the check's own failure, so the device is
' always closed.
SkipSetting:

        Usb_DeviceClose()

    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub

    Private Sub ChkDateEnable_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDateEnable.CheckedChanged
        DateTime_CustomFormat_Change(ChkDateEnable.Checked)
        LastSaveDateTime_Calc()
    End Sub

    ''' <summary>
    ''' In time-only mode the date part is masked with dashes, but the pickers still hold a full
    ''' date.
    ''' </summary>
    Private Sub DateTime_CustomFormat_Change(chk As Boolean)
        If chk Then
            DateTimePicker_StartTime.CustomFormat = "  yyyy/MM/dd HH:mm:ss"
            DateTimePicker_EndTime.CustomFormat = "  yyyy/MM/dd HH:mm:ss"
        Else
            DateTimePicker_StartTime.CustomFormat = "  ----/--/-- HH:mm:ss"
            DateTimePicker_EndTime.CustomFormat = "  ----/--/-- HH:mm:ss"
        End If
    End Sub

    Private Sub Check_BtnSet_Enable()
        If LogTime_OK Then
            Me.BtnSet.Enabled = True
        Else
            Me.BtnSet.Enabled = False
        End If
    End Sub

End Class
