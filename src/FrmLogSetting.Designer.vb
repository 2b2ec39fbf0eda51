<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblSetLogIntervalUnit = New System.Windows.Forms.Label()
        Me.OptTimerLogging = New System.Windows.Forms.RadioButton()
        Me.OptNormalLogging = New System.Windows.Forms.RadioButton()
        Me.GrpLoggingTime = New System.Windows.Forms.GroupBox()
        Me.ChkDateEnable = New System.Windows.Forms.CheckBox()
        Me.LblLastSaveDateTime = New System.Windows.Forms.Label()
        Me.LblLastSaveDateTimeTitle = New System.Windows.Forms.Label()
        Me.LblLogEndTimeUnit = New System.Windows.Forms.Label()
        Me.UdLogTime = New System.Windows.Forms.NumericUpDown()
        Me.OptLogTime = New System.Windows.Forms.RadioButton()
        Me.OptEndDateTime = New System.Windows.Forms.RadioButton()
        Me.DateTimePicker_StartTime = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_EndTime = New System.Windows.Forms.DateTimePicker()
        Me.LblStartTimeTitle = New System.Windows.Forms.Label()
        Me.BtnSet = New System.Windows.Forms.Button()
        Me.UdLogInterval = New System.Windows.Forms.NumericUpDown()
        Me.GrpSetup = New System.Windows.Forms.GroupBox()
        Me.GrpLogInterval = New System.Windows.Forms.GroupBox()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.GrpLoggingTime.SuspendLayout()
        CType(Me.UdLogTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UdLogInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSetup.SuspendLayout()
        Me.GrpLogInterval.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblSetLogIntervalUnit
        '
        Me.LblSetLogIntervalUnit.AutoSize = True
        Me.LblSetLogIntervalUnit.Location = New System.Drawing.Point(114, 34)
        Me.LblSetLogIntervalUnit.Name = "LblSetLogIntervalUnit"
        Me.LblSetLogIntervalUnit.Size = New System.Drawing.Size(17, 12)
        Me.LblSetLogIntervalUnit.TabIndex = 10
        Me.LblSetLogIntervalUnit.Text = "秒"
        '
        'OptTimerLogging
        '
        Me.OptTimerLogging.AutoSize = True
        Me.OptTimerLogging.Location = New System.Drawing.Point(21, 48)
        Me.OptTimerLogging.Name = "OptTimerLogging"
        Me.OptTimerLogging.Size = New System.Drawing.Size(120, 16)
        Me.OptTimerLogging.TabIndex = 9
        Me.OptTimerLogging.Tag = "1"
        Me.OptTimerLogging.Text = "タイマー自動ロギング"
        Me.OptTimerLogging.UseVisualStyleBackColor = True
        '
        'OptNormalLogging
        '
        Me.OptNormalLogging.AutoSize = True
        Me.OptNormalLogging.Checked = True
        Me.OptNormalLogging.Location = New System.Drawing.Point(21, 26)
        Me.OptNormalLogging.Name = "OptNormalLogging"
        Me.OptNormalLogging.Size = New System.Drawing.Size(84, 16)
        Me.OptNormalLogging.TabIndex = 8
        Me.OptNormalLogging.TabStop = True
        Me.OptNormalLogging.Tag = "0"
        Me.OptNormalLogging.Text = "手動ロギング"
        Me.OptNormalLogging.UseVisualStyleBackColor = True
        '
        'GrpLoggingTime
        '
        Me.GrpLoggingTime.Controls.Add(Me.ChkDateEnable)
        Me.GrpLoggingTime.Controls.Add(Me.LblLastSaveDateTime)
        Me.GrpLoggingTime.Controls.Add(Me.LblLastSaveDateTimeTitle)
        Me.GrpLoggingTime.Controls.Add(Me.LblLogEndTimeUnit)
        Me.GrpLoggingTime.Controls.Add(Me.UdLogTime)
        Me.GrpLoggingTime.Controls.Add(Me.OptLogTime)
        Me.GrpLoggingTime.Controls.Add(Me.OptEndDateTime)
        Me.GrpLoggingTime.Controls.Add(Me.DateTimePicker_StartTime)
        Me.GrpLoggingTime.Controls.Add(Me.DateTimePicker_EndTime)
        Me.GrpLoggingTime.Controls.Add(Me.LblStartTimeTitle)
        Me.GrpLoggingTime.Location = New System.Drawing.Point(38, 70)
        Me.GrpLoggingTime.Name = "GrpLoggingTime"
        Me.GrpLoggingTime.Size = New System.Drawing.Size(307, 159)
        Me.GrpLoggingTime.TabIndex = 7
        Me.GrpLoggingTime.TabStop = False
        Me.GrpLoggingTime.Text = "タイマー自動ロギング条件設定"
        '
        'ChkDateEnable
        '
        Me.ChkDateEnable.AutoSize = True
        Me.ChkDateEnable.Location = New System.Drawing.Point(34, 18)
        Me.ChkDateEnable.Name = "ChkDateEnable"
        Me.ChkDateEnable.Size = New System.Drawing.Size(143, 16)
        Me.ChkDateEnable.TabIndex = 16
        Me.ChkDateEnable.Text = "日付の設定を有効にする"
        Me.ChkDateEnable.UseVisualStyleBackColor = True
        '
        'LblLastSaveDateTime
        '
        Me.LblLastSaveDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblLastSaveDateTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblLastSaveDateTime.Location = New System.Drawing.Point(113, 122)
        Me.LblLastSaveDateTime.Name = "LblLastSaveDateTime"
        Me.LblLastSaveDateTime.Size = New System.Drawing.Size(182, 22)
        Me.LblLastSaveDateTime.TabIndex = 13
        Me.LblLastSaveDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblLastSaveDateTimeTitle
        '
        Me.LblLastSaveDateTimeTitle.AutoSize = True
        Me.LblLastSaveDateTimeTitle.Location = New System.Drawing.Point(14, 129)
        Me.LblLastSaveDateTimeTitle.Name = "LblLastSaveDateTimeTitle"
        Me.LblLastSaveDateTimeTitle.Size = New System.Drawing.Size(77, 12)
        Me.LblLastSaveDateTimeTitle.TabIndex = 12
        Me.LblLastSaveDateTimeTitle.Text = "最終保存日時"
        '
        'LblLogEndTimeUnit
        '
        Me.LblLogEndTimeUnit.AutoSize = True
        Me.LblLogEndTimeUnit.Location = New System.Drawing.Point(278, 102)
        Me.LblLogEndTimeUnit.Name = "LblLogEndTimeUnit"
        Me.LblLogEndTimeUnit.Size = New System.Drawing.Size(17, 12)
        Me.LblLogEndTimeUnit.TabIndex = 11
        Me.LblLogEndTimeUnit.Text = "分"
        '
        'UdLogTime
        '
        Me.UdLogTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UdLogTime.Location = New System.Drawing.Point(185, 96)
        Me.UdLogTime.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.UdLogTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UdLogTime.Name = "UdLogTime"
        Me.UdLogTime.Size = New System.Drawing.Size(87, 22)
        Me.UdLogTime.TabIndex = 10
        Me.UdLogTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UdLogTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'OptLogTime
        '
        Me.OptLogTime.AutoSize = True
        Me.OptLogTime.Location = New System.Drawing.Point(16, 96)
        Me.OptLogTime.Name = "OptLogTime"
        Me.OptLogTime.Size = New System.Drawing.Size(71, 16)
        Me.OptLogTime.TabIndex = 9
        Me.OptLogTime.Tag = "1"
        Me.OptLogTime.Text = "終了時間"
        Me.OptLogTime.UseVisualStyleBackColor = True
        '
        'OptEndDateTime
        '
        Me.OptEndDateTime.AutoSize = True
        Me.OptEndDateTime.Checked = True
        Me.OptEndDateTime.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OptEndDateTime.Location = New System.Drawing.Point(16, 74)
        Me.OptEndDateTime.Name = "OptEndDateTime"
        Me.OptEndDateTime.Size = New System.Drawing.Size(71, 16)
        Me.OptEndDateTime.TabIndex = 8
        Me.OptEndDateTime.TabStop = True
        Me.OptEndDateTime.Tag = "0"
        Me.OptEndDateTime.Text = "終了日時"
        Me.OptEndDateTime.UseVisualStyleBackColor = True
        '
        'DateTimePicker_StartTime
        '
        Me.DateTimePicker_StartTime.CustomFormat = "  yyyy/MM/dd HH:mm:ss"
        Me.DateTimePicker_StartTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker_StartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_StartTime.Location = New System.Drawing.Point(113, 40)
        Me.DateTimePicker_StartTime.Name = "DateTimePicker_StartTime"
        Me.DateTimePicker_StartTime.ShowUpDown = True
        Me.DateTimePicker_StartTime.Size = New System.Drawing.Size(182, 22)
        Me.DateTimePicker_StartTime.TabIndex = 3
        '
        'DateTimePicker_EndTime
        '
        Me.DateTimePicker_EndTime.CustomFormat = "  yyyy/MM/dd HH:mm:ss"
        Me.DateTimePicker_EndTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker_EndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_EndTime.Location = New System.Drawing.Point(113, 68)
        Me.DateTimePicker_EndTime.Name = "DateTimePicker_EndTime"
        Me.DateTimePicker_EndTime.ShowUpDown = True
        Me.DateTimePicker_EndTime.Size = New System.Drawing.Size(182, 22)
        Me.DateTimePicker_EndTime.TabIndex = 4
        '
        'LblStartTimeTitle
        '
        Me.LblStartTimeTitle.AutoSize = True
        Me.LblStartTimeTitle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblStartTimeTitle.Location = New System.Drawing.Point(14, 49)
        Me.LblStartTimeTitle.Name = "LblStartTimeTitle"
        Me.LblStartTimeTitle.Size = New System.Drawing.Size(53, 12)
        Me.LblStartTimeTitle.TabIndex = 5
        Me.LblStartTimeTitle.Text = "開始日時"
        Me.LblStartTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnSet
        '
        Me.BtnSet.Location = New System.Drawing.Point(413, 150)
        Me.BtnSet.Name = "BtnSet"
        Me.BtnSet.Size = New System.Drawing.Size(104, 42)
        Me.BtnSet.TabIndex = 2
        Me.BtnSet.Text = "本体に設定"
        Me.BtnSet.UseVisualStyleBackColor = True
        '
        'UdLogInterval
        '
        Me.UdLogInterval.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UdLogInterval.Location = New System.Drawing.Point(38, 29)
        Me.UdLogInterval.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.UdLogInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UdLogInterval.Name = "UdLogInterval"
        Me.UdLogInterval.Size = New System.Drawing.Size(70, 22)
        Me.UdLogInterval.TabIndex = 1
        Me.UdLogInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UdLogInterval.Value = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'GrpSetup
        '
        Me.GrpSetup.Controls.Add(Me.OptNormalLogging)
        Me.GrpSetup.Controls.Add(Me.GrpLoggingTime)
        Me.GrpSetup.Controls.Add(Me.OptTimerLogging)
        Me.GrpSetup.Location = New System.Drawing.Point(12, 12)
        Me.GrpSetup.Name = "GrpSetup"
        Me.GrpSetup.Size = New System.Drawing.Size(368, 248)
        Me.GrpSetup.TabIndex = 15
        Me.GrpSetup.TabStop = False
        Me.GrpSetup.Text = "ロギングモード"
        '
        'GrpLogInterval
        '
        Me.GrpLogInterval.Controls.Add(Me.UdLogInterval)
        Me.GrpLogInterval.Controls.Add(Me.LblSetLogIntervalUnit)
        Me.GrpLogInterval.Location = New System.Drawing.Point(386, 12)
        Me.GrpLogInterval.Name = "GrpLogInterval"
        Me.GrpLogInterval.Size = New System.Drawing.Size(157, 72)
        Me.GrpLogInterval.TabIndex = 16
        Me.GrpLogInterval.TabStop = False
        Me.GrpLogInterval.Text = "ロギング間隔"
        '
        'BtnBack
        '
        Me.BtnBack.Location = New System.Drawing.Point(413, 217)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(104, 42)
        Me.BtnBack.TabIndex = 24
        Me.BtnBack.Text = "戻る"
        '
        'FrmLogSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 280)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnSet)
        Me.Controls.Add(Me.GrpLogInterval)
        Me.Controls.Add(Me.GrpSetup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLogSetting"
        Me.Text = "ロギング設定"
        Me.GrpLoggingTime.ResumeLayout(False)
        Me.GrpLoggingTime.PerformLayout()
        CType(Me.UdLogTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UdLogInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSetup.ResumeLayout(False)
        Me.GrpSetup.PerformLayout()
        Me.GrpLogInterval.ResumeLayout(False)
        Me.GrpLogInterval.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LblSetLogIntervalUnit As System.Windows.Forms.Label
    Friend WithEvents OptTimerLogging As System.Windows.Forms.RadioButton
    Friend WithEvents OptNormalLogging As System.Windows.Forms.RadioButton
    Friend WithEvents GrpLoggingTime As System.Windows.Forms.GroupBox
    Friend WithEvents LblLastSaveDateTime As System.Windows.Forms.Label
    Friend WithEvents LblLastSaveDateTimeTitle As System.Windows.Forms.Label
    Friend WithEvents LblLogEndTimeUnit As System.Windows.Forms.Label
    Friend WithEvents UdLogTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents OptLogTime As System.Windows.Forms.RadioButton
    Friend WithEvents OptEndDateTime As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker_StartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker_EndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblStartTimeTitle As System.Windows.Forms.Label
    Friend WithEvents BtnSet As System.Windows.Forms.Button
    Friend WithEvents UdLogInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpSetup As System.Windows.Forms.GroupBox
    Friend WithEvents GrpLogInterval As System.Windows.Forms.GroupBox
    Friend WithEvents ChkDateEnable As System.Windows.Forms.CheckBox
    Friend WithEvents BtnBack As System.Windows.Forms.Button
End Class
