''' <summary>
''' Runs a multi-point temperature calibration dialog: for each active point the operator enters a
''' reference temperature, then either samples the device for a set number of seconds or types a
''' reading in, and the form fits piecewise-linear correction coefficients that can be written to
''' the device. The line-type combo sets how many points are active (selected index plus two), and
''' every per-row handler gets its point number from the suffix after the underscore in the
''' control's name. Sampling runs inside the Start/Stop button's click handler as a DoEvents loop
''' driven by two timers, so a second click on the same button re-enters the handler and stops the
''' run through the shared status field. Calculation needs every active point's finished flag set,
''' builds the same report for the on-screen box and for the save file, and only then enables
''' saving, writing and OK. One shared instance is created on demand and created again after
''' disposal.
''' </summary>
Public Class FrmCal_Temp

    ''' <summary>
    ''' Shared instance handed out by DefInstance; it is replaced whenever the previous one has been
    ''' disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As FrmCal_Temp
    ''' <summary>
    ''' Raised only while DefInstance is constructing a new form, then lowered again.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As FrmCal_Temp
        Get
            ' Creates a new form when none exists or the held one has been disposed; otherwise
            ' every access returns the same instance.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmCal_Temp()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As FrmCal_Temp)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Gates CboLineType_SelectedIndexChanged. It is set in Load before the saved line type is
    ''' selected, so that selection already runs the handler.
    ''' </summary>
    Private myFormLoadFlag As Boolean
    ''' <summary>
    ''' Becomes True when the measured-temperature title is clicked and is never cleared in this
    ''' form; while True, active temperature boxes stay editable after line-type changes.
    ''' </summary>
    Private Temp_EditEnable As Boolean

    ''' <summary>
    ''' Raw readings of the current sampling run, stored from index 1; BtnStartStop_Click resizes it
    ''' for each run.
    ''' </summary>
    Private myTemp() As Single
    ''' <summary>
    ''' Seconds elapsed in the current run, advanced by TmrSampleInterval.
    ''' </summary>
    Private mySampleTime As Integer
    Private mySampleTime_Limit As Integer
    Private mySampleTimeoutFlag As Boolean
    ''' <summary>
    ''' Shared between the sampling loop and re-entrant clicks: NONE when idle, BUSY while sampling,
    ''' STOP after a Stop click, ERROR_STOP after a communication failure, FINISH after a completed
    ''' average.
    ''' </summary>
    Private mySampleStatus As EnumSampleStatus

    ''' <summary>
    ''' Per-point finished flags, index 1 up; set by a completed run or a numeric manual entry, and
    ''' BtnCal_Click requires them for all active points.
    ''' </summary>
    Private mySampleFinishFlag(MAX_POINT_TEMP) As Boolean
    Private TotalSampleFinishFlag As Boolean

    ''' <summary>
    ''' Number of readings stored in myTemp during this run; the average divides by it.
    ''' </summary>
    Private myMeasureCount As Integer
    Private myMeasureCount_Limit As Integer
    ''' <summary>
    ''' Set every 500 ms by TmrMeasure; the sampling loop waits for it and clears it before each
    ''' reading.
    ''' </summary>
    Private myMeasureFlag As Boolean

    ''' <summary>
    ''' True once Temp_CoefsReset has opened the device with Comm_OCT(1); BtnCancel_Click then sends
    ''' Comm_OCT(2) before closing, and Set_TempCoefs clears it.
    ''' </summary>
    Private myCalTempFlag As Boolean

    ''' <summary>
    ''' True after a successful coefficient reset. Together with myCoefsResetMaskFlag, which is set
    ''' when the user declines the reset, it stops the reset question from being asked again until
    ''' BtnNewSample_Click clears both.
    ''' </summary>
    Private myCoefsResetFlag As Boolean
    Private myCoefsResetMaskFlag As Boolean

    ''' <summary>
    ''' Scratch array for splitting control names and device replies; several handlers share it, so
    ''' its contents hold only right after a Split.
    ''' </summary>
    Private splitdt() As String

    ''' <summary>
    ''' Reference and averaged measured temperature per point, index 1 up; BtnCal_Click reloads both
    ''' from the text boxes before fitting.
    ''' </summary>
    Private Temp_Std(MAX_POINT_TEMP) As Single
    Private Temp_Ave(MAX_POINT_TEMP) As Single
    ''' <summary>
    ''' Segment coefficients, indices 1 to 5 used. Segment i maps measured values between points i
    ''' and i+1 onto reference values, and Comm_WTC sends the whole array.
    ''' </summary>
    Dim TempCoefs(5) As TempCoefs_t

    ''' <summary>
    ''' Report text for the save file, built line by line with CRLF endings.
    ''' </summary>
    Private FileSaveData As String


    ' 測定ポイントラベルの配列 (Index 1～)
    Dim LblPointNo() As Label

    ' 基準値入力テキストボックスの配列 (Index 1～)
    Dim TxtStdTemp() As TextBox

    ' 温度テキストボックスの配列 (Index 1～)
    Dim TxtTemp() As TextBox

    ' 開始・停止ボタンの配列 (Index 1～)
    Dim BtnStartStop() As Button

    Private Sub FrmCal_Temp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ii As Integer
        Dim jj As Integer

        ' Lbl用
        Dim lbl_point_no_size As New Size(47, 19)
        Dim lbl_std_temp_size As New Size(72, 19)
        Dim btn_startstop_size As New Size(60, 19)

        Dim uplimit As Integer
        Dim ylimit As Integer
        'Frm, Pnlのサイズはデザイン時に予め決定

        Call Make_cboLineType_List()

        ' Must be set before SelectedIndex is assigned below, because that assignment raises
        ' SelectedIndexChanged, which enables the active rows and saves the line type.
        myFormLoadFlag = True


        mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE


        myCalTempFlag = False
        Temp_EditEnable = False


        Call Clear_SampleFinishFlag()

        Call MakeOperator()

        ' 配列の初期化 (Index は 1～)
        ReDim LblPointNo(MAX_POINT_TEMP)
        ' Element 0 of each array stays Nothing. Rows are numbered from 1 so the index matches the
        ' suffix in each control's name.
        ReDim TxtStdTemp(MAX_POINT_TEMP)
        ReDim TxtTemp(MAX_POINT_TEMP)
        ReDim BtnStartStop(MAX_POINT_TEMP)

        ' Rows are stacked 19 pixels apart from the panel top; row 3 sits at y = 0 + 19 * 2 = 38.
        uplimit = 0
        ylimit = 19
        ' PnlSample にコントロールを追加する前に一時停止を行うとパフォーマンスが向上します
        Me.SuspendLayout()

        For ii = 1 To MAX_POINT_TEMP
            ' ポイントNo.ラベルの作成と設定
            LblPointNo(ii) = New Label()
            ' Every handler parses the suffix after the single underscore back into the point
            ' number, so names must keep this form.
            LblPointNo(ii).Name = "lblPointNo_" & CStr(ii)
            ' 必要に応じた追加設定 (Sizeなど)
            LblPointNo(ii).Location = New Point(0, uplimit + ylimit * (ii - 1))
            LblPointNo(ii).Size = lbl_point_no_size
            LblPointNo(ii).BorderStyle = BorderStyle.Fixed3D
            LblPointNo(ii).Text = CStr(ii)
            LblPointNo(ii).TextAlign = ContentAlignment.MiddleCenter

            ' 基準値入力 TextBox の作成と設定
            TxtStdTemp(ii) = New TextBox()
            TxtStdTemp(ii).Location = New Point(47, uplimit + ylimit * (ii - 1))
            TxtStdTemp(ii).Name = "TxtStdTemp_" & CStr(ii)
            TxtStdTemp(ii).Size = lbl_std_temp_size
            TxtStdTemp(ii).BorderStyle = BorderStyle.Fixed3D
            ' Reference boxes take tab indices 1 to MAX_POINT_TEMP and temperature boxes follow at
            ' ii + MAX_POINT_TEMP, so Tab walks all references before any measured value.
            TxtStdTemp(ii).TabIndex = ii
            TxtStdTemp(ii).Text = ""
            TxtStdTemp(ii).TextAlign = HorizontalAlignment.Right
            ' Enabled は初期状態では True (コード設定も可能)

            AddHandler TxtStdTemp(ii).Validating, AddressOf TxtStdTemp_Validating
            AddHandler TxtStdTemp(ii).Validated, AddressOf TxtStdTemp_Validated


            ' 温度 TextBox の作成と設定
            TxtTemp(ii) = New TextBox()
            TxtTemp(ii).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            TxtTemp(ii).Name = "TxtTemp_" & CStr(ii)
            ' Columns: label at x 0, reference box at 47, temperature box at 47 + 72 = 119, button
            ' at 200.
            TxtTemp(ii).Location = New Point(47 + 72, uplimit + ylimit * (ii - 1))
            TxtTemp(ii).Size = lbl_std_temp_size
            TxtTemp(ii).BorderStyle = BorderStyle.Fixed3D
            TxtTemp(ii).TabIndex = ii + MAX_POINT_TEMP
            TxtTemp(ii).MaxLength = 10
            TxtTemp(ii).Text = ""
            TxtTemp(ii).TextAlign = HorizontalAlignment.Right
            ' Enabled は初期状態では True
            ' ReadOnly は初期状態では False (コード設定も可能)

            AddHandler TxtTemp(ii).Validating, AddressOf TxtTemp_Validating
            AddHandler TxtTemp(ii).Validated, AddressOf TxtTemp_Validated

            ' 開始・停止 Button の作成と設定
            BtnStartStop(ii) = New Button()
            BtnStartStop(ii).Name = "BtnStartStop_" & CStr(ii)
            BtnStartStop(ii).Location = New Point(200, uplimit + ylimit * (ii - 1))
            BtnStartStop(ii).Size = btn_startstop_size
            BtnStartStop(ii).Text = STR_START_BTN
            BtnStartStop(ii).TextAlign = ContentAlignment.MiddleCenter

            ' ハンドラを追加
            AddHandler BtnStartStop(ii).Click, AddressOf Me.BtnStartStop_Click

        Next ii
        ' The controls go into PnlSample in four batches, one per kind, while layout is suspended.
        PnlSample.Controls.AddRange(LblPointNo)
        PnlSample.Controls.AddRange(TxtStdTemp)
        PnlSample.Controls.AddRange(TxtTemp)
        PnlSample.Controls.AddRange(BtnStartStop)

        Me.ResumeLayout() ' 一時停止を解除し、レイアウト処理を再開

        ' Temperature boxes start read-only; only LblMeasureTempTitle_Click unlocks them for
        ' manual entry.
        For ii = 1 To MAX_POINT_TEMP
            TxtTemp(ii).Text = ""
            TxtTemp(ii).ReadOnly = True
        Next ii


        Call MyDispMessage(EnumMSGID.MSGID_NO_SAMPLE)

        ' データ用
        CboLineType.SelectedIndex = SetData.Temp_LineType
        UdSampleTime.Value = CDec(SetData.Temp_SampleTime)

        ' Example: line type 2 gives 4 points, so references 1 to 4 are filled from
        ' SetData.StdTemp and rows 5 up are blanked.
        ii = CboLineType.SelectedIndex + 2
        For jj = 1 To ii
            TxtStdTemp(jj).Text = SetData.StdTemp(jj).ToString(TEMP_FORMAT)
        Next

        For jj = ii + 1 To MAX_POINT_TEMP
            TxtStdTemp(jj).Text = ""
        Next


    End Sub


    Private Sub FrmCal_Temp_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        '// テキストボックスでも Enter に Tabキーと同じ機能を持たせる
        If e.KeyCode = Keys.Enter Then


            ' Enter moves focus forward and Shift+Enter moves it backward; Handled keeps the key
            ' from reaching the focused control.
            Me.ProcessTabKey(Not e.Shift)
            e.Handled = True   '// イベントの処理を行 う前に実行
        End If
    End Sub


    Private Sub TxtStdTemp_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim tbx As TextBox = CType(sender, TextBox)

        ' TextBox の名前 (例: "TxtStdTemp_1") からポイント番号を取得
        splitdt = tbx.Name.Split("_"c)
        ' "TxtStdTemp_3".Split gives {"TxtStdTemp", "3"}, so element 1 is the point number.
        Dim pointIndex As Integer = CInt(splitdt(1))

        ' A numeric entry is stored at once. An empty box passes without changing Temp_Std, and
        ' any other text keeps focus in the box.
        If IsNumeric(tbx.Text) Then
            ' 入力値が数値の場合: 基準温度配列に値を格納
            ' Single 型に変換して格納
            Temp_Std(pointIndex) = CSng(tbx.Text)
        Else
            ' 入力値が数値でない場合:
            ' 空文字でもない無効な入力であれば、フォーカス移動をキャンセル
            If tbx.Text <> "" Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reformats the box from the stored value with TEMP_FORMAT, so an emptied box is refilled with
    ''' the previous reference, or with a formatted 0 if none was ever stored.
    ''' </summary>
    Private Sub TxtStdTemp_Validated(sender As Object, e As EventArgs)
        Dim tbx As TextBox = CType(sender, TextBox)

        ' TextBox の名前からポイント番号を取得
        splitdt = tbx.Name.Split("_"c)
        Dim pointIndex As Integer = CInt(splitdt(1))

        ' Validating でセットされたか、検証をパスした値を Text プロパティに設定(整形)
        TxtStdTemp(pointIndex).Text = Temp_Std(pointIndex).ToString(TEMP_FORMAT)
    End Sub


    Private Sub TxtTemp_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim tbx As TextBox = CType(sender, TextBox)

        ' TextBox の名前 (例: "TxtTemp_1") からポイント番号を取得
        splitdt = tbx.Name.Split("_"c)
        Dim pointIndex As Integer = CInt(splitdt(1))

        If IsNumeric(tbx.Text) Then
            ' 入力値が数値の場合: 平均温度配列に値を格納し、サンプリング完了フラグをセット
            ' Single 型に変換して格納
            Temp_Ave(pointIndex) = CSng(tbx.Text)
            ' A numeric manual entry counts as a finished sample for the calculation check, the
            ' same as a completed run.
            mySampleFinishFlag(pointIndex) = True
        Else
            ' 入力値が数値でない場合:
            mySampleFinishFlag(pointIndex) = False ' 無効な入力の場合はサンプリング未完了とする
            ' 空文字でもない無効な入力であれば、フォーカス移動をキャンセル
            If tbx.Text <> "" Then
                e.Cancel = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Always rewrites the box from Temp_Ave, so after an empty entry the box shows the last stored
    ''' average while the finished flag stays False.
    ''' </summary>
    Private Sub TxtTemp_Validated(sender As Object, e As EventArgs)
        Dim tbx As TextBox = CType(sender, TextBox)

        ' TextBox の名前からポイント番号を取得
        splitdt = tbx.Name.Split("_"c)
        Dim pointIndex As Integer = CInt(splitdt(1))

        ' Validating でセットされた値を Text プロパティに設定
        TxtTemp(pointIndex).Text = Temp_Ave(pointIndex).ToString(TEMP_FORMAT)
    End Sub


    ''' <summary>
    ''' Clicking the title switches measured temperatures to manual entry, and the mode persists
    ''' through later line-type changes.
    ''' </summary>
    Private Sub LblMeasureTempTitle_Click(sender As Object, e As EventArgs) Handles LblMeasureTempTitle.Click

        Dim ii As Integer
        Dim jj As Integer

        ' クリックで温度補正手動設定

        Temp_EditEnable = True

        ' Only active rows become editable tab stops; the rest are locked to match the line type.
        jj = CboLineType.SelectedIndex + 2
        For ii = 1 To jj
            TxtTemp(ii).ReadOnly = False
            TxtTemp(ii).TabStop = True    ' Tabキーのフォーカス移動可能
        Next

        For ii = jj + 1 To MAX_POINT_TEMP
            TxtTemp(ii).ReadOnly = True
            TxtTemp(ii).TabStop = False     ' Tabキーのフォーカス移動不可
        Next

    End Sub


    Private Sub CboLineType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboLineType.SelectedIndexChanged

        Dim ii As Integer
        Dim jj As Integer

        If myFormLoadFlag Then


            ' The new line type goes to SetData and the registry at once, before the rows are
            ' updated.
            SetData.Temp_LineType = CboLineType.SelectedIndex

            Reg_Save_Temp_LineType()

            ' Point count is index + 2: index 0 has 2 points and index 4 has 6.
            jj = SetData.Temp_LineType + 2

            For ii = 1 To jj
                LblPointNo(ii).Enabled = True
                TxtStdTemp(ii).Enabled = True
                TxtStdTemp(ii).TabStop = True
                TxtTemp(ii).Enabled = True
                If Temp_EditEnable Then
                    TxtTemp(ii).ReadOnly = False
                    TxtTemp(ii).TabStop = True    ' Tabキーのフォーカス移動可能
                Else
                    TxtTemp(ii).ReadOnly = True
                    TxtTemp(ii).TabStop = False     ' Tabキーのフォーカス移動不可
                End If
                BtnStartStop(ii).Enabled = True
            Next ii

            ' Rows beyond the active count lose their finished flag and reading, so going back to
            ' a larger line type means sampling those points again.
            For ii = jj + 1 To MAX_POINT_TEMP
                LblPointNo(ii).BackColor = System.Drawing.SystemColors.Control
                LblPointNo(ii).Enabled = False
                TxtStdTemp(ii).Enabled = False
                TxtTemp(ii).Enabled = False
                TxtTemp(ii).ReadOnly = True             ' Temp手動設定の場合以外の温度入力に意味なしとしている
                TxtTemp(ii).TabStop = False     ' Tabキーのフォーカス移動不可
                BtnStartStop(ii).Enabled = False
                mySampleFinishFlag(ii) = False
                TxtTemp(ii).Text = ""
            Next ii

            ' The reference values are saved on every line-type change.
            Reg_Save_StdTemp()
        End If


    End Sub

    Private Sub UdSampleTime_ValueChanged(sender As Object, e As EventArgs) Handles UdSampleTime.ValueChanged

    End Sub

    ''' <summary>
    ''' The sample time in seconds is stored as an integer and saved only when the spinner
    ''' validates, not on every value change.
    ''' </summary>
    Private Sub UdSampleTime_Validated(sender As Object, e As EventArgs) Handles UdSampleTime.Validated
        ' サンプル時間更新
        SetData.Temp_SampleTime = CInt(UdSampleTime.Value)
        Reg_Save_TempSampleTime()
    End Sub

    ''' <summary>
    ''' Runs a whole sampling run for one point inside this click handler. Because the run pumps
    ''' messages, a click on the same button during the run comes back in here with status BUSY and
    ''' only requests a stop.
    ''' </summary>
    Private Sub BtnStartStop_Click(sender As Object, e As EventArgs)

        ' セットしてから押す
        ' キャリブレーション時間をユーザーが明示的に選択出来る

        Dim btn As Button = CType(sender, Button)

        ' Button の名前 (例: "BtnStartStop_1") からポイント番号を取得
        splitdt = btn.Name.Split("_"c)
        ' The point number comes from the button name suffix; "BtnStartStop_2" gives 2.
        Dim loopno As Integer = CInt(splitdt(1))

        Select Case mySampleStatus
            Case EnumSampleStatus.mcSAMPLE_NONE
                ' 新規サンプリング

                If myCoefsResetFlag = False And myCoefsResetMaskFlag = False Then
                    ' The question is asked until the user either resets or declines;
                    ' BtnNewSample_Click asks it again by clearing both flags.
                    Select Case DispMessage_Query_TempCoefsReset_NoExecute()

                        Case MsgBoxResult.Cancel
                            Exit Sub

                        ' After a reset attempt the click ends without sampling, whether or not
                        ' the reset succeeded, and the operator presses Start again.
                        Case MsgBoxResult.Yes
                            myCoefsResetFlag = Temp_CoefsReset()
                            If myCoefsResetFlag = False Then
                                Exit Sub
                            Else
                                BtnCoefsReset.Enabled = False
                                Exit Sub
                            End If

                        Case MsgBoxResult.No
                            myCoefsResetMaskFlag = True
                    End Select
                End If

                ' A point that already has a result asks for confirmation before its reading is
                ' discarded.
                If mySampleFinishFlag(loopno) Then
                    If DispMessage_Query_ReSampling() = MsgBoxResult.No Then Exit Sub
                End If

                mySampleFinishFlag(loopno) = False
                LblPointNo(loopno).BackColor = System.Drawing.SystemColors.Control

                myMeasureCount_Limit = SetData.Temp_SampleTime * 2 + 1  ' initial と連続測定で2回実施なので+1

                ' ReDim gives indices 0 to the limit and readings fill from 1. A 10 s sample time
                ' gives 0 to 21, for about 20 readings at 500 ms.
                ReDim myTemp(myMeasureCount_Limit)

                mySampleTime_Limit = SetData.Temp_SampleTime
                ' The outcome is read from mySampleStatus afterwards. STOP marks the point
                ' unfinished and FINISH marks it done, while a False return, from a failed device
                ' check or a communication error, leaves the messages set during the run.
                If MultiPoint_ManualSamplingProc(loopno) Then
                    Select Case mySampleStatus
                        Case EnumSampleStatus.mcSAMPLE_STOP
                            LblMessage.Text = ("サンプリングを中止しました。")
                            TxtStdTemp(loopno).Focus()
                            mySampleFinishFlag(loopno) = False

                        Case EnumSampleStatus.mcSAMPLE_FINISH
                            TxtStdTemp(loopno).Focus()
                            LblMessage.Text = ("ポイント" & CStr(loopno) & "のサンプリングが終了しました。")
                            LblPointNo(loopno).BackColor = Color.LightGreen
                            mySampleFinishFlag(loopno) = True
                    End Select
                End If
                ' Status always returns to NONE here, so the next click starts a new run.
                mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE

            Case EnumSampleStatus.mcSAMPLE_BUSY
                ' 実行中ならストップ
                MultiPoint_SamplingStop()

            ' Any other leftover status is only reset, and that click does not start sampling.
            Case Else
                mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
        End Select

    End Sub

    Private Sub BtnCoefsReset_Click(sender As Object, e As EventArgs) Handles BtnCoefsReset.Click

        ' A successful reset disables the button until New Sample enables it again; after a failed
        ' one it stays available.
        myCoefsResetFlag = Temp_CoefsReset()

        If myCoefsResetFlag Then
            BtnCoefsReset.Enabled = False
        End If

    End Sub

    Private Sub BtnNewSample_Click(sender As Object, e As EventArgs) Handles BtnNewSample.Click
        Dim ii As Integer

        If DispMessage_Query_NewSampling() = MsgBoxResult.Yes Then
            ' Clears every finished flag, green marker and reading and re-arms the reset question;
            ' reference values are kept.
            Call Clear_SampleFinishFlag()
            For ii = 1 To MAX_POINT_TEMP
                LblPointNo(ii).BackColor = System.Drawing.SystemColors.Control
                TxtTemp(ii).Text = ""
            Next ii

            TxtTempCoefs.Text = ""

            myCoefsResetFlag = False
            myCoefsResetMaskFlag = False
            BtnCoefsReset.Enabled = True


            Call MyDispMessage(EnumMSGID.MSGID_NO_SAMPLE)
        End If
    End Sub

    Private Sub BtnCal_Click(sender As Object, e As EventArgs) Handles BtnCal.Click


        Dim ii As Integer
        Dim tempstd As Single
        Dim calobj As Integer
        Dim buf_std As Single
        Dim buf As String

        calobj = CboLineType.SelectedIndex + 2
        ' Every active point (index + 2) must be finished, by sampling or by typing; otherwise
        ' nothing is computed.
        TotalSampleFinishFlag = Check_TotalSampleFinish(calobj)
        If TotalSampleFinishFlag = False Then
            DispMessage_Error_NoSamplePoint()
            Call MyDispMessage(EnumMSGID.MSGID_NO_FINISH_POINT)
            Exit Sub
        End If

        ' Values are read again from the text boxes, so a non-numeric or empty box counts as 0.
        For ii = 1 To calobj
            ' 補正計算 　' Textを取得配列に格納
            If IsNumeric(TxtStdTemp(ii).Text) Then
                Temp_Std(ii) = CSng(TxtStdTemp(ii).Text)
            Else
                Temp_Std(ii) = 0.0
            End If
            ' 補正計算 　' Textを取得配列に格納
            If IsNumeric(TxtTemp(ii).Text) Then
                Temp_Ave(ii) = CSng(TxtTemp(ii).Text)
            Else
                Temp_Ave(ii) = 0.0

            End If
        Next

        ' 最低の基準値
        tempstd = Temp_Std(1)
        ' Reference temperatures must rise strictly from point 1 upward; 20, 50, 50 fails at point
        ' 3 and returns before anything is saved.
        For ii = 2 To calobj

            If tempstd < Temp_Std(ii) Then
                tempstd = Temp_Std(ii)
            Else
                DispMessage_Error_MultiPoint_StdTemp_Setting()
                Exit Sub

            End If

        Next

        ' The reference values of the points in use are stored; unused points keep theirs.
        For ii = 1 To calobj
            ' 絶対に大きな数字の間に小さな数字を入れない

            buf_std = Temp_Std(ii)

            ' Only points 1 to calobj are copied into SetData.StdTemp.
            SetData.StdTemp(ii) = buf_std

        Next ii


        ' レジストリ書き込み
        Reg_Save_StdTemp()


        ' The on-screen box and the file text start with the same header and are then filled in
        ' parallel.
        Call CalResult_Header()
        Call FileSave_Header()


        Call FileSave_Add("測定データ")
        Call FileSave_Add("基準温度[℃],温度[℃]")

        '標準データ
        For ii = 1 To calobj

            buf = Temp_Std(ii).ToString(TEMP_FORMAT)
            buf = buf & "," & Temp_Ave(ii).ToString(TEMP_FORMAT)
            Call FileSave_Add(buf)

        Next
        Call FileSave_Add("")

        ' Each segment starts as a = 1, b = 0, T = 100, an identity mapping. These defaults stay
        ' for unused segments and for any segment whose two averages are equal.
        For ii = 1 To 5
            TempCoefs(ii).a = 1.0
            TempCoefs(ii).b = 0.0
            TempCoefs(ii).Temp = 100

        Next
        ' calobj points give calobj - 1 segments.
        For ii = 1 To calobj - 1

            buf_std = Temp_Ave(ii + 1) - Temp_Ave(ii)

            If buf_std <> 0 Then
                ' The last used segment gets an upper bound of 100; every other segment ends at
                ' the next point's measured average.
                If ii = calobj - 1 Then
                    TempCoefs(ii).Temp = 100
                Else
                    TempCoefs(ii).Temp = Temp_Ave(ii + 1)
                End If

                ' This is the line through (Ave(i), Std(i)) and (Ave(i+1), Std(i+1)). Averages
                ' 20.0 and 80.0 with references 25.0 and 85.0 give a = 60 / 60 = 1 and b = 25 - 1
                ' * 20 = 5.
                TempCoefs(ii).a = (Temp_Std(ii + 1) - Temp_Std(ii)) / buf_std
                TempCoefs(ii).b = Temp_Std(ii) - TempCoefs(ii).a * Temp_Ave(ii)

            End If

        Next


        Call CalResult_Add("温度係数")
        Call FileSave_Add("温度係数")

        ' Each segment writes three lines, aN, bN and TN, to both the box and the file. a and b
        ' use the default ToString, and T uses TEMP_FORMAT.
        For ii = 1 To calobj - 1
            buf = "a" & ii.ToString & "," & TempCoefs(ii).a.ToString
            Call CalResult_Add(buf)
            Call FileSave_Add(buf)

            buf = "b" & ii.ToString & "," & TempCoefs(ii).b.ToString
            Call CalResult_Add(buf)
            Call FileSave_Add(buf)

            buf = "T" & ii.ToString & "," & TempCoefs(ii).Temp.ToString(TEMP_FORMAT) & "℃"
            Call CalResult_Add(buf)
            Call FileSave_Add(buf)

        Next

        Call CalResult_Add("")
        Call FileSave_Add("")


        Call MyDispMessage(EnumMSGID.MSGID_FINISH_CAL_COEFS)

        ' Saving, writing to the device and OK become available only after a successful
        ' calculation.
        BtnFileSave.Enabled = True
        BtnSet.Enabled = True
        BtnOK.Enabled = True

    End Sub

    Private Sub BtnFileSave_Click(sender As Object, e As EventArgs) Handles BtnFileSave.Click

        Dim fn As String

        ' The default name is "Temp_" plus a fourteen-digit timestamp in yyyyMMddHHmmss form,
        ' followed by DATA_FILE_EXT.
        fn = "Temp_" & Now.ToString("yyyyMMddHHmmss") & DATA_FILE_EXT

        ' 0 means saved, 1 means the write failed, and 2 means the dialog was cancelled.
        Select Case FileResult_DataSave(fn)

            Case 0
                DispMessage_Finish_CalData_FileSave()

            Case 1
                DispMessage_Error_FileSave()

            Case 2
                DispMessage_Cancel_FileSave()

        End Select

    End Sub

    Private Sub BtnSet_Click(sender As Object, e As EventArgs) Handles BtnSet.Click

        Dim res As Integer

        ' Groups and OK/Cancel stay disabled during the write, because Set_TempCoefs pumps
        ' messages between its retries.
        GrpSample.Enabled = False
        GrpCoefs.Enabled = False
        GrpInfo.Enabled = False
        BtnOK.Enabled = False
        BtnCancel.Enabled = False


        res = Set_TempCoefs()

        GrpSample.Enabled = True
        GrpCoefs.Enabled = True
        GrpInfo.Enabled = True
        BtnOK.Enabled = True


        ' Cancel stays disabled after a successful write and is enabled again after a failure.
        If res = 1 Then
            BtnCancel.Enabled = False
        Else
            BtnCancel.Enabled = True
        End If

    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click

        Call Update_OperatorInfo()
        ' Operator info is saved before the form closes. The caller disposes it, and DefInstance
        ' then builds a new form on its next access.
        MyBase.Close()

    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        If DispMessage_Query_CalcTemp_Cancel() = MsgBoxResult.Yes Then
            ' myCalTempFlag is True only after a coefficient reset opened the device. In that case
            ' Comm_OCT(2) is sent if the device still answers, and the flag is cleared either way.
            If myCalTempFlag Then
                If Comm_DeviceCheck() <> EnumCOMM_RESPONSE.COMM_RES_OK Then

                    myCalTempFlag = False

                Else

                    ' 閉店操作
                    Dim rtn As EnumCOMM_RESPONSE
                    Dim buf As String

                    buf = ""
                    rtn = Comm_OCT(2, buf)
                    myCalTempFlag = False

                    Call Usb_DeviceClose()

                End If
            End If
            MyBase.Close()
        End If

    End Sub

    ''' <summary>
    ''' Requests one reading with Comm_RMT and returns its response code. temp is written only for
    ''' OK with a non-empty reply; otherwise the caller's variable keeps its previous value.
    ''' </summary>
    Private Function Get_Temp(ByRef temp As Single) As Integer

        Dim rtn As EnumCOMM_RESPONSE

        Dim rcv As String

        Dim num As Integer

        rcv = ""
        rtn = Comm_RMT(rcv)

        If rtn = EnumCOMM_RESPONSE.COMM_RES_OK Then

            If rcv <> "" Then
                splitdt = rcv.Split(","c)
                ' 現在温度
                num = CInt(splitdt(0).Substring(1, 1))
                ' The first four characters of the second comma-separated field are read as tenths
                ' of a degree; "0253" becomes 25.3.
                temp = CSng(splitdt(1).Substring(0, 4)) / 10
            End If

        End If

        Get_Temp = rtn

    End Function

    ''' <summary>
    ''' This returns 1 when the device accepts the coefficients and 0 on a failed device check, an
    ''' EEPROM error, three timeouts or any other failed write. USB is closed in every path.
    ''' </summary>
    Private Function Set_TempCoefs() As Integer

        Dim rtn As EnumCOMM_RESPONSE
        Dim rcv As String
        Dim ret As Integer


        If Comm_DeviceCheck() <> EnumCOMM_RESPONSE.COMM_RES_OK Then
            ret = 0
        Else

            ' RetryCount is shared with the sampling loop, so it is reset before the write loop.
            RetryCount = 0
            ' Every path out of the loop overwrites this starting value.
            ret = -1 ' dummy
            Do
                ' Messages are pumped on each attempt, so the form stays responsive between
                ' timeouts.
                Application.DoEvents()
                ' Timeoutの場合はキー操作を受け付け
                rcv = ""
                rtn = Comm_WTC(SetData.Temp_LineType, TempCoefs, rcv)

                ' Only a timeout repeats the write; any other response sets ret and ends the loop.
                If rtn <> EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                    Select Case rtn
                        Case EnumCOMM_RESPONSE.COMM_RES_OK
                            ret = 1
                        Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                            ret = 0
                            Call MyDispMessage(EnumMSGID.MSGID_ERROR_TEMP_COEFS)
                        Case Else
                            ret = 0
                    End Select
                Else
                    RetryCount += 1
                    ' After RETRY_MAX timeouts the loop exits with rtn still TIMEOUT, and the
                    ' check below turns that into 0.
                    If RetryCount >= RETRY_MAX Then
                        Exit Do
                    End If
                End If
            Loop While rtn = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT

            If rtn = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                ret = 0
            End If

            ' 閉店操作
            rcv = ""
            ' Sent whatever the write result was. Clearing myCalTempFlag means a later Cancel
            ' sends nothing more.
            rtn = Comm_OCT(0, rcv)
            myCalTempFlag = False


            Call DispMessage_Finish_TempCoefsSet(ret)

            Call MyDispMessage(If(ret = 1, EnumMSGID.MSGID_FINISH_TEMP_COEFS, EnumMSGID.MSGID_ERROR_TEMP_COEFS))
        End If


        ' USBクローズ
        Call Usb_DeviceClose()
        Set_TempCoefs = ret

    End Function

    ' サンプリング時間関連
    '_________________________________________________________
    Private Sub Start_MeasureTimer()


        ' Disabling before setting the interval restarts the count, so the first tick arrives a
        ' full interval after the start.
        With TmrMeasure
            .Enabled = False
            .Interval = 500  ' 500msごとにサンプリングを行う
            .Enabled = True
        End With

    End Sub

    Private Sub Stop_MeasureTimer()
        TmrMeasure.Enabled = False
    End Sub


    Private Sub TmrMeasure_Tick(sender As Object, e As EventArgs) Handles TmrMeasure.Tick
        ' Only raises a flag; the sampling loop takes the reading when it sees the flag.
        myMeasureFlag = True
    End Sub
    '_________________________________________________________

    Private Sub Start_SampleTimer()

        With TmrSampleInterval
            .Enabled = False
            ' One tick per second, so mySampleTime counts whole seconds against
            ' mySampleTime_Limit.
            .Interval = 1000
            .Enabled = True
        End With

    End Sub

    Private Sub Stop_SampleTimer()
        TmrSampleInterval.Enabled = False
    End Sub

    Private Sub TmrSampleInterval_Tick(sender As Object, e As EventArgs) Handles TmrSampleInterval.Tick

        mySampleTime += 1
        ' An equality test, so the flag is set once, when the count reaches the limit.
        If mySampleTime = mySampleTime_Limit Then
            mySampleTimeoutFlag = True
        End If

    End Sub

    ' StartButton表示関連
    '_________________________________________________________
    Private Sub StartButton_AllDisable(index As Integer)
        Dim ii As Integer

        For ii = 1 To MAX_POINT_TEMP
            ' The running point's button stays enabled because it also serves as the Stop button.
            If ii <> index Then
                BtnStartStop(ii).Enabled = False
            End If
        Next

    End Sub
    '_________________________________________________________
    Private Sub StartButton_Enable()

        Dim ii As Integer
        Dim jj As Integer

        ' 選択分のboxはEnabled
        jj = CboLineType.SelectedIndex + 2

        ' Restores the Start buttons for the active points only.
        For ii = 1 To jj

            BtnStartStop(ii).Enabled = True


        Next

        For ii = jj + 1 To MAX_POINT_TEMP

            BtnStartStop(ii).Enabled = False

        Next

    End Sub

    ' ボタン表示関連
    '_________________________________________________________
    Private Sub Button_Disable()

        ' Locks the settings group, the coefficient group and the dialog buttons during a run; the
        ' row buttons are handled separately.
        GrpSampleSet.Enabled = False
        GrpCoefs.Enabled = False
        BtnNewSample.Enabled = False
        BtnFileSave.Enabled = False
        BtnSet.Enabled = False
        BtnOK.Enabled = False

        BtnCancel.Enabled = False

    End Sub

    Private Sub Button_Enable()

        ' FileSave, Set and OK are not enabled here. Only a new BtnCal_Click calculation brings
        ' them back.
        GrpSampleSet.Enabled = True
        GrpCoefs.Enabled = True
        BtnNewSample.Enabled = True
        BtnCancel.Enabled = True

    End Sub

    '_________________________________________________________
    Private Sub Clear_SampleFinishFlag()
        Dim ii As Integer

        For ii = 1 To MAX_POINT_TEMP
            mySampleFinishFlag(ii) = False
        Next
    End Sub

    Private Function Check_TotalSampleFinish(ByVal cnt As Integer) As Boolean

        Dim ii As Short
        Dim ret As Boolean

        ' Starts True and stops at the first unfinished point among 1 to cnt; a cnt below 1 gives
        ' True.
        ret = True

        For ii = 1 To cnt
            If mySampleFinishFlag(ii) = False Then
                ret = False
                Exit For

            End If
        Next

        Check_TotalSampleFinish = ret

    End Function

    ' cboLineTypeのリストを作成 このオブジェクトだけが別
    '_________________________________________________________
    Private Sub Make_cboLineType_List()

        ' Item order matters, because the selected index plus two is the point count everywhere;
        ' the five entries give 2 to 6 points.
        With CboLineType
            .Items.Clear()
            .Items.Add("直線")
            .Items.Add("1点折れ線")
            .Items.Add("2点折れ線")
            .Items.Add("3点折れ線")
            .Items.Add("4点折れ線")
        End With

    End Sub

    '_________________________________________________________

    Private Function Temp_CoefsReset() As Boolean

        ' カスタム温度補正出荷値再設定
        Dim buf As String

        Dim rtn As EnumCOMM_RESPONSE
        Dim ret As Boolean

        ' Returns True only if the confirmation, the device check, Comm_OCT(1) and Comm_TCI all
        ' succeed.
        ret = False

        GrpSample.Enabled = False
        GrpCoefs.Enabled = False
        BtnOK.Enabled = False
        BtnCancel.Enabled = False

        If DispMessage_Query_TempCoefsReset() = MsgBoxResult.Yes Then
            If Comm_DeviceCheck() = EnumCOMM_RESPONSE.COMM_RES_OK Then
                buf = ""
                rtn = Comm_OCT(1, buf)
                If rtn <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                    DispMessage_Error_CommTimeout()
                Else
                    ' Set as soon as Comm_OCT(1) succeeds, even if Comm_TCI then fails, so Cancel
                    ' still sends the closing command.
                    myCalTempFlag = True
                    buf = ""
                    rtn = Comm_TCI(buf)
                    If rtn <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                        DispMessage_Error_CommTimeout()
                    Else
                        DispMessage_Finish_TempCoefsReset()
                        ret = True
                    End If
                End If
            End If
        End If

        ' USB is closed on every path, including when the user declines.
        Call Usb_DeviceClose()

        GrpSample.Enabled = True
        GrpCoefs.Enabled = True
        BtnOK.Enabled = True
        BtnCancel.Enabled = True

        Temp_CoefsReset = ret

    End Function


    ' ProgressBar関連
    Private Sub Set_Prgbar()

        With PrgSampleTime
            .Enabled = True
            ' Maximum equals the sample time in seconds, so the bar fills as mySampleTime reaches
            ' its limit.
            .Maximum = SetData.Temp_SampleTime
            .Minimum = 0
            .Value = 0

        End With

    End Sub

    Private Sub Reset_PrgBar()
        With PrgSampleTime
            .Value = 0
            .Enabled = False
        End With
    End Sub

    Private Sub Disp_PrgBar(ByVal value As Integer)
        With PrgSampleTime

            ' Clamped because mySampleTime can pass the maximum before the loop sees the limit,
            ' and ProgressBar rejects a Value above Maximum.
            If value > .Maximum Then
                value = .Maximum
            End If

            .Value = value

        End With
    End Sub


    ''' <summary>
    ''' Runs one sampling run for point Index. It waits for each 500 ms tick, reads the device with
    ''' up to RETRY_MAX timeout retries, stores each reading, and stops when the 1 s counter reaches
    ''' the sample time, when a Stop click sets STOP, or when communication fails. It returns False
    ''' only on a failed device check or a communication error.
    ''' </summary>
    Private Function MultiPoint_ManualSamplingProc(ByVal Index As Integer) As Boolean

        Dim ii As Integer

        Dim rtn As EnumCOMM_RESPONSE
        Dim myTemp_buf As Single
        Dim retcode As Boolean
        Dim sum As Single

        retcode = True

        TxtTemp(Index).Text = ""

        Call Set_Prgbar()

        ' サンプリング中にほかのボタンを押せないようにする
        Call StartButton_AllDisable(Index)
        ' ボタン不能
        Call Button_Disable()

        BtnStartStop(Index).Text = STR_STOP_BTN

        ' Focus moves to the reference box before the run starts.
        TxtStdTemp(Index).Focus()

        If Comm_DeviceCheck() <> EnumCOMM_RESPONSE.COMM_RES_OK Then
            MyDispMessage(EnumMSGID.MSGID_ERROR_COMM)
            retcode = False

        Else
            ' BUSY lets a second click on this point's button reach MultiPoint_SamplingStop.
            mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY

            MyDispMessage(EnumMSGID.MSGID_EXEC_SAMPLE)

            ' Counters and flags are cleared before the timers start, so counting begins from
            ' zero.
            myMeasureCount = 0
            mySampleTime = 0

            myMeasureFlag = False
            mySampleTimeoutFlag = False

            Call Start_MeasureTimer()
            Call Start_SampleTimer()

            Do


                ' Waits for the next 500 ms tick while pumping messages; timer ticks and Stop
                ' clicks are processed here.
                While myMeasureFlag = False
                    Application.DoEvents()
                End While

                myMeasureFlag = False
                ' Retries are counted per reading, not per run.
                RetryCount = 0

                Do
                    Application.DoEvents()
                    rtn = Get_Temp(myTemp_buf)

                    If rtn <> EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                        ' Any response other than OK or TIMEOUT ends the run as a communication
                        ' error.
                        If rtn <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                            mySampleStatus = EnumSampleStatus.mcSAMPLE_ERROR_STOP

                            Exit Do
                        End If
                        myMeasureCount += 1
                        ' Each reading is kept and shown live in the point's temperature box.
                        myTemp(myMeasureCount) = myTemp_buf
                        ' 表示用
                        TxtTemp(Index).Text = myTemp(myMeasureCount).ToString(TEMP_FORMAT)
                    Else
                        RetryCount += 1

                        ' After RETRY_MAX timeouts the inner loop exits with rtn still TIMEOUT,
                        ' and the check below turns that into ERROR_STOP.
                        If RetryCount >= RETRY_MAX Then
                            Exit Do
                        End If
                    End If

                Loop While rtn <> EnumCOMM_RESPONSE.COMM_RES_OK

                Call Disp_PrgBar(mySampleTime)

                If rtn <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                    mySampleStatus = EnumSampleStatus.mcSAMPLE_ERROR_STOP
                End If

                ' The loop ends once the 1 s sample timer has counted up to the sample time,
                ' unless it was stopped or failed first. Status NONE then falls to Case Else
                ' below, where the average is computed.
                If mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY AndAlso mySampleTime >= mySampleTime_Limit Then
                    ' サンプリング終了
                    mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
                End If


            Loop While mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY

            Call Stop_MeasureTimer()
            Call Stop_SampleTimer()

            ' STOP comes from a Stop click and ERROR_STOP from communication; NONE, set when the
            ' time ran out, falls to Case Else.
            Select Case mySampleStatus

                Case EnumSampleStatus.mcSAMPLE_STOP
                    Call DispMessage_Stop_Sample()
                    Call MyDispMessage(EnumMSGID.MSGID_STOP_SAMPLE)

                Case EnumSampleStatus.mcSAMPLE_ERROR_STOP

                    ' A failed point is marked red, and the caller leaves its finished flag False.
                    LblPointNo(Index).BackColor = Color.Red
                    RetryCount = 0

                    MyDispMessage(EnumMSGID.MSGID_ERROR_COMM)
                    retcode = False

                Case Else

                    ' 終了処理
                    mySampleFinishFlag(Index) = True
                    LblPointNo(Index).BackColor = Color.LightGreen

                    ' 温度計算
                    '  温度配列が格納されているので、平均を求める
                    sum = 0
                    For ii = 1 To myMeasureCount
                        sum += myTemp(ii)
                    Next
                    ' Mean of all readings in this run: 25.0, 25.2 and 25.4 give 75.6 / 3 = 25.2.
                    Temp_Ave(Index) = sum / myMeasureCount

                    ' 保存はしない

                    TxtTemp(Index).Text = Temp_Ave(Index).ToString(TEMP_FORMAT)

                    ' FINISH tells BtnStartStop_Click to report success, and the caller then
                    ' resets the status to NONE.
                    mySampleStatus = EnumSampleStatus.mcSAMPLE_FINISH

                    Call MyDispMessage(EnumMSGID.MSGID_FINISH_SAMPLE)

            End Select
        End If

        ' Cleanup runs on every path, a failed device check included: the bar is reset, buttons
        ' are restored, the button text goes back to Start and USB is closed.
        Call Reset_PrgBar()

        Call StartButton_Enable()
        Call Button_Enable()

        BtnStartStop(Index).Text = STR_START_BTN

        Call Usb_DeviceClose()


        MultiPoint_ManualSamplingProc = retcode

    End Function
    '_________________________________________________________

    Private Sub MultiPoint_SamplingStop()
        ' Only changes the shared status; the running loop in MultiPoint_ManualSamplingProc
        ' notices it at the end of its current pass.
        mySampleStatus = EnumSampleStatus.mcSAMPLE_STOP

    End Sub

    Private Sub MyDispMessage(ByVal MsgId As EnumMSGID)

        ' Each ID sets both labels, and the coefficient messages clear the sample label; an ID not
        ' listed leaves both labels unchanged.
        Select Case MsgId
            Case EnumMSGID.MSGID_BLANK
                LblMessage.Text = MSG_BLANK
                LblSampleMessage.Text = MSG_BLANK
            Case EnumMSGID.MSGID_NO_SAMPLE
                LblMessage.Text = MSG_NO_SAMPLE
                LblSampleMessage.Text = MSG_NO_SAMPLE
            Case EnumMSGID.MSGID_NO_FINISH_POINT
                LblMessage.Text = MSG_NO_FINISH_POINT
                LblSampleMessage.Text = MSG_NO_FINISH_POINT

            Case EnumMSGID.MSGID_EXEC_SAMPLE
                LblMessage.Text = MSG_EXEC_SAMPLE
                LblSampleMessage.Text = MSG_EXEC_SAMPLE
            Case EnumMSGID.MSGID_FINISH_SAMPLE
                LblMessage.Text = MSG_FINISH_SAMPLE
                LblSampleMessage.Text = MSG_FINISH_SAMPLE

            Case EnumMSGID.MSGID_FINISH_CAL_COEFS
                LblMessage.Text = MSG_FINISH_CAL_COEFS
                LblSampleMessage.Text = ""
            Case EnumMSGID.MSGID_FINISH_TEMP_COEFS
                LblMessage.Text = MSG_FINISH_TEMP_COEFS
                LblSampleMessage.Text = ""

            Case EnumMSGID.MSGID_ERROR_COMM
                LblMessage.Text = MSG_ERROR_COMM
                LblSampleMessage.Text = MSG_ERROR_COMM
            Case EnumMSGID.MSGID_ERROR_TEMP_COEFS
                LblMessage.Text = MSG_ERROR_TEMP_COEFS
                LblSampleMessage.Text = ""
        End Select

    End Sub
    '_________________________________________________________________

    ' Operation関連
    '_________________________________________________________________

    Private Sub MakeOperator()

        Dim OneName As String

        ' Fills the combo with the stored operator names at load.
        For Each OneName In OperatorInfo.OperatorNames
            CboOperatorName.Items.Add(OneName)
        Next

    End Sub

    Private Sub Update_OperatorInfo()

        Dim ii As Integer

        With OperatorInfo
            ' The stored list is replaced only when the combo has items, and blank entries are
            ' dropped; LastOperator always takes the current text, even a blank one.
            If CboOperatorName.Items.Count > 0 Then
                .OperatorNames = New Collection()

                For ii = 0 To CboOperatorName.Items.Count - 1
                    If Trim(CboOperatorName.Items(ii).ToString) <> "" Then
                        .OperatorNames.Add(CboOperatorName.Items.Item(ii))
                    End If
                Next
            End If
            .LastOperator = CboOperatorName.Text
        End With

        Reg_Save_OperatorInfo()

    End Sub

    Private Sub CboOperatorName_KeyDown(sender As Object, e As KeyEventArgs) Handles CboOperatorName.KeyDown

        ' Pressing Enter or leaving the combo adds the typed name, so a name entered either way
        ' appears in the list and is saved on OK.
        If e.KeyCode = Keys.Enter Then
            Call OperatorName_Add(CboOperatorName.Text)
        End If

    End Sub
    Private Sub CboOperatorName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CboOperatorName.Validating

        Call OperatorName_Add(CboOperatorName.Text)

    End Sub

    Private Sub OperatorName_Add(ByVal Name As String)

        With CboOperatorName
            .Text = Trim(Name)
            ' IndexOf compares whole items, so only an exact match after trimming counts as
            ' existing; both branches select the name.
            If .Items.IndexOf(.Text) = -1 Then
                .Items.Add(.Text)
                .SelectedItem = .Text
            Else
                .SelectedItem = .Text
            End If

        End With

    End Sub

    '_________________________________________________________________

    Private Sub CalResult_Clear()

        TxtTempCoefs.Text = ""
        ' Refresh repaints at once, because these calls run in the middle of click handlers.
        TxtTempCoefs.Refresh()

    End Sub

    Private Sub CalResult_Header()

        Call CalResult_Clear()
        Call CalResult_Add("校正日," & DateTimePicker.Text)
        Call CalResult_Add("作業者名," & CboOperatorName.SelectedItem)
        Call CalResult_Add("備考," & TxtMemo.Text)
        Call CalResult_Add("折れ線タイプ," & CboLineType.SelectedIndex.ToString)
        Call CalResult_Add("")

    End Sub

    Private Sub CalResult_Add(ByVal str As String)

        ' Each line gets its own CRLF.
        TxtTempCoefs.Text += str + vbCrLf
        TxtTempCoefs.Refresh()

    End Sub

    Private Sub CalResult_Insert(ByVal str As String)

        ' Prepends a line, used to put the saved file name above the header in the on-screen box
        ' only; the file text is unchanged.
        TxtTempCoefs.Text = str + vbCrLf + TxtTempCoefs.Text
        TxtTempCoefs.Refresh()

    End Sub
    '_________________________________________________________________
    '_________________________________________________________________
    Private Sub FileSave_Clear()
        FileSaveData = ""
    End Sub
    Private Sub FileSave_Header()

        Call FileSave_Clear()
        Call FileSave_Add("校正日," & DateTimePicker.Text)
        Call FileSave_Add("作業者名," & CboOperatorName.SelectedItem)
        ' The memo is wrapped in double quotes in the file so commas in it stay in one CSV field;
        ' the on-screen version has no quotes.
        Call FileSave_Add("備考,""" & TxtMemo.Text & """")
        Call FileSave_Add("折れ線タイプ," & CboLineType.SelectedIndex.ToString)
        Call FileSave_Add("")

    End Sub

    Private Sub FileSave_Add(ByVal str As String)

        ' FileSaveData keeps growing until FileSave_Header clears it at the next calculation.
        FileSaveData += str + vbCrLf

    End Sub

    ''' <summary>
    ''' Shows a save dialog starting in DataSaveFolder. On OK it writes FileSaveData to the chosen
    ''' path and returns 0, or 1 if the write throws; Cancel returns 2.
    ''' </summary>
    Private Function FileResult_DataSave(ByVal InitFileName As String) As Integer

        Dim ii As Integer
        Dim fileno As Integer
        Dim splitdt() As String
        Dim FileName As String
        Dim FilePath As String

        With DlgFileSave

            .AddExtension = True
            .Filter = "csvﾌｧｲﾙ(*.csv)|*.csv|ﾃｷｽﾄﾌｧｲﾙ(*.txt)|*.txt|全てのﾌｧｲﾙ(*.*)|*.*"
            .FilterIndex = 0

            ' フォルダ名
            .InitialDirectory = DataSaveFolder
            .FileName = InitFileName

            .Title = "保存先ファイルを指定して下さい"

            Select Case .ShowDialog()
                Case Windows.Forms.DialogResult.OK
                    FilePath = DlgFileSave.FileName
                    ' The path is split on backslashes; the last part is the file name, and the
                    ' other parts rebuild the folder.
                    splitdt = FilePath.Split("\"c)
                    FileName = splitdt(splitdt.GetUpperBound(0))
                    ' ﾌｧｲﾙ名
                    Call CalResult_Insert("ﾌｧｲﾙ名," & FileName)

                    Try
                        fileno = FreeFile()
                        FileOpen(fileno, FilePath, OpenMode.Output)
                        ' PrintLine writes the whole report and adds one more line end after its
                        ' final CRLF.
                        PrintLine(fileno, FileSaveData)
                        FileClose(fileno)

                        ' The folder is updated and saved only after a successful write;
                        ' D:\Cal\x.csv gives D:\Cal\.
                        DataSaveFolder = ""
                        For ii = 0 To splitdt.GetUpperBound(0) - 1
                            DataSaveFolder += splitdt(ii) + "\"
                        Next

                        Call Reg_Save_DataSaveFolder()
                        FileResult_DataSave = 0
                    Catch e As Exception
                        ' The file number is also closed on failure before 1 is returned.
                        FileClose(fileno)
                        FileResult_DataSave = 1
                    End Try
                Case Windows.Forms.DialogResult.Cancel
                    FileResult_DataSave = 2
            End Select


        End With
    End Function
    '_________________________________________________________________
End Class
