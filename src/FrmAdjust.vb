' Samples CO and CO2 readings from a device, works out a CO offset against a standard gas
' concentration, sends the offset and the CO2 standard value to the device, and records the
' results. Sampling runs inside the Start/Stop click handler. A loop pumps Application.DoEvents,
' waits for a one-second timer flag and polls the device, so a second Start/Stop click, handled
' through DoEvents, is what ends it. The adjust buttons parse the last CO value shown in a label
' and send it through Set_CoCo2StdGas with a mode of 0, 1 or 2. Every result line is passed to
' both Result_Add and FileSave_Add, so the on-screen text and the saveable string carry the same
' lines.
Option Strict Off
Option Explicit On

Public Class FrmAdjust
    ''' <summary>
    ''' Shared single instance, handed out by DefInstance and rebuilt whenever it is missing or
    ''' disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As FrmAdjust
    ''' <summary>
    ''' True only while the DefInstance getter runs the constructor.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Dim myFormLoadFlag As Boolean

    '測定制御変数
    Dim mySampleTime As Integer
    Dim mySampleTimeoutFlag As Boolean
    ''' <summary>
    ''' Sampling state: NONE is idle, BUSY while the polling loop runs, STOP after a user stop click
    ''' and ERROR_STOP after a communication failure.
    ''' </summary>
    Dim mySampleStatus As EnumSampleStatus

    Dim myMeasureCount As Integer
    ''' <summary>
    ''' Raised by each timer tick and cleared by the sampling loop, which paces device polls to
    ''' about one per second; several ticks before a poll collapse into one because it is only a
    ''' flag.
    ''' </summary>
    Dim myMeasureFlag As Boolean

    ''' <summary>
    ''' Holds the comma-split fields of the last reply parsed by Get_CoCo2.
    ''' </summary>
    Dim splitdt() As String
    ''' <summary>
    ''' Accumulates the file text line by line, each line ending in CRLF, until BtnFileSave writes
    ''' it out.
    ''' </summary>
    Dim FileSaveData As String

    ''' <summary>
    ''' Returns the shared form, creating a new one on first use or after the previous one was
    ''' disposed.
    ''' </summary>
    Public Shared Property DefInstance() As FrmAdjust
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmAdjust()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As FrmAdjust)
            m_vb6FormDefInstance = Value
        End Set
    End Property

#Region "フォームロード"
    Private Sub FrmAdjust_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is filled before LastOperator is selected so that the selection can match an
        ' existing item.
        Make_OperatorName_List()
        '作業者名の選択
        CboOperatorName.SelectedItem = OperatorInfo.LastOperator

        myFormLoadFlag = True
        ' NONE makes the first Start/Stop click begin sampling.
        mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
    End Sub

    Private Sub FrmAdjust_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Both readings stay blank until the first successful poll.
        LblMeasureCo.Text = ""
        LblMeasureCo2.Text = ""
        Call MyDispMessage(EnumMSGID.MSGID_NO_SAMPLE)

        ' The up/down controls start from the stored standard gas values.
        UdCoStdGas.Value = SetData.CoStdGas
        UdCo2StdGas.Value = SetData.Co2StdGas

        ' The separate CO and CO2 adjust buttons appear only when the system password equals
        ' CAL_PASSWORD; the combined BtnAdjust is not affected.
        If SystemPassword = CAL_PASSWORD Then
            BtnCoAdjust.Visible = True
            BtnCo2Adjust.Visible = True
        Else
            BtnCoAdjust.Visible = False
            BtnCo2Adjust.Visible = False
        End If
    End Sub

#End Region
#Region "キープレス操作"
    Private Sub FrmAdjust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts like Tab, and Shift+Enter moves backwards because ProcessTabKey receives
        ' False.
        If e.KeyCode = Keys.Enter Then
            '次のコントロールへフォーカスを移す
            Me.ProcessTabKey(Not e.Shift)
            e.Handled = True
        End If
    End Sub
#End Region

#Region "COスパン初期化"
    Private Sub BtnCo_CoefsInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCo_CoefsInit.Click
        ' The groups and buttons are turned off because CoSpan_Init pumps DoEvents, which would
        ' otherwise let other clicks run in the middle of the device exchange.
        GrpSample.Enabled = False
        GrpCoefs.Enabled = False
        GrpInfo.Enabled = False

        BtnFileSave.Enabled = False
        BtnOK.Enabled = False
        BtnCancel.Enabled = False

        Call CoSpan_Init()

        GrpSample.Enabled = True
        GrpCoefs.Enabled = True
        GrpInfo.Enabled = True

        ' BtnCancel is not re-enabled here, so after a span initialisation the form can only be
        ' closed with OK.
        BtnFileSave.Enabled = True
        BtnOK.Enabled = True
    End Sub
#End Region

#Region "単一点測定開始停止"
    Private Sub BtnStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartStop.Click
        ' The one button both starts and stops sampling. While the status is BUSY, the first click
        ' is still inside OnePoint_ManualSamplingProc, and a second click reaches this handler
        ' through DoEvents and only flags STOP.
        Select Case mySampleStatus
            Case EnumSampleStatus.mcSAMPLE_NONE
                If OnePoint_ManualSamplingProc() = True Then
                    ' Button_Disable turned BtnCo_CoefsInit and BtnAdjust off and Button_Enable
                    ' does not restore them, so the adjust buttons come back only after a user
                    ' stop.
                    Select Case mySampleStatus
                        Case EnumSampleStatus.mcSAMPLE_STOP
                            LblMessage.Text = "サンプリングを停止しました。"
                            BtnCo_CoefsInit.Enabled = True

                            BtnAdjust.Enabled = True

                            BtnCoAdjust.Enabled = True
                            BtnCo2Adjust.Enabled = True
                    End Select

                    ' Back to NONE so the next click starts a fresh sampling run.
                    mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
                Else
                    ' After a failure the adjust buttons stay disabled until a later run ends with
                    ' a stop.
                    LblMessage.Text = "サンプリング中にエラーが発生しました。"
                    mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
                End If
            Case EnumSampleStatus.mcSAMPLE_BUSY
                Call OnePoint_SamplingStop()
            Case Else
                ' Any other leftover status is cleared without starting anything, so the following
                ' click starts sampling.
                mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
        End Select
    End Sub
#End Region

#Region "補正値計算(CO,CO2)"
    Private Sub BtnAdjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdjust.Click
        Dim str As String

        Dim Co As Single
        Dim CoAdjustValue As Single

        Dim Error_Cancel As Boolean

        GrpSample.Enabled = False
        GrpCoefs.Enabled = False
        GrpInfo.Enabled = False

        BtnFileSave.Enabled = False
        BtnOK.Enabled = False
        BtnCancel.Enabled = False

        ' The CO value is parsed from the label text formatted with CO_FORMAT, so the offset uses
        ' the displayed rounding rather than the raw reading.
        Co = CSng(LblMeasureCo.Text)

        ' A zero reading asks for confirmation; answering No skips the whole adjustment, and any
        ' other answer continues.
        If Co = 0 Then
            Error_Cancel = (DispMessage_Error_Co_AdjustValue() = MsgBoxResult.No)
        Else
            Error_Cancel = False
        End If

        If Error_Cancel = False Then
            ' Both standard values are stored and saved through Reg_Save_CoCo2StdGas before
            ' anything is sent, so they persist even if the device write fails.
            SetData.CoStdGas = UdCoStdGas.Value
            SetData.Co2StdGas = UdCo2StdGas.Value

            Reg_Save_CoCo2StdGas()

            ' Offset is standard minus measured, limited to ±9.999 with an info message. For
            ' example, standard 50.0 and reading 47.5 give 2.5, while standard 20 and reading 35
            ' give -15, which is sent as -9.999.
            CoAdjustValue = SetData.CoStdGas - Co
            If CoAdjustValue < -9.999 Then
                DispMessage_Info_CoAdjust_MinLimit()
                CoAdjustValue = -9.999
            End If
            If CoAdjustValue > 9.999 Then
                DispMessage_Info_CoAdjust_MaxLimit()
                CoAdjustValue = 9.999
            End If

            Result_Clear()
            FileSave_Clear()

            Result_Header()
            FileSave_Header()

            str = "CO補正時測定値：" & LblMeasureCo.Text
            Result_Add(str)
            FileSave_Add(str)
            str = "CO基準ガス濃度：" & SetData.CoStdGas.ToString(CO_FORMAT)
            Result_Add(str)
            FileSave_Add(str)
            ' The offset is always printed with three decimals, independent of CO_FORMAT.
            str = "CO補正値：" & CoAdjustValue.ToString("0.000")
            Result_Add(str)
            FileSave_Add(str)
            Result_Add("")
            FileSave_Add("")

            str = "CO2補正時測定値：" & LblMeasureCo2.Text
            Result_Add(str)
            FileSave_Add(str)
            str = "CO2基準ガス濃度：" & SetData.Co2StdGas.ToString
            Result_Add(str)
            FileSave_Add(str)
            Result_Add("")
            FileSave_Add("")

            ' Mode 0 sends the CO offset together with the CO2 standard. After a success BtnCancel
            ' stays disabled, so only OK closes the form; after a failure Cancel becomes
            ' available.
            If Set_CoCo2StdGas(0, CoAdjustValue, SetData.Co2StdGas) = 1 Then
                BtnCancel.Enabled = False
                str = "設定OK"
            Else
                BtnCancel.Enabled = True
                str = "設定NG"
            End If

            Result_Add(str)
            FileSave_Add(str)
            Result_Add("")
            FileSave_Add("")
        End If

        ' BtnCancel is left as chosen above, and it also stays disabled when the user declined at
        ' the zero-reading prompt.
        GrpSample.Enabled = True
        GrpCoefs.Enabled = True
        GrpInfo.Enabled = True

        BtnFileSave.Enabled = True
        BtnOK.Enabled = True
    End Sub
#End Region

#Region "補正値計算(CO)"
    ''' <summary>
    ''' Same flow as BtnAdjust_Click, but only the CO standard is taken from its control and saved.
    ''' It sends mode 1 with the stored CO2 standard, and no CO2 lines go into the result.
    ''' </summary>
    Private Sub BtnCoAdjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCoAdjust.Click
        Dim str As String

        Dim Co As Single
        Dim CoAdjustValue As Single

        Dim Error_Cancel As Boolean

        GrpSample.Enabled = False
        GrpCoefs.Enabled = False
        GrpInfo.Enabled = False

        BtnFileSave.Enabled = False
        BtnOK.Enabled = False
        BtnCancel.Enabled = False

        Co = CSng(LblMeasureCo.Text)

        If Co = 0 Then
            Error_Cancel = (DispMessage_Error_Co_AdjustValue() = MsgBoxResult.No)
        Else
            Error_Cancel = False
        End If

        If Error_Cancel = False Then
            SetData.CoStdGas = UdCoStdGas.Value

            Reg_Save_CoCo2StdGas()

            CoAdjustValue = SetData.CoStdGas - Co
            If CoAdjustValue < -9.999 Then
                DispMessage_Info_CoAdjust_MinLimit()
                CoAdjustValue = -9.999
            End If
            If CoAdjustValue > 9.999 Then
                DispMessage_Info_CoAdjust_MaxLimit()
                CoAdjustValue = 9.999
            End If

            Result_Clear()
            FileSave_Clear()

            Result_Header()
            FileSave_Header()

            str = "CO補正時測定値：" & LblMeasureCo.Text
            Result_Add(str)
            FileSave_Add(str)
            str = "CO基準ガス濃度：" & SetData.CoStdGas.ToString(CO_FORMAT)
            Result_Add(str)
            FileSave_Add(str)
            str = "CO補正値：" & CoAdjustValue.ToString("0.000")
            Result_Add(str)
            FileSave_Add(str)
            Result_Add("")
            FileSave_Add("")

            ' Mode 1 carries the CO offset; the CO2 argument is the value already stored in
            ' SetData.
            If Set_CoCo2StdGas(1, CoAdjustValue, SetData.Co2StdGas) = 1 Then
                BtnCancel.Enabled = False
                str = "設定OK"
            Else
                BtnCancel.Enabled = True
                str = "設定NG"
            End If

            Result_Add(str)
            FileSave_Add(str)
            Result_Add("")
            FileSave_Add("")
        End If

        GrpSample.Enabled = True
        GrpCoefs.Enabled = True
        GrpInfo.Enabled = True

        BtnFileSave.Enabled = True
        BtnOK.Enabled = True
    End Sub
#End Region

#Region "補正値計算(CO2)"
    ''' <summary>
    ''' Sends only the CO2 standard, as mode 2 with a zero CO offset, and needs no CO reading.
    ''' </summary>
    Private Sub BtnCo2Adjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCo2Adjust.Click
        Dim str As String

        GrpSample.Enabled = False
        GrpCoefs.Enabled = False
        GrpInfo.Enabled = False

        BtnFileSave.Enabled = False
        BtnOK.Enabled = False
        BtnCancel.Enabled = False

        SetData.Co2StdGas = UdCo2StdGas.Value

        Reg_Save_CoCo2StdGas()

        Result_Clear()
        FileSave_Clear()

        Result_Header()
        FileSave_Header()

        ' The CO2 reading is recorded for reference even though only the standard value is sent.
        str = "CO2補正時測定値：" & LblMeasureCo2.Text
        Result_Add(str)
        FileSave_Add(str)
        str = "CO2基準ガス濃度：" & SetData.Co2StdGas.ToString
        Result_Add(str)
        FileSave_Add(str)
        Result_Add("")
        FileSave_Add("")

        If Set_CoCo2StdGas(2, 0, SetData.Co2StdGas) = 1 Then
            BtnCancel.Enabled = False
            str = "設定OK"
        Else
            BtnCancel.Enabled = True
            str = "設定NG"
        End If

        Result_Add(str)
        FileSave_Add(str)
        Result_Add("")
        FileSave_Add("")

        GrpSample.Enabled = True
        GrpCoefs.Enabled = True
        GrpInfo.Enabled = True

        BtnFileSave.Enabled = True
        BtnOK.Enabled = True
    End Sub
#End Region

#Region "ファイル保存"
    Private Sub BtnFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFileSave.Click
        Dim InitFileName As String
        Dim FileResultDataSaveResult As Integer

        ' The suggested name carries the current local time down to the second, plus
        ' DATA_FILE_EXT.
        InitFileName = "AdjCoCo2_" & Now.ToString("yyyyMMddHHmmss") & DATA_FILE_EXT

        FileResultDataSaveResult = FileResult_DataSave(InitFileName)

        ' Each result code of FileResult_DataSave selects its own message.
        Select Case FileResultDataSaveResult
            Case 0
                DispMessage_Finish_AdjustData_FileSave()
            Case 1
                DispMessage_Error_FileSave()
            Case 2
                'キャンセル
                DispMessage_Cancel_FileSave()
        End Select
    End Sub
#End Region

#Region "画面終了処理"
    ''' <summary>
    ''' Saves the operator list and the current operator before closing; the Cancel path does not
    ''' save them.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        '作業者名更新
        Call Update_OperatorInfo()
        MyBase.Close()
    End Sub
#End Region
    ''' <summary>
    ''' Closes only when the user confirms with Yes.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Dim res As MsgBoxResult

        res = DispMessage_Query_AdjustCoCo2_Cancel()

        If res = MsgBoxResult.Yes Then
            MyBase.Close()
        End If
    End Sub

#Region "値取得(CO, CO2)"
    ''' <summary>
    ''' Queries the device with Comm_RMC and parses a comma-separated reply. Field 1 holds CO in
    ''' tenths, so "475" becomes 47.5, and the first four characters of field 2 give CO2, so "0412…"
    ''' becomes 412.
    ''' </summary>
    Private Function Get_CoCo2(ByRef co As Single, ByRef co2 As Integer) As Integer
        Dim ret As EnumCOMM_RESPONSE
        Dim str As String

        str = ""
        ret = Comm_RMC(str)

        If ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
            ' An OK response with an empty reply leaves co and co2 untouched, so the caller
            ' displays the previous values again.
            If str <> "" Then
                Dim OK_NG As Integer
                splitdt = str.Split(","c)

                OK_NG = CInt(splitdt(0).Substring(1, 1))            ' 基準ガス濃度設定OK/NG 1:OK 0:NG
                co = CSng(splitdt(1)) / 10                          ' CO値
                co2 = CInt(splitdt(2).Substring(0, 4))              ' CO2値
            End If
        End If

        ' The communication code is returned as an Integer, and callers compare it with
        ' EnumCOMM_RESPONSE values.
        Get_CoCo2 = ret
    End Function
#End Region

#Region "COスパン初期化"
    ''' <summary>
    ''' Sends the span initialisation command, shows the outcome in a dialog and closes the device.
    ''' </summary>
    Private Sub CoSpan_Init()
        Dim ret As EnumCOMM_RESPONSE
        Dim Result As Integer

        ' When the device check fails, the sub returns before any message is shown and without
        ' closing the device.
        If Comm_DeviceCheck() <> EnumCOMM_RESPONSE.COMM_RES_OK Then
            Result = 0
            Exit Sub
        End If

        RetryCount = 0
        Result = -1

        ' A timeout repeats the send, and the third ends the loop with Result 0. Any other
        ' response ends it at once.
        Do
            ' DoEvents between attempts keeps the window responsive during retries.
            Application.DoEvents()

            ret = Send_WCI()

            Select Case ret
                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                    RetryCount += 1
                    If RetryCount >= RETRY_MAX Then
                        Exit Do
                    End If
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    Result = 1
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                    Result = 0
                Case Else
                    Result = 0
            End Select
        Loop While ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT

        ' A loop left at the retry limit still holds TIMEOUT, and that case is reported as
        ' failure.
        If ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
            Result = 0
        End If

        Call DispMessage_Finish_CoSpan_Init(Result)

        Call Usb_DeviceClose()
    End Sub
#End Region

#Region "補正値送信(CO, CO2)"
    ''' <summary>
    ''' Returns 1 when the device accepted the values and 0 otherwise, including when the device
    ''' check fails; in that case no dialog is shown and the device is not closed.
    ''' </summary>
    Private Function Set_CoCo2StdGas(ByVal mode As Integer, ByVal co_Adj As Single, ByVal co2_std As Integer) As Integer
        Dim ret As EnumCOMM_RESPONSE
        Dim Result As Integer

        If Comm_DeviceCheck() <> EnumCOMM_RESPONSE.COMM_RES_OK Then
            Set_CoCo2StdGas = 0
            Exit Function
        End If

        RetryCount = 0
        Result = -1

        ' Same retry rule as CoSpan_Init: three timeouts stop the loop, and any other non-OK
        ' response stops it at once.
        Do
            ' DoEvents between attempts keeps the window responsive during retries.
            Application.DoEvents()

            ret = Send_CoCo2StdGas(mode, co_Adj, co2_std)

            Select Case ret
                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                    RetryCount += 1
                    If RetryCount >= RETRY_MAX Then
                        Exit Do
                    End If
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    Result = 1
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                    Result = 0
                    ' An EEPROM error also writes the CO2 error text to the label, and the final
                    ' status line below sets the label again anyway.
                    Call MyDispMessage(EnumMSGID.MSGID_ERROR_CAL_CO2)
                Case Else
                    Result = 0
            End Select
        Loop While ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT

        If ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
            Result = 0
        End If

        Call DispMessage_Finish_Co2StdGasSet(Result)

        ' The label is set from the final Result regardless of the dialog shown just before.
        Call MyDispMessage(If(Result = 1, EnumMSGID.MSGID_FINISH_CAL_CO2, EnumMSGID.MSGID_ERROR_CAL_CO2))

        Call Usb_DeviceClose()

        Set_CoCo2StdGas = Result
    End Function
#End Region

#Region "値送信(COスパン)"
    ''' <summary>
    ''' Sends the WCC command and, if that succeeds, waits up to COMM_DATASAVE_RESPONSE_TIMEOUT for
    ''' the device's reply.
    ''' </summary>
    Private Function Send_CoCo2StdGas(ByVal mode As Integer, ByVal co_adj As Single, ByVal co2stdgas As Integer) As EnumCOMM_RESPONSE
        Dim ret As EnumCOMM_RESPONSE

        ret = Send_WCC(mode, co_adj, co2stdgas)

        If ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
            Dim str As String

            str = ""

            '受信
            ret = GetReceiveData(str, COMM_DATASAVE_RESPONSE_TIMEOUT)

            If ret = EnumCOMM_RESPONSE.COMM_RES_OK Then
                ' A non-empty reply replaces the response code with the digit at index 1, so
                ' Set_CoCo2StdGas compares that digit against EnumCOMM_RESPONSE values; an empty
                ' reply keeps the OK code.
                If str <> "" Then
                    '基準ガス濃度設定OK/NG
                    ret = CInt(str.Substring(1, 1))
                End If
            End If
        End If

        Send_CoCo2StdGas = ret
    End Function
#End Region

#Region "測定タイマ"
    Private Sub Start_MeasureTimer()
        With TmrMeasure
            ' Disabling before setting the interval restarts the countdown, so the first tick
            ' comes one full second after start.
            .Enabled = False
            'インターバル
            .Interval = 1000
            .Enabled = True
        End With
    End Sub

    Private Sub Stop_MeasureTimer()
        TmrMeasure.Enabled = False
    End Sub

    Private Sub TmrMeasure_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrMeasure.Tick
        ' The tick only raises the flag; the device is polled by the sampling loop itself.
        myMeasureFlag = True
    End Sub
#End Region

#Region "ボタンイネーブル"
    ''' <summary>
    ''' BtnStartStop stays enabled so it can stop the run, and the separate CO and CO2 adjust
    ''' buttons are not touched here.
    ''' </summary>
    Private Sub Button_Disable()
        UdCoStdGas.Enabled = False
        UdCo2StdGas.Enabled = False

        GrpCoefs.Enabled = False

        BtnCo_CoefsInit.Enabled = False

        BtnAdjust.Enabled = False

        BtnFileSave.Enabled = False

        BtnOK.Enabled = False
        BtnCancel.Enabled = False
    End Sub

    ''' <summary>
    ''' Restores only the standard gas inputs, the coefficient group and Cancel. BtnCo_CoefsInit,
    ''' BtnAdjust, BtnFileSave and BtnOK stay off until other handlers turn them on.
    ''' </summary>
    Private Sub Button_Enable()
        UdCoStdGas.Enabled = True
        UdCo2StdGas.Enabled = True

        GrpCoefs.Enabled = True

        BtnCancel.Enabled = True
    End Sub
#End Region

#Region "作業者名リスト作成"
    Private Sub Make_OperatorName_List()
        Dim OpeName As String

        ' Called once on load, adding every stored name in stored order.
        For Each OpeName In OperatorInfo.OperatorNames
            CboOperatorName.Items.Add(OpeName)
        Next
    End Sub
#End Region

#Region "作業者名更新"
    Private Sub Update_OperatorInfo()
        Dim Index As Integer

        With OperatorInfo
            ' The stored name list is rebuilt only when the combo has items, and blank entries are
            ' dropped; with an empty combo the old list is kept.
            If CboOperatorName.Items.Count > 0 Then
                .OperatorNames = New Collection
                For Index = 0 To CboOperatorName.Items.Count - 1
                    If Trim(CboOperatorName.Items.Item(Index).ToString) <> "" Then
                        .OperatorNames.Add(CboOperatorName.Items.Item(Index))
                    End If
                Next
            End If

            ' Taken from the typed text, which OperatorName_Add has usually added to the list
            ' already.
            .LastOperator = CboOperatorName.Text

            Call Reg_Save_OperatorInfo()
        End With
    End Sub
#End Region

#Region "単一点測定処理"
    ''' <summary>
    ''' Returns False when the device check fails or communication fails, and True when sampling
    ''' ends with a user stop. It blocks the caller until the loop finishes.
    ''' </summary>
    Private Function OnePoint_ManualSamplingProc() As Boolean
        Dim RetBool As Boolean
        Dim ret As EnumCOMM_RESPONSE

        Dim co As Single
        Dim co2 As Integer

        RetBool = True

        Call Button_Disable()

        BtnStartStop.Text = STR_STOP_BTN

        ' On a failed check no sampling happens, but the buttons are still restored and the device
        ' is still closed below.
        If Comm_DeviceCheck() <> EnumCOMM_RESPONSE.COMM_RES_OK Then
            RetBool = False
        Else
            mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY

            Call MyDispMessage(EnumMSGID.MSGID_EXEC_SAMPLE)

            myMeasureCount = 0

            mySampleTime = 0
            myMeasureFlag = False

            mySampleTimeoutFlag = False

            Call Start_MeasureTimer()

            Do
                ' This busy wait is where the stop click gets handled. A stop during the wait
                ' still lets the next tick trigger one more poll before the outer loop sees STOP.
                Do While myMeasureFlag = False
                    Application.DoEvents()
                Loop

                myMeasureFlag = False

                ' The retry count restarts for each tick, so timeouts never accumulate across
                ' polls.
                RetryCount = 0

                ' Timeouts are retried at once up to RETRY_MAX; any other error marks ERROR_STOP
                ' immediately.
                Do
                    Application.DoEvents()

                    ret = Get_CoCo2(co, co2)
                    If ret <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                        If ret = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                            RetryCount += 1
                            If RetryCount >= RETRY_MAX Then
                                Exit Do
                            End If
                        Else
                            mySampleStatus = EnumSampleStatus.mcSAMPLE_ERROR_STOP
                            Exit Do
                        End If
                    Else
                        ' BtnAdjust_Click later parses this formatted text back into a number.
                        LblMeasureCo.Text = co.ToString(CO_FORMAT)
                        LblMeasureCo2.Text = co2.ToString
                    End If
                Loop While ret <> EnumCOMM_RESPONSE.COMM_RES_OK

                ' Leaving at the retry limit keeps the status BUSY, so it has to be turned into an
                ' error stop here.
                If ret <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                    mySampleStatus = EnumSampleStatus.mcSAMPLE_ERROR_STOP
                End If
            Loop While mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY

            Call Stop_MeasureTimer()

            Select Case mySampleStatus
                Case EnumSampleStatus.mcSAMPLE_STOP
                    Call DispMessage_Stop_Sample()

                    ' MSGID_STOP_SAMPLE has no text in MyDispMessage; the stop message comes from
                    ' BtnStartStop_Click instead.
                    Call MyDispMessage(EnumMSGID.MSGID_STOP_SAMPLE)
                Case EnumSampleStatus.mcSAMPLE_ERROR_STOP
                    RetryCount = 0
                    RetBool = False
                Case Else
                    mySampleStatus = EnumSampleStatus.mcSAMPLE_FINISH

                    Call MyDispMessage(EnumMSGID.MSGID_FINISH_SAMPLE)
            End Select
        End If

        If RetBool = False Then
            Call MyDispMessage(EnumMSGID.MSGID_ERROR_COMM)
        End If

        Call Button_Enable()

        BtnStartStop.Text = STR_START_BTN

        ' Runs on every path, including the failed device check.
        Call Usb_DeviceClose()

        OnePoint_ManualSamplingProc = RetBool
    End Function
#End Region

#Region "単一点停止処理"
    ''' <summary>
    ''' Runs from the nested Start/Stop click and does nothing except flip the status that the
    ''' running loop checks.
    ''' </summary>
    Private Sub OnePoint_SamplingStop()
        mySampleStatus = EnumSampleStatus.mcSAMPLE_STOP
    End Sub
#End Region

#Region "結果表示"
    ''' <summary>
    ''' Maps message IDs to the MSG_ constants in LblMessage; the last five IDs leave the current
    ''' text unchanged.
    ''' </summary>
    Private Sub MyDispMessage(ByVal MsgId As EnumMSGID)
        Select Case MsgId
            Case EnumMSGID.MSGID_BLANK
                LblMessage.Text = MSG_BLANK
            Case EnumMSGID.MSGID_NO_SAMPLE
                LblMessage.Text = MSG_NO_SAMPLE
            Case EnumMSGID.MSGID_EXEC_SAMPLE
                LblMessage.Text = MSG_EXEC_SAMPLE
            Case EnumMSGID.MSGID_FINISH_SAMPLE
                LblMessage.Text = MSG_FINISH_SAMPLE
            Case EnumMSGID.MSGID_FINISH_CAL_CO2
                LblMessage.Text = MSG_FINISH_CAL_CO2
            Case EnumMSGID.MSGID_ERROR_COMM
                LblMessage.Text = MSG_ERROR_COMM
            Case EnumMSGID.MSGID_ERROR_CAL_CO2
                LblMessage.Text = MSG_ERROR_CAL_CO2
            Case EnumMSGID.MSGID_NO_FINISH_POINT
            Case EnumMSGID.MSGID_STOP_SAMPLE
            Case EnumMSGID.MSGID_FINISH_CAL_COEFS
            Case EnumMSGID.MSGID_FINISH_TEMP_COEFS
            Case EnumMSGID.MSGID_FINISH_HUMI_COEFS
        End Select
    End Sub
#End Region

#Region "作業者名 KeyDown"
    Private Sub CboOperatorName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboOperatorName.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call OperatorName_Add(CboOperatorName.Text)
        End If
    End Sub

    ''' <summary>
    ''' Losing focus also commits the typed name, so a name typed without pressing Enter is still
    ''' added.
    ''' </summary>
    Private Sub CboOperatorName_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CboOperatorName.Validating
        Call OperatorName_Add(CboOperatorName.Text)
    End Sub
#End Region

#Region "作業者名追加"
    ''' <summary>
    ''' Trims the name and adds it only if no equal item exists. An empty entry is added as a blank
    ''' item, which Update_OperatorInfo skips when saving.
    ''' </summary>
    Private Sub OperatorName_Add(ByVal Name As String)
        With CboOperatorName
            .Text = Trim(Name)
            '入力した名前が同一かチェック
            If .Items.IndexOf(.Text) = -1 Then
                '同一名がない場合追加
                .Items.Add(.Text)
                .SelectedItem = .Text
            Else
                .SelectedItem = .Text
            End If
        End With
    End Sub
#End Region

#Region "結果リストボックス初期化"
    ''' <summary>
    ''' Refresh repaints right away, because these calls run inside long handlers that could delay
    ''' painting.
    ''' </summary>
    Private Sub Result_Clear()
        TxtCoefs.Text = ""
        TxtCoefs.Refresh()
    End Sub
#End Region

#Region "結果リストボックスデータ追加"
    ''' <summary>
    ''' The header shows the picker's date text, the selected operator (empty when none is selected)
    ''' and the memo.
    ''' </summary>
    Private Sub Result_Header()
        Result_Clear()

        Result_Add("補正日," & DateTimePicker.Text)
        Result_Add("作業者名," & CboOperatorName.SelectedItem)
        Result_Add("備考," & TxtMemo.Text)
        Result_Add("")
    End Sub
#End Region

#Region "結果リストボックスデータ追加"
    Private Sub Result_Add(ByVal str As String)
        TxtCoefs.Text = TxtCoefs.Text & (str) & vbCrLf
        TxtCoefs.Refresh()
    End Sub
#End Region

#Region "結果リストボックスデータ挿入"
    ''' <summary>
    ''' Puts a line at the top of the display only; it is used for the file name, which never goes
    ''' into FileSaveData.
    ''' </summary>
    Private Sub Result_Insert(ByVal str As String)
        TxtCoefs.Text = str & vbCrLf & TxtCoefs.Text
        TxtCoefs.Refresh()
    End Sub
#End Region

#Region "ファイル保存文字列初期化"
    Private Sub FileSave_Clear()
        FileSaveData = ""
    End Sub
#End Region

#Region "ファイル保存文字列ヘッダー作成"
    Private Sub FileSave_Header()
        FileSave_Clear()

        FileSave_Add("補正日," & DateTimePicker.Text)
        FileSave_Add("作業者名," & CboOperatorName.SelectedItem)
        ' The memo is wrapped in double quotes so that commas inside it stay within one CSV field.
        FileSave_Add("備考,""" & TxtMemo.Text & """")
        FileSave_Add("")
    End Sub
#End Region

#Region "ファイル保存文字列データ書き込み"
    Private Sub FileSave_Add(ByVal str As String)
        FileSaveData = FileSaveData & (str) & vbCrLf
    End Sub
#End Region

#Region "結果を保存する"
    ''' <summary>
    ''' Returns 0 when saved, 1 when the write throws, and 2 on Cancel.
    ''' </summary>
    Private Function FileResult_DataSave(ByVal InitFileName As String) As Integer
        Dim ret As Integer
        Dim filename As String

        Dim tmpfilename As String
        Dim tmpfilenames() As String
        Dim fileno As Integer
        Dim idx As Integer

        With DlgFileSave
            .AddExtension = True
            .Filter = "csvﾌｧｲﾙ(*.csv)|*.csv|ﾃｷｽﾄﾌｧｲﾙ(*.txt)|*.txt|全てのﾌｧｲﾙ(*.*)|*.*"
            .FilterIndex = 0
            ' The dialog opens in the folder of the last successful save.
            .InitialDirectory = DataSaveFolder
            .FileName = InitFileName
            .Title = "保存先ファイルを指定して下さい"

            Select Case .ShowDialog()
                Case Windows.Forms.DialogResult.OK
                    tmpfilename = .FileName

                    ' The file name is the last backslash-separated part of the chosen path.
                    tmpfilenames = tmpfilename.Split("\"c)

                    filename = tmpfilenames(tmpfilenames.GetUpperBound(0))

                    ' The file name line is shown before the write, so it appears even when
                    ' writing fails.
                    Result_Insert("ﾌｧｲﾙ名," & filename)

                    Try
                        'ファイルオープン
                        fileno = FreeFile()
                        ' Output mode replaces any existing file, and PrintLine adds one more line
                        ' break after the data, which already ends with CRLF.
                        FileOpen(fileno, tmpfilename, OpenMode.Output)
                        PrintLine(fileno, FileSaveData)
                        FileClose(fileno)

                        ' Rebuilds the folder from every part but the last, for example
                        ' "C:\Data\a.csv" becomes "C:\Data\". This happens only after a successful
                        ' write.
                        DataSaveFolder = ""
                        For idx = 0 To tmpfilenames.GetUpperBound(0) - 1
                            DataSaveFolder &= tmpfilenames(idx) & "\"
                        Next
                        Reg_Save_DataSaveFolder()

                        ret = 0
                    Catch ex As Exception
                        ' The file handle is closed on a failed write before 1 is returned.
                        FileClose(fileno)
                        ret = 1
                    End Try
                Case Windows.Forms.DialogResult.Cancel
                    ret = 2
            End Select
        End With

        FileResult_DataSave = ret
    End Function
#End Region
End Class
