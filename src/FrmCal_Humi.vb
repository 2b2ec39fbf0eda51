' Runs a multi-point humidity calibration dialog. The operator picks a line type that sets how
' many points are active (list index plus two), enters a reference humidity for each point, and
' gets a measured humidity per point either by sampling the device or, after clicking the
' measured-value title, by typing it. Sampling polls the device every 500 ms for the configured
' number of seconds, stores the average in Humi_Ave and marks the point in mySampleFinishFlag.
' BtnCal_Click needs every active point marked, then turns each pair of neighbouring points into a
' slope and offset and builds the same report for the screen and for the CSV buffer. Set_HumiCoefs
' sends the segments to the device, and the first sampling of a session can first reset the device
' coefficients, which leaves myCalHumiFlag set until a write or Cancel closes that state. The
' point rows are built in code, and their shared handlers recover the point number from the
' control name suffix.
Imports System.ComponentModel

Public Class FrmCal_Humi

#Region "フォーム変数"
    ''' <summary>
    ''' Lazily created shared instance returned by DefInstance; replaced whenever the previous form
    ''' was disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As FrmCal_Humi
    ''' <summary>
    ''' True only while DefInstance is constructing a new form.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Private myFormLoadFlag As Boolean
    Private Humi_EditEnable As Boolean

    ''' <summary>
    ''' Raw readings of the current sampling run, stored from index 1; resized for each run in
    ''' BtnStartStop_Click.
    ''' </summary>
    Private myHumi() As Single

    ''' <summary>
    ''' Seconds elapsed in the current run, counted by TmrSampleInterval and compared with
    ''' mySampleTime_Limit to end the run.
    ''' </summary>
    Private mySampleTime As Integer
    Private mySampleTime_Limit As Integer
    Private mySampleTimeoutFlag As Boolean
    ''' <summary>
    ''' Sampling state machine: NONE when idle, BUSY during MultiPoint_ManualSamplingProc, STOP when
    ''' the stop click arrives, ERROR_STOP on communication failure and FINISH after a completed
    ''' average. BtnStartStop_Click resets it to NONE after each run.
    ''' </summary>
    Private mySampleStatus As EnumSampleStatus
    ''' <summary>
    ''' Per point, True once a sampled or typed measured value exists; index 0 is not used.
    ''' BtnCal_Click refuses to calculate until points 1 to the active count are all True.
    ''' </summary>
    Private mySampleFinishFlag(MAX_POINT_HUMI) As Boolean
    Private TotalSampleFinishFlag As Boolean
    Private myMeasureCount As Integer
    Private myMeasureCount_Limit As Integer
    Private myMeasureFlag As Boolean
    ''' <summary>
    ''' Set after Humi_CoefsReset has sent Comm_OCH(1, ...) to the device; cleared when
    ''' Set_HumiCoefs finishes or when Cancel sends Comm_OCH(2, ...).
    ''' </summary>
    Private myCalHumiFlag As Boolean
    ''' <summary>
    ''' myCoefsResetFlag records a successful coefficient reset in this session, and the mask flag
    ''' records that the operator answered No to the reset prompt. Either one stops the prompt in
    ''' BtnStartStop_Click until BtnNewSample_Click clears both.
    ''' </summary>
    Private myCoefsResetFlag As Boolean
    Private myCoefsResetMaskFlag As Boolean
    ''' <summary>
    ''' Shared scratch for Split results; every handler that reads a control name suffix or a device
    ''' reply overwrites it.
    ''' </summary>
    Private splitdt() As String

    ''' <summary>
    ''' Reference and measured humidity per point, indexed from 1 like the control arrays.
    ''' </summary>
    Private Humi_Std(MAX_POINT_HUMI) As Single
    Private Humi_Ave(MAX_POINT_HUMI) As Single
    ''' <summary>
    ''' Segment coefficients: slots 1 to 5 hold up to five segments between six points, and slot 0
    ''' is not used.
    ''' </summary>
    Private HumiCoefs(5) As HumiCoefs_t

    ''' <summary>
    ''' CSV text built line by line by FileSave_Add and written as a whole by FileResult_DataSave.
    ''' </summary>
    Private FileSaveData As String

    ''' <summary>
    ''' Row controls created in FrmCal_Humi_Load, indexed 1 to MAX_POINT_HUMI.
    ''' </summary>
    Private LblPointNo() As Label
    Private TxtStdHumi() As TextBox
    Private TxtHumi() As TextBox
    Private BtnStartStop() As Button
#End Region

    Public Shared Property DefInstance() As FrmCal_Humi
        Get
            ' A disposed form cannot be shown again, so a closed dialog is replaced by a fresh
            ' instance on the next access.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmCal_Humi()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(value As FrmCal_Humi)
            m_vb6FormDefInstance = value
        End Set
    End Property

#Region "New&Load"

    Private Sub FrmCal_Humi_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call Make_cboLineType_List()

        ' The flag is set before CboLineType.SelectedIndex is assigned further down. That
        ' assignment therefore runs CboLineType_SelectedIndexChanged when the index changes, which
        ' applies the enabled state of each row and saves the line type.
        myFormLoadFlag = True

        mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE

        myCalHumiFlag = False

        Humi_EditEnable = False

        Call Clear_SampleFinishFlag()

        ' Fills the operator list from stored names before the form is shown.
        Call MakeOperator()

        'Deviceサンプリングレイアウト設定
        Dim currentLocation As Integer
        Dim padding As Integer
        Dim lblPointNoDim As Size
        Dim ctrlDim As Size
        Dim btnStartStopDim As Size

        lblPointNoDim = New Size(47, 19)
        ctrlDim = New Size(72, 19)
        btnStartStopDim = New Size(60, 19)

        Dim i As Integer

        'ラベル-QW
        ReDim LblPointNo(MAX_POINT_HUMI)

        'テキストボックス-取得基準値
        ReDim TxtStdHumi(MAX_POINT_HUMI)

        'テキストボックス-取得值
        ReDim TxtHumi(MAX_POINT_HUMI)

        '開始/停止ボタン
        ReDim BtnStartStop(MAX_POINT_HUMI)

        ' Each row sits padding (19) pixels below the previous one, so row 3 is at y = 38. Columns
        ' start at x 0, 47, 119 and 200 for the label, reference box, measured box and button.
        currentLocation = 0
        padding = 19
        Me.SuspendLayout()
        With PnlSample
            For i = 1 To MAX_POINT_HUMI
                ' The numeric suffix after the underscore in every Name is what the shared
                ' handlers split off to find their point, so names must keep the form
                ' prefix_number.
                LblPointNo(i) = New Label With {
                    .Name = "lblPointNo_" + i.ToString(),
                    .Location = New Point(0, currentLocation + padding * (i - 1)),
                    .Size = lblPointNoDim,
                    .BorderStyle = BorderStyle.Fixed3D,
                    .Text = i.ToString(),
                    .TextAlign = ContentAlignment.MiddleCenter
                }

                TxtStdHumi(i) = New TextBox With {
                    .Location = New Point(47, currentLocation + padding * (i - 1)),
                    .Name = "TxtStdHumi_" + i.ToString(),
                    .Size = ctrlDim,
                    .BorderStyle = BorderStyle.Fixed3D,
                    .TabIndex = i,
                    .Text = "",
                    .TextAlign = HorizontalAlignment.Right
                }
                AddHandler TxtStdHumi(i).Validating, AddressOf TxtStdHumi_Validating
                AddHandler TxtStdHumi(i).Validated, AddressOf TxtStdHumi_Validated

                ' A measured box gets TabIndex i + MAX_POINT_HUMI, so tab order runs down all
                ' reference boxes first and then down the measured boxes.
                TxtHumi(i) = New TextBox With {
                    .Font = New Font("MS UI Gothic", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(128, Byte)),
                    .Name = "TxtHumi_" + i.ToString(),
                    .Location = New Point(119, currentLocation + padding * (i - 1)),
                    .Size = ctrlDim,
                    .BorderStyle = BorderStyle.Fixed3D,
                    .TabIndex = i + MAX_POINT_HUMI,
                    .MaxLength = 10,
                    .Text = "",
                    .TextAlign = HorizontalAlignment.Right
                }
                AddHandler TxtHumi(i).Validating, AddressOf TxtHumi_Validating
                AddHandler TxtHumi(i).Validated, AddressOf TxtHumi_Validated

                BtnStartStop(i) = New Button With {
                    .Name = "BtnStartStop_" + i.ToString(),
                    .Location = New Point(200, currentLocation + padding * (i - 1)),
                    .Size = btnStartStopDim,
                    .Text = STR_START_BTN,
                    .TextAlign = ContentAlignment.MiddleCenter
                }
                ' One Click handler serves every row; BtnStartStop_Click works out the point from
                ' the button name.
                AddHandler BtnStartStop(i).Click, AddressOf BtnStartStop_Click
            Next
            .Controls.AddRange(LblPointNo)
            .Controls.AddRange(TxtStdHumi)
            .Controls.AddRange(TxtHumi)
            .Controls.AddRange(BtnStartStop)
        End With
        Me.ResumeLayout()

        ' Measured values start empty and read-only; only LblMeasureHumiTitle_Click unlocks them
        ' for typing.
        For i = 1 To MAX_POINT_HUMI
            TxtHumi(i).Text = ""
            TxtHumi(i).ReadOnly = True
        Next

        Call MyDispMessage(EnumMSGID.MSGID_NO_SAMPLE)

        ' List index 0 to 4 gives 2 to 6 active points (index + 2); the same rule applies wherever
        ' tmpcnt or pointNum is computed.
        CboLineType.SelectedIndex = SetData.Humi_LineType
        UdSampleTime.Value = Convert.ToDecimal(SetData.Humi_SampleTime)

        Dim linetype As Integer
        Dim tmpcnt As Integer

        linetype = CboLineType.SelectedIndex
        tmpcnt = linetype + 2

        ' Only the active points get the stored reference values; inactive rows are blanked.
        For i = 1 To tmpcnt
            TxtStdHumi(i).Text = SetData.StdHumi(i).ToString(HUMI_FORMAT)
        Next
        For i = tmpcnt + 1 To MAX_POINT_HUMI
            TxtStdHumi(i).Text = ""
        Next
    End Sub
    ''' <summary>
    ''' Enter acts as Tab and Shift+Enter as Shift+Tab; marking the key handled stops the default
    ''' Enter behaviour.
    ''' </summary>
    Private Sub FrmCal_Humi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Call ProcessTabKey(Not e.Shift)
                e.Handled = True
        End Select
    End Sub

#End Region

#Region "基準值・測定値検証"

    ''' <summary>
    ''' Typing a number stores it in Humi_Std. Any other non-empty text cancels validation, so focus
    ''' stays in the box. An empty box passes and leaves Humi_Std unchanged.
    ''' </summary>
    Private Sub TxtStdHumi_Validating(sender As Object, e As CancelEventArgs)
        Dim tmpCtrl As TextBox
        Dim Index As Integer

        tmpCtrl = CType(sender, TextBox)

        splitdt = tmpCtrl.Name.Split("_")
        Index = CType(splitdt(1), Integer)

        If IsNumeric(tmpCtrl.Text) Then
            Humi_Std(Index) = CType(tmpCtrl.Text, Single)
        Else
            If tmpCtrl.Text <> "" Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs only after validation succeeded and rewrites the box from Humi_Std in HUMI_FORMAT. An
    ''' emptied box therefore shows the stored value again, which is 0 for a point never set.
    ''' </summary>
    Private Sub TxtStdHumi_Validated(sender As Object, e As EventArgs)
        Dim tmpCtrl As TextBox
        Dim Index As Integer

        tmpCtrl = CType(sender, TextBox)

        splitdt = tmpCtrl.Name.Split("_")
        Index = CType(splitdt(1), Integer)

        TxtStdHumi(Index).Text = Humi_Std(Index).ToString(HUMI_FORMAT)
    End Sub
    ''' <summary>
    ''' Same rule as TxtStdHumi_Validating, but a valid number also marks the point finished, so a
    ''' typed value counts the same as a sampled average in BtnCal_Click; an empty box clears the
    ''' mark.
    ''' </summary>
    Private Sub TxtHumi_Validating(sender As Object, e As CancelEventArgs)
        Dim tmpCtrl As TextBox
        Dim Index As Integer

        tmpCtrl = CType(sender, TextBox)

        splitdt = tmpCtrl.Name.Split("_")
        Index = CType(splitdt(1), Integer)

        If IsNumeric(tmpCtrl.Text) Then
            Humi_Ave(Index) = CType(tmpCtrl.Text, Single)
            mySampleFinishFlag(Index) = True
        Else
            mySampleFinishFlag(Index) = False
            If tmpCtrl.Text <> "" Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reformats the box from Humi_Ave after a successful validation.
    ''' </summary>
    Private Sub TxtHumi_Validated(sender As Object, e As EventArgs)
        Dim tmpCtrl As TextBox
        Dim Index As Integer

        tmpCtrl = CType(sender, TextBox)

        splitdt = tmpCtrl.Name.Split("_")
        Index = CType(splitdt(1), Integer)

        TxtHumi(Index).Text = Humi_Ave(Index).ToString(HUMI_FORMAT)
    End Sub


#End Region

#Region "コントロールイベント"

    ''' <summary>
    ''' Clicking the measured-value title unlocks typing for the active rows. Humi_EditEnable stays
    ''' True for the life of the form, so CboLineType_SelectedIndexChanged keeps newly active rows
    ''' editable too.
    ''' </summary>
    Private Sub LblMeasureHumiTitle_Click(sender As Object, e As EventArgs) Handles LblMeasureHumiTitle.Click
        Dim i As Integer
        Dim linetype As Integer
        Dim tmpcnt As Integer


        Humi_EditEnable = True

        linetype = CboLineType.SelectedIndex
        tmpcnt = linetype + 2

        For i = 1 To tmpcnt
            TxtHumi(i).ReadOnly = False
            TxtHumi(i).TabStop = True
        Next
        For i = tmpcnt + 1 To MAX_POINT_HUMI
            TxtHumi(i).ReadOnly = True
            TxtHumi(i).TabStop = False
        Next
    End Sub
    Private Sub CboLineType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboLineType.SelectedIndexChanged
        Dim i As Integer
        Dim tmpcnt As Integer


        ' Skips changes raised before FrmCal_Humi_Load sets the flag.
        If myFormLoadFlag Then
            SetData.Humi_LineType = CboLineType.SelectedIndex
            Call Reg_Save_Humi_LineType()

            tmpcnt = SetData.Humi_LineType + 2

            For i = 1 To tmpcnt
                LblPointNo(i).Enabled = True
                TxtStdHumi(i).Enabled = True
                TxtStdHumi(i).TabStop = True
                TxtHumi(i).Enabled = True
                If Humi_EditEnable Then
                    TxtHumi(i).ReadOnly = False
                    TxtHumi(i).TabStop = True
                Else
                    TxtHumi(i).ReadOnly = True
                    TxtHumi(i).TabStop = False
                End If
                BtnStartStop(i).Enabled = True
            Next

            ' Rows beyond the active count are disabled and lose their sample mark and measured
            ' text, so a shorter line type never carries old values into BtnCal_Click. Turning
            ' those rows back on later requires sampling them again.
            For i = tmpcnt + 1 To MAX_POINT_HUMI
                LblPointNo(i).BackColor = SystemColors.Control
                LblPointNo(i).Enabled = False
                TxtStdHumi(i).Enabled = False
                TxtHumi(i).Enabled = False
                TxtHumi(i).ReadOnly = True
                TxtHumi(i).TabStop = False
                BtnStartStop(i).Enabled = False
                mySampleFinishFlag(i) = False
                TxtHumi(i).Text = ""
            Next
            Call Reg_Save_StdHumi()
        End If
    End Sub
    Private Sub UdSampleTime_ValueChanged(sender As Object, e As EventArgs) Handles UdSampleTime.ValueChanged
    End Sub
    ''' <summary>
    ''' The sample time is stored and saved only when the control is left, not on every value
    ''' change.
    ''' </summary>
    Private Sub UdSampleTime_Validated(sender As Object, e As EventArgs) Handles UdSampleTime.Validated
        SetData.Humi_SampleTime = Convert.ToInt32(UdSampleTime.Value)
        Call Reg_Save_HumiSampleTime()
    End Sub
    ''' <summary>
    ''' Shared handler for all point buttons, acting as Start when idle and as Stop while a run is
    ''' busy.
    ''' </summary>
    Private Sub BtnStartStop_Click(sender As Object, e As EventArgs)
        Dim tmpCtrl As Button
        Dim Index As Integer

        tmpCtrl = CType(sender, Button)

        splitdt = tmpCtrl.Name.Split("_")
        Index = CType(splitdt(1), Integer)

        ' While MultiPoint_ManualSamplingProc runs, it pumps messages with Application.DoEvents. A
        ' second click on the same button therefore re-enters this handler with the state BUSY and
        ' only sets the stop request; the running loop then ends on its own.
        Select Case mySampleStatus
            Case EnumSampleStatus.mcSAMPLE_NONE
                ' Before the first sampling of a session, the operator is asked whether to reset
                ' the device coefficients. Cancel aborts. Yes performs the reset and returns
                ' without sampling, even on success, so the button must be clicked again. No
                ' suppresses the question until BtnNewSample_Click.
                If myCoefsResetFlag = False Then
                    If myCoefsResetMaskFlag = False Then
                        Select Case DispMessage_Query_HumiCoefsReset_NoExecute()
                            Case MsgBoxResult.Cancel
                                Exit Sub

                            Case MsgBoxResult.Yes
                                myCoefsResetFlag = Humi_CoefsReset()
                                If myCoefsResetFlag = False Then
                                    Exit Sub
                                Else
                                    BtnCoefsReset.Enabled = False
                                    Exit Sub
                                End If

                            Case MsgBoxResult.No
                                myCoefsResetMaskFlag = True

                            Case Else
                        End Select
                    End If
                End If

                ' An already finished point is only resampled after confirmation; answering No
                ' leaves the previous value and mark in place.
                If mySampleFinishFlag(Index) Then
                    If DispMessage_Query_ReSampling() = MsgBoxResult.No Then Exit Select
                End If

                mySampleFinishFlag(Index) = False
                LblPointNo(Index).BackColor = SystemColors.Control

                ' Sizes the reading buffer for two readings per second (the 500 ms measure timer)
                ' over the sample time, plus one. For example, 10 seconds gives a limit of 21, so
                ' elements 0 to 21.
                myMeasureCount_Limit = SetData.Humi_SampleTime * 2 + 1

                ReDim myHumi(myMeasureCount_Limit)

                mySampleTime_Limit = SetData.Humi_SampleTime

                '詳細基準器からサンプリング
                If MultiPoint_ManualSamplingProc(Index) Then
                    Select Case mySampleStatus
                        Case EnumSampleStatus.mcSAMPLE_STOP
                            LblMessage.Text = "サンプリングを中止しました。"
                            TxtStdHumi(Index).Focus()
                            mySampleFinishFlag(Index) = False

                        Case EnumSampleStatus.mcSAMPLE_FINISH
                            TxtStdHumi(Index).Focus()
                            LblMessage.Text = "ポイント" + Index.ToString + "のサンプリングが終了しました。"
                            LblPointNo(Index).BackColor = Color.LightGreen
                            mySampleFinishFlag(Index) = True

                        Case Else
                            ' 処理なし

                    End Select
                End If

                ' The completed, stopped and failed paths all return to NONE, so the next click
                ' starts a fresh run.
                mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE

            Case EnumSampleStatus.mcSAMPLE_BUSY
                Call MultiPoint_SamplingStop()

            ' A leftover STOP, FINISH or ERROR_STOP state is cleared to NONE without starting a
            ' run.
            Case Else
                mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE

        End Select

    End Sub

#End Region

#Region "ボタン処理"
    ''' <summary>
    ''' Manual reset. After success the button stays disabled and the sampling prompt is skipped
    ''' until BtnNewSample_Click re-enables both.
    ''' </summary>
    Private Sub BtnCoefsReset_Click(sender As Object, e As EventArgs) Handles BtnCoefsReset.Click
        myCoefsResetFlag = Humi_CoefsReset()
        If myCoefsResetFlag = True Then
            BtnCoefsReset.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Starts a new session after confirmation. Sample marks, colours, measured texts and the
    ''' result text are cleared, and the reset prompt is armed again. Reference boxes and the stored
    ''' Humi_Std and Humi_Ave values are left as they are.
    ''' </summary>
    Private Sub BtnNewSample_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNewSample.Click
        Dim i As Integer

        If DispMessage_Query_NewSampling() <> MsgBoxResult.Yes Then Exit Sub

        Call Clear_SampleFinishFlag()
        For i = 1 To MAX_POINT_HUMI
            LblPointNo(i).BackColor = SystemColors.Control
            TxtHumi(i).Text = ""
        Next
        TxtHumiCoefs.Text = ""
        myCoefsResetFlag = False
        myCoefsResetMaskFlag = False
        BtnCoefsReset.Enabled = True
        Call MyDispMessage(EnumMSGID.MSGID_NO_SAMPLE)
    End Sub
    Private Sub BtnCal_Click(sender As Object, e As EventArgs) Handles BtnCal.Click
        Dim i As Integer
        Dim pointNum As Integer
        Dim tmpstr As String
        Dim delta As Single
        Dim coefref As Single

        ' Line type index + 2 active points; for example, index 2 gives three points and two
        ' segments.
        pointNum = CboLineType.SelectedIndex + 2

        TotalSampleFinishFlag = Check_TotalSampleFinish(pointNum)
        If TotalSampleFinishFlag = False Then
            Call DispMessage_Error_NoSamplePoint()
            Call MyDispMessage(EnumMSGID.MSGID_NO_FINISH_POINT)
            Exit Sub
        End If


        ' Values are read again from the boxes. Non-numeric text becomes 0, which then fails the
        ' rising-order check when it follows a positive reference value.
        For i = 1 To pointNum
            If IsNumeric(TxtStdHumi(i).Text) Then
                Humi_Std(i) = CType(TxtStdHumi(i).Text, Single)
            Else
                Humi_Std(i) = 0.0
            End If

            If IsNumeric(TxtHumi(i).Text) Then
                Humi_Ave(i) = CType(TxtHumi(i).Text, Single)
            Else
                Humi_Ave(i) = 0.0
            End If
        Next

        ' Reference values must rise from point 1 upward. Each is compared with the previous value,
        ' and a failure stops before SetData or the file buffer is touched.
        coefref = Humi_Std(1)
        For i = 2 To pointNum
            If coefref < Humi_Std(i) Then
                coefref = Humi_Std(i)
            Else
                '基準値設定不良
                Call DispMessage_Error_MultiPoint_StdHumi_Setting()
                Exit Sub
            End If
        Next

        ' Only reference values that passed the order check are stored in SetData and saved.
        For i = 1 To pointNum
            SetData.StdHumi(i) = Humi_Std(i)
        Next
        Call Reg_Save_StdHumi()

        ' The display and the CSV buffer get parallel headers; the file version quotes the memo.
        Call CalResult_Header()
        Call FileSave_Header()

        Call FileSave_Add("測定データ")

        Call FileSave_Add("基準湿度[%rh],湿度[%rh]")


        For i = 1 To pointNum
            tmpstr = Humi_Std(i).ToString(HUMI_FORMAT)
            tmpstr += "," + Humi_Ave(i).ToString(HUMI_FORMAT)

            Call FileSave_Add(tmpstr)
        Next
        Call FileSave_Add("")

        ' Each slot starts as a = 1, b = 0 with an upper bound of 100 %rh. An unused segment, or
        ' one with no measured change, keeps these values.
        For i = 1 To 5
            HumiCoefs(i).a = 1
            HumiCoefs(i).b = 0
            HumiCoefs(i).Humi = 100
        Next

        ' Segment i joins points i and i + 1: a = (Std(i+1) - Std(i)) / (Ave(i+1) - Ave(i)) and b
        ' = Std(i) - a * Ave(i), so a * measured + b gives the reference value at both ends.
        ' Example: Std 20, 50, 80 and Ave 22, 52.6, 78 give a1 about 0.980, b1 about -1.569, T1 =
        ' 53 (52.6 converted to Short), then a2 about 1.181, b2 about -12.13, T2 = 100.
        For i = 1 To pointNum - 1
            delta = Humi_Ave(i + 1) - Humi_Ave(i)

            ' A zero difference would divide by zero, so such a segment keeps the defaults.
            If delta <> 0.0 Then
                ' The last segment's upper bound is fixed at 100; earlier ones end at the next
                ' point's measured value.
                If i = pointNum - 1 Then
                    HumiCoefs(i).Humi = 100
                Else
                    HumiCoefs(i).Humi = CType(Humi_Ave(i + 1), Short)
                End If
                HumiCoefs(i).a = (Humi_Std(i + 1) - Humi_Std(i)) / delta
                HumiCoefs(i).b = Humi_Std(i) - HumiCoefs(i).a * Humi_Ave(i)
            End If
        Next

        Call CalResult_Add("湿度係数")
        Call FileSave_Add("湿度係数")

        ' Each segment writes three lines, a, b and T, to both the display and the file buffer; a
        ' and b use default number formatting.
        For i = 1 To pointNum - 1
            tmpstr = "a" + i.ToString + "," + HumiCoefs(i).a.ToString
            Call CalResult_Add(tmpstr)
            Call FileSave_Add(tmpstr)

            tmpstr = "b" + i.ToString + "," + HumiCoefs(i).b.ToString
            Call CalResult_Add(tmpstr)
            Call FileSave_Add(tmpstr)

            tmpstr = "T" + i.ToString + "," + HumiCoefs(i).Humi.ToString(HUMI_FORMAT) + "%rh"
            Call CalResult_Add(tmpstr)
            Call FileSave_Add(tmpstr)

        Next
        Call CalResult_Add("")
        Call FileSave_Add("")

        Call MyDispMessage(EnumMSGID.MSGID_FINISH_CAL_COEFS)

        ' Saving, writing and OK become available only after a calculation has filled HumiCoefs
        ' and FileSaveData.
        BtnFileSave.Enabled = True
        BtnSet.Enabled = True
        BtnOK.Enabled = True
    End Sub
    Private Sub BtnFileSave_Click(sender As Object, e As EventArgs) Handles BtnFileSave.Click
        Dim InitFileName As String
        Dim result As Integer

        ' The default name embeds the current time to the second: Humi_ followed by 14 digits and
        ' DATA_FILE_EXT.
        InitFileName = "Humi_" + Now.ToString("yyyyMMddHHmmss") + DATA_FILE_EXT

        result = FileResult_DataSave(InitFileName)
        Select Case result
            Case 0
                Call DispMessage_Finish_CalData_FileSave()

            Case 1
                Call DispMessage_Error_FileSave()

            Case 2
                Call DispMessage_Cancel_FileSave()

            Case Else
                ' 処理なし

        End Select
    End Sub
    ''' <summary>
    ''' Groups and buttons are locked during the write because Set_HumiCoefs calls
    ''' Application.DoEvents. After a successful write (result 1), Cancel stays disabled.
    ''' </summary>
    Private Sub BtnSet_Click(sender As Object, e As EventArgs) Handles BtnSet.Click
        Dim result As Integer

        GrpSample.Enabled = False
        GrpCoefs.Enabled = False
        GrpInfo.Enabled = False
        BtnOK.Enabled = False
        BtnCancel.Enabled = False

        result = Set_HumiCoefs()
        GrpSample.Enabled = True
        GrpCoefs.Enabled = True
        GrpInfo.Enabled = True
        BtnOK.Enabled = True
        If result = 1 Then
            BtnCancel.Enabled = False
        Else
            BtnCancel.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Stores the operator list and current operator before closing.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Call Update_OperatorInfo()
        Me.Close()
    End Sub
    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' If a coefficient reset left the device in the state opened by Comm_OCH(1, ...),
        ' Comm_OCH(2, ...) is sent before the USB link is closed. If the device no longer answers,
        ' the flag is just cleared.
        If DispMessage_Query_CalcHumi_Cancel() <> MsgBoxResult.Yes Then Exit Sub
        If myCalHumiFlag = True Then
            If Comm_DeviceCheck() = EnumCOMM_RESPONSE.COMM_RES_OK Then
                Dim result_str = ""
                Comm_OCH(2, result_str)

                myCalHumiFlag = False
                Usb_DeviceClose()
            Else
                myCalHumiFlag = False
            End If
        End If
        Me.Close()
    End Sub

#End Region

#Region "サブルーチン"
    ''' <summary>
    ''' Reads one value with Comm_RMH. The reply is split on commas, and the first four characters
    ''' of the second field are read as a number and divided by 10, so a field starting 0523 gives
    ''' 52.3. humi is written only for an OK, non-empty reply; otherwise the caller's variable keeps
    ''' its previous value. The return value is the EnumCOMM_RESPONSE code.
    ''' </summary>
    Private Function Get_Humi(ByRef humi As Single) As Integer
        Dim resData As String
        Dim commStatus As EnumCOMM_RESPONSE
        Dim vi As Integer

        resData = ""
        commStatus = Comm_RMH(resData)
        If commStatus = EnumCOMM_RESPONSE.COMM_RES_OK Then
            If resData <> "" Then
                splitdt = resData.Split(",")
                vi = CInt(splitdt(0).Substring(1, 1))
                humi = CSng(splitdt(1).Substring(0, 4)) / 10
            End If
        End If

        Return commStatus
    End Function
    ''' <summary>
    ''' Returns 1 once Comm_WHC answers OK. Returns 0 when the device check fails, a third timeout
    ''' ends the loop or the write fails otherwise. The USB link is closed on every path.
    ''' </summary>
    Private Function Set_HumiCoefs() As Integer
        Dim retVal As Integer
        Dim myStatus As EnumCOMM_RESPONSE
        Dim resdt As String

        ' A failed device check skips the write and the final messages and goes straight to
        ' closing the link.
        If Comm_DeviceCheck() <> EnumCOMM_RESPONSE.COMM_RES_OK Then
            retVal = 0
            GoTo FuncEnd
        End If

        RetryCount = 0
        retVal = -1
        ' Only timeouts repeat the write, up to RETRY_MAX timeouts counted in the shared
        ' RetryCount. DoEvents keeps the form responsive between attempts.
        Do
            Application.DoEvents()
            resdt = ""
            myStatus = Comm_WHC(SetData.Humi_LineType, HumiCoefs, resdt)

            Select Case myStatus
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    retVal = 1

                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                    retVal = 0
                    Call MyDispMessage(EnumMSGID.MSGID_ERROR_HUMI_COEFS)

                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                    RetryCount += 1S
                    If RetryCount >= RETRY_MAX Then Exit Do

                Case Else
                    retVal = 0

            End Select

        Loop While myStatus = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT

        ' Leaving the loop by Exit Do after the last timeout still has retVal -1, so it is forced
        ' to 0 here.
        If myStatus = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
            retVal = 0
        End If

        ' Comm_OCH(0, ...) is sent whatever the write result, and myCalHumiFlag is cleared so
        ' BtnCancel_Click does not send its own command afterwards.
        resdt = ""
        myStatus = Comm_OCH(0, resdt)

        myCalHumiFlag = False

        Call DispMessage_Finish_HumiCoefsSet(retVal)
        Call MyDispMessage(If(retVal = 1, EnumMSGID.MSGID_FINISH_HUMI_COEFS, EnumMSGID.MSGID_ERROR_HUMI_COEFS))
FuncEnd:
        Call Usb_DeviceClose()

        Return retVal
    End Function

    ''' <summary>
    ''' Disabling first restarts the 500 ms interval from now.
    ''' </summary>
    Private Sub Start_MeasureTimer()
        With TmrMeasure
            .Enabled = False
            .Interval = 500
            .Enabled = True
        End With
    End Sub
    Private Sub Stop_MeasureTimer()
        With TmrMeasure
            .Enabled = False
        End With
    End Sub
    ''' <summary>
    ''' Each tick allows one reading in MultiPoint_ManualSamplingProc, which clears the flag after
    ''' consuming it; ticks arriving while a reading is in progress collapse into one.
    ''' </summary>
    Private Sub TmrMeasure_Tick(sender As Object, e As EventArgs) Handles TmrMeasure.Tick
        myMeasureFlag = True
    End Sub

    Private Sub Start_SampleTimer()
        With TmrSampleInterval
            .Enabled = False
            .Interval = 1000
            .Enabled = True
        End With
    End Sub
    Private Sub Stop_SampleTimer()
        With TmrSampleInterval
            .Enabled = False
        End With
    End Sub
    ''' <summary>
    ''' Counts whole seconds of the run. The timeout flag is set only when the count equals the
    ''' limit; the sampling loop itself compares mySampleTime with mySampleTime_Limit.
    ''' </summary>
    Private Sub TmrSampleInterval_Tick(sender As Object, e As EventArgs) Handles TmrSampleInterval.Tick
        mySampleTime += 1

        If mySampleTime = mySampleTime_Limit Then
            mySampleTimeoutFlag = True
        End If
    End Sub

    ''' <summary>
    ''' The button for index stays enabled because it now serves as Stop for the running point.
    ''' </summary>
    Private Sub StartButton_AllDisable(index As Integer)
        Dim i As Integer

        For i = 1 To MAX_POINT_HUMI
            If i <> index Then
                BtnStartStop(i).Enabled = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Restores the buttons to the active point count of the current line type.
    ''' </summary>
    Private Sub StartButton_Enable()
        Dim i As Integer
        Dim tmpcnt As Integer

        tmpcnt = CboLineType.SelectedIndex + 2
        For i = 1 To tmpcnt
            BtnStartStop(i).Enabled = True
        Next
        For i = tmpcnt + 1 To MAX_POINT_HUMI
            BtnStartStop(i).Enabled = False
        Next
    End Sub
    Private Sub Button_Disable()
        GrpSampleSet.Enabled = False
        GrpCoefs.Enabled = False
        BtnNewSample.Enabled = False
        BtnFileSave.Enabled = False
        BtnSet.Enabled = False
        BtnOK.Enabled = False
        BtnCancel.Enabled = False
    End Sub
    ''' <summary>
    ''' Does not re-enable file save, write or OK; those return only when BtnCal_Click (or, for OK,
    ''' BtnSet_Click) enables them.
    ''' </summary>
    Private Sub Button_Enable()
        GrpSampleSet.Enabled = True
        GrpCoefs.Enabled = True
        BtnNewSample.Enabled = True
        BtnCancel.Enabled = True
    End Sub

    Private Sub Clear_SampleFinishFlag()
        Dim i As Integer

        For i = 1 To MAX_POINT_HUMI
            mySampleFinishFlag(i) = False
        Next
    End Sub
    ''' <summary>
    ''' True when points 1 to cnt are all marked; a count of 0 gives True.
    ''' </summary>
    Private Function Check_TotalSampleFinish(cnt As Integer) As Boolean
        Dim ret As Boolean
        Dim i As Int16

        ret = True
        For i = 1 To cnt
            If mySampleFinishFlag(i) = False Then
                ret = False
                Exit For
            End If
        Next

        Return ret
    End Function
    ''' <summary>
    ''' The entry order matters: the selected index plus two is the point count, and the index
    ''' itself is saved and passed to Comm_WHC as the line type.
    ''' </summary>
    Private Sub Make_cboLineType_List()
        With CboLineType
            .Items.Clear()
            .Items.Add("直線")
            .Items.Add("1点折れ線")
            .Items.Add("2点折れ線")
            .Items.Add("3点折れ線")
            .Items.Add("4点折れ線")
        End With
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then opens the device with Comm_OCH(1, ...), sets myCalHumiFlag and
    ''' sends Comm_HCI. Returns True only when both replies are OK. A No answer or a failed device
    ''' check returns False without a message. Every path closes the USB link and unlocks the
    ''' controls.
    ''' </summary>
    Private Function Humi_CoefsReset() As Boolean
        Dim retVal As Boolean
        Dim result As MsgBoxResult
        Dim result_str As String

        retVal = False

        GrpSample.Enabled = False
        GrpCoefs.Enabled = False
        BtnOK.Enabled = False
        BtnCancel.Enabled = False
        result = DispMessage_Query_HumiCoefsReset()
        If result = MsgBoxResult.Yes Then
            If Comm_DeviceCheck() = EnumCOMM_RESPONSE.COMM_RES_OK Then
                result_str = ""
                If Comm_OCH(1, result_str) <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                    Call DispMessage_Error_CommTimeout()
                    GoTo FuncEnd
                End If
                ' Set as soon as the device state is opened. Even if Comm_HCI then fails, Cancel
                ' or a later write still sends the closing command.
                myCalHumiFlag = True

                '加湿用補正係数を全て１に設定
                result_str = ""
                If Comm_HCI(result_str) <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                    Call DispMessage_Error_CommTimeout()
                    GoTo FuncEnd
                End If

                '結果メッセージ表示
                Call DispMessage_Finish_HumiCoefsReset()

                retVal = True
            End If
        End If
FuncEnd:
        Usb_DeviceClose()
        GrpSample.Enabled = True
        GrpCoefs.Enabled = True
        BtnOK.Enabled = True
        BtnCancel.Enabled = True

        Return retVal
    End Function

#Region "プログレスバー"
    ''' <summary>
    ''' The bar maximum is the sample time in seconds, matching the values of mySampleTime passed to
    ''' Disp_PrgBar.
    ''' </summary>
    Private Sub Set_Prgbar()
        With PrgSampleTime
            .Enabled = True
            .Maximum = SetData.Humi_SampleTime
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
    ''' <summary>
    ''' mySampleTime can pass the maximum before the loop checks it, and assigning a Value above
    ''' Maximum throws, so the value is clamped.
    ''' </summary>
    Private Sub Disp_PrgBar(value As Integer)
        With PrgSampleTime
            If value > .Maximum Then
                value = .Maximum
            End If
            .Value = value
        End With
    End Sub

#End Region

#Region "手動サンプリング（変換器使用）"
    ''' <summary>
    ''' Runs one sampling of point Index synchronously. It locks the other controls, checks the
    ''' device, then starts both timers and loops until the run ends by time, a stop click or a
    ''' communication failure. Completion averages the readings into Humi_Ave and marks the point.
    ''' The cleanup at FuncEnd restores controls and closes the USB link on every path. Returns
    ''' False for a failed device check or a communication error, True otherwise.
    ''' </summary>
    Private Function MultiPoint_ManualSamplingProc(Index As Integer) As Boolean
        Dim ret As Boolean
        Dim i As Integer

        Dim tmpHumi As Single
        Dim commStatus As EnumCOMM_RESPONSE
        Dim sum As Single

        ret = True

        TxtHumi(Index).Text = ""

        Call Set_Prgbar()

        Call StartButton_AllDisable(Index)
        Call Button_Disable()

        BtnStartStop(Index).Text = STR_STOP_BTN
        TxtStdHumi(Index).Focus()

        ' On a failed check the state stays NONE and the function returns False before any timer
        ' starts.
        If Comm_DeviceCheck() <> EnumCOMM_RESPONSE.COMM_RES_OK Then
            Call MyDispMessage(EnumMSGID.MSGID_ERROR_COMM)
            ret = False
            GoTo FuncEnd
        End If

        mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY

        Call MyDispMessage(EnumMSGID.MSGID_EXEC_SAMPLE)

        ' Counters and flags are reset before the timers start, so the ticks of this run are
        ' counted from zero.
        myMeasureCount = 0
        mySampleTime = 0

        myMeasureFlag = False
        mySampleTimeoutFlag = False

        Call Start_MeasureTimer()
        Call Start_SampleTimer()

        Do
            ' Waits for the next 500 ms tick while keeping the form responsive; the stop click is
            ' handled during this wait.
            Do While myMeasureFlag = False
                Application.DoEvents()
            Loop
            myMeasureFlag = False

            RetryCount = 0

            ' Retries a timed-out read up to RETRY_MAX times, while any other failure stops the
            ' run at once. A successful reading is stored at the next index after myMeasureCount
            ' and shown live.
            Do
                Application.DoEvents()

                commStatus = Get_Humi(tmpHumi)

                If commStatus = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                    RetryCount += 1S

                    If RetryCount >= RETRY_MAX Then Exit Do
                ElseIf commStatus <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                    mySampleStatus = EnumSampleStatus.mcSAMPLE_ERROR_STOP

                    Exit Do
                Else
                    myMeasureCount += 1
                    myHumi(myMeasureCount) = tmpHumi

                    TxtHumi(Index).Text = myHumi(myMeasureCount).ToString(HUMI_FORMAT)
                End If
            Loop While commStatus <> EnumCOMM_RESPONSE.COMM_RES_OK

            Call Disp_PrgBar(mySampleTime)

            ' Leaving the retry loop without OK means the timeouts ran out, which ends the run as
            ' a communication error.
            If commStatus <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                mySampleStatus = EnumSampleStatus.mcSAMPLE_ERROR_STOP
            End If

            ' The run ends by elapsed seconds, not by the number of readings taken, unless it
            ' was stopped or failed first.
            If mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY AndAlso mySampleTime >= mySampleTime_Limit Then
                mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
            End If

        Loop While mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY

        Call Stop_MeasureTimer()
        Call Stop_SampleTimer()


        ' Case Else is reached only in state NONE. That state is set above only after an OK read,
        ' so myMeasureCount is at least 1 and the average never divides by zero. For example,
        ' readings 52.1, 52.3 and 52.2 average to 52.2.
        Select Case mySampleStatus
            Case EnumSampleStatus.mcSAMPLE_STOP
                Call DispMessage_Stop_Sample()

                Call MyDispMessage(EnumMSGID.MSGID_STOP_SAMPLE)

            Case EnumSampleStatus.mcSAMPLE_ERROR_STOP
                LblPointNo(Index).BackColor = Color.Red
                RetryCount = 0
                Call MyDispMessage(EnumMSGID.MSGID_ERROR_COMM)
                ret = False
            Case Else
                mySampleFinishFlag(Index) = True
                LblPointNo(Index).BackColor = Color.LightGreen
                sum = 0
                For i = 1 To myMeasureCount
                    sum += myHumi(i)
                Next
                Humi_Ave(Index) = sum / myMeasureCount
                TxtHumi(Index).Text = Humi_Ave(Index).ToString(HUMI_FORMAT)
                mySampleStatus = EnumSampleStatus.mcSAMPLE_FINISH
                Call MyDispMessage(EnumMSGID.MSGID_FINISH_SAMPLE)

        End Select
' Reached from every path, including the early exit on a failed device check.
FuncEnd:
        Call Reset_PrgBar()
        Call StartButton_Enable()
        Call Button_Enable()

        BtnStartStop(Index).Text = STR_START_BTN

        Call Usb_DeviceClose()

        Return ret
    End Function
    ''' <summary>
    ''' Only records the request; the loop in MultiPoint_ManualSamplingProc sees it after its
    ''' current wait or reading.
    ''' </summary>
    Private Sub MultiPoint_SamplingStop()
        mySampleStatus = EnumSampleStatus.mcSAMPLE_STOP
    End Sub

#End Region

#Region "メッセージ表示"
    ''' <summary>
    ''' Shows each message on both labels, except the coefficient results, which clear the sampling
    ''' label. Unknown IDs change nothing.
    ''' </summary>
    Private Sub MyDispMessage(MsgId As EnumMSGID)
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

            Case EnumMSGID.MSGID_FINISH_HUMI_COEFS
                LblMessage.Text = MSG_FINISH_HUMI_COEFS
                LblSampleMessage.Text = ""

            Case EnumMSGID.MSGID_ERROR_COMM
                LblMessage.Text = MSG_ERROR_COMM
                LblSampleMessage.Text = MSG_ERROR_COMM

            Case EnumMSGID.MSGID_ERROR_HUMI_COEFS
                LblMessage.Text = MSG_ERROR_HUMI_COEFS
                LblSampleMessage.Text = ""

            Case Else
                ' 処理なし

        End Select
    End Sub
#End Region
#End Region

#Region "作業者名"
    Private Sub MakeOperator()
        Dim oper As String

        ' Adds each stored operator name in stored order.
        For Each oper In OperatorInfo.OperatorNames
            CboOperatorName.Items.Add(oper)
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the stored list from the combo items, skipping blanks; an empty combo keeps the
    ''' previous list. The current text becomes the last operator and is saved.
    ''' </summary>
    Private Sub Update_OperatorInfo()
        Dim i As Integer

        With OperatorInfo
            If CboOperatorName.Items.Count > 0 Then
                .OperatorNames = New Collection
                For i = 0 To CboOperatorName.Items.Count - 1
                    If Trim(CboOperatorName.Items.Item(i).ToString) <> "" Then
                        .OperatorNames.Add(CboOperatorName.Items.Item(i))
                    End If
                Next
            End If

            .LastOperator = CboOperatorName.Text

            Call Reg_Save_OperatorInfo()
        End With
    End Sub

    Private Sub CboOperatorName_KeyDown(sender As Object, e As KeyEventArgs) Handles CboOperatorName.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub

        Call OperatorName_Add(CboOperatorName.Text)
    End Sub
    ''' <summary>
    ''' Leaving the box or pressing Enter adds the typed name, so a new operator ends up in the list
    ''' saved by BtnOK_Click.
    ''' </summary>
    Private Sub CboOperatorName_Validating(sender As Object, e As CancelEventArgs) Handles CboOperatorName.Validating
        Call OperatorName_Add(CboOperatorName.Text)
    End Sub
    ''' <summary>
    ''' Trims the name, adds it when no item equals it, and selects it either way. An empty name is
    ''' added as an empty item, which Update_OperatorInfo later drops.
    ''' </summary>
    Private Sub OperatorName_Add(Name As String)
        With CboOperatorName
            .Text = Trim(Name)

            If .Items.IndexOf(.Text) = -1 Then
                .Items.Add(.Text)
                .SelectedItem = .Text
            Else
                .SelectedItem = .Text
            End If
        End With
    End Sub
#End Region

#Region "校正結果"
    ''' <summary>
    ''' Refresh repaints at once, so the result is visible while long steps run.
    ''' </summary>
    Private Sub CalResult_Clear()
        TxtHumiCoefs.Text = ""
        TxtHumiCoefs.Refresh()
    End Sub
    Private Sub CalResult_Header()
        Call CalResult_Clear()
        Call CalResult_Add("校正日," + DateTimePicker.Text)
        ' Uses & so a missing selection (Nothing) becomes an empty field instead of failing.
        Call CalResult_Add("作業者名," & CboOperatorName.SelectedItem)
        Call CalResult_Add("備考," + TxtMemo.Text)
        Call CalResult_Add("折れ線タイプ," + CboLineType.SelectedIndex.ToString())
        Call CalResult_Add("")
    End Sub

    Private Sub CalResult_Add(str As String)
        TxtHumiCoefs.Text += str + vbCrLf
        TxtHumiCoefs.Refresh()
    End Sub
    ''' <summary>
    ''' Puts a line in front of the existing result; used for the saved file name.
    ''' </summary>
    Private Sub CalResult_Insert(str As String)
        TxtHumiCoefs.Text = str + vbCrLf + TxtHumiCoefs.Text
        TxtHumiCoefs.Refresh()
    End Sub

#End Region

#Region "ファイル"
    Private Sub FileSave_Clear()
        FileSaveData = ""
    End Sub
    Private Sub FileSave_Header()
        Call FileSave_Clear()
        Call FileSave_Add("校正日," + DateTimePicker.Text)
        Call FileSave_Add("作業者名," & CboOperatorName.SelectedItem)
        ' The memo is wrapped in double quotes so commas inside it stay in one CSV field.
        Call FileSave_Add("備考,""" + TxtMemo.Text + """")
        Call FileSave_Add("折れ線タイプ," + CboLineType.SelectedIndex.ToString())
        Call FileSave_Add("")
    End Sub

    Private Sub FileSave_Add(str As String)
        FileSaveData += str + vbCrLf
    End Sub

    ''' <summary>
    ''' Returns 0 after the file is written, 1 when writing throws and 2 on Cancel.
    ''' </summary>
    Private Function FileResult_DataSave(InitFileName As String) As Integer
        Dim retStatus As Integer
        Dim fName As String
        Dim retDialog As DialogResult
        Dim fpath As String
        Dim tmppath() As String
        Dim FileNumber As Integer
        Dim i As Integer

        With DlgFileSave

            .AddExtension = True
            .Filter = "csvﾌｧｲﾙ(*.csv)|*.csv|ﾃｷｽﾄﾌｧｲﾙ(*.txt)|*.txt|全てのﾌｧｲﾙ(*.*)|*.*"
            .FilterIndex = 0
            .InitialDirectory = DataSaveFolder
            .FileName = InitFileName
            .Title = "保存先ファイルを指定して下さい"

            retDialog = .ShowDialog()
            Select Case retDialog
                Case DialogResult.OK
                    fpath = DlgFileSave.FileName
                    ' The file name is the part after the last backslash. It is inserted at the
                    ' top of the displayed result before the write is attempted, so it appears
                    ' even if writing fails.
                    tmppath = fpath.Split("\"c)
                    fName = tmppath(tmppath.GetUpperBound(0))

                    Call CalResult_Insert("ﾌｧｲﾙ名," + fName)

                    Try
                        FileNumber = FreeFile()
                        FileOpen(FileNumber, fpath, OpenMode.Output)
                        ' PrintLine writes the whole buffer and then one more line break.
                        PrintLine(FileNumber, FileSaveData)
                        FileClose(FileNumber)

                        ' After a successful write, the folder (every path segment but the last,
                        ' each followed by a backslash) is remembered and saved, so the next
                        ' dialog opens there.
                        DataSaveFolder = ""
                        For i = 0 To tmppath.GetUpperBound(0) - 1
                            DataSaveFolder += tmppath(i) + "\"
                        Next
                        Call Reg_Save_DataSaveFolder()

                        retStatus = 0
                    Catch ex As Exception
                        FileClose(FileNumber)
                        retStatus = 1
                    End Try

                Case DialogResult.Cancel
                    retStatus = 2
                Case Else
                    ' 処理なし

            End Select
        End With

        Return retStatus
    End Function

#End Region

End Class
