<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDetail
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
        Me.LblAsc = New System.Windows.Forms.Label()
        Me.LblAscTitle = New System.Windows.Forms.Label()
        Me.LblLogIntervalUnit = New System.Windows.Forms.Label()
        Me.LblLogInterval = New System.Windows.Forms.Label()
        Me.LblLogIntervalTitle = New System.Windows.Forms.Label()
        Me.LblDeviceClock = New System.Windows.Forms.Label()
        Me.LblDeviceClockTitle = New System.Windows.Forms.Label()
        Me.LblLogFileCount = New System.Windows.Forms.Label()
        Me.LblLogFileCountTitle = New System.Windows.Forms.Label()
        Me.LblDeviceVersion = New System.Windows.Forms.Label()
        Me.LblDeviceVersionTitle = New System.Windows.Forms.Label()
        Me.LblLogModeTitle = New System.Windows.Forms.Label()
        Me.LblLogMode = New System.Windows.Forms.Label()
        Me.LblLogEndTimeUnit = New System.Windows.Forms.Label()
        Me.LblLogEndTime = New System.Windows.Forms.Label()
        Me.LblLogEndTimeTitle = New System.Windows.Forms.Label()
        Me.LblLogEndDateTime = New System.Windows.Forms.Label()
        Me.LblLogStartDateTime = New System.Windows.Forms.Label()
        Me.LblLogEndDateTimeTitle = New System.Windows.Forms.Label()
        Me.LblLogStartDateTimeTitle = New System.Windows.Forms.Label()
        Me.LblFanTitle = New System.Windows.Forms.Label()
        Me.LblFan = New System.Windows.Forms.Label()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.LblDateEnableTitle = New System.Windows.Forms.Label()
        Me.LblDateEnable = New System.Windows.Forms.Label()
        Me.LblLogLedModeTitle = New System.Windows.Forms.Label()
        Me.LblLogLedMode = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LblAsc
        '
        Me.LblAsc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAsc.Location = New System.Drawing.Point(118, 221)
        Me.LblAsc.Name = "LblAsc"
        Me.LblAsc.Size = New System.Drawing.Size(51, 20)
        Me.LblAsc.TabIndex = 76
        Me.LblAsc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblAscTitle
        '
        Me.LblAscTitle.AutoSize = True
        Me.LblAscTitle.Location = New System.Drawing.Point(11, 225)
        Me.LblAscTitle.Name = "LblAscTitle"
        Me.LblAscTitle.Size = New System.Drawing.Size(99, 12)
        Me.LblAscTitle.TabIndex = 75
        Me.LblAscTitle.Text = "CO2自動校正機能"
        '
        'LblLogIntervalUnit
        '
        Me.LblLogIntervalUnit.AutoSize = True
        Me.LblLogIntervalUnit.Location = New System.Drawing.Point(142, 88)
        Me.LblLogIntervalUnit.Name = "LblLogIntervalUnit"
        Me.LblLogIntervalUnit.Size = New System.Drawing.Size(17, 12)
        Me.LblLogIntervalUnit.TabIndex = 41
        Me.LblLogIntervalUnit.Text = "秒"
        '
        'LblLogInterval
        '
        Me.LblLogInterval.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLogInterval.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblLogInterval.Location = New System.Drawing.Point(87, 82)
        Me.LblLogInterval.Name = "LblLogInterval"
        Me.LblLogInterval.Size = New System.Drawing.Size(48, 20)
        Me.LblLogInterval.TabIndex = 40
        Me.LblLogInterval.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLogIntervalTitle
        '
        Me.LblLogIntervalTitle.AutoSize = True
        Me.LblLogIntervalTitle.Location = New System.Drawing.Point(11, 88)
        Me.LblLogIntervalTitle.Name = "LblLogIntervalTitle"
        Me.LblLogIntervalTitle.Size = New System.Drawing.Size(66, 12)
        Me.LblLogIntervalTitle.TabIndex = 39
        Me.LblLogIntervalTitle.Text = "ロギング間隔"
        '
        'LblDeviceClock
        '
        Me.LblDeviceClock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDeviceClock.Location = New System.Drawing.Point(87, 33)
        Me.LblDeviceClock.Name = "LblDeviceClock"
        Me.LblDeviceClock.Size = New System.Drawing.Size(154, 20)
        Me.LblDeviceClock.TabIndex = 37
        Me.LblDeviceClock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblDeviceClockTitle
        '
        Me.LblDeviceClockTitle.AutoSize = True
        Me.LblDeviceClockTitle.Location = New System.Drawing.Point(11, 37)
        Me.LblDeviceClockTitle.Name = "LblDeviceClockTitle"
        Me.LblDeviceClockTitle.Size = New System.Drawing.Size(29, 12)
        Me.LblDeviceClockTitle.TabIndex = 36
        Me.LblDeviceClockTitle.Text = "時刻"
        '
        'LblLogFileCount
        '
        Me.LblLogFileCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLogFileCount.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblLogFileCount.Location = New System.Drawing.Point(87, 58)
        Me.LblLogFileCount.Name = "LblLogFileCount"
        Me.LblLogFileCount.Size = New System.Drawing.Size(48, 20)
        Me.LblLogFileCount.TabIndex = 8
        Me.LblLogFileCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLogFileCountTitle
        '
        Me.LblLogFileCountTitle.AutoSize = True
        Me.LblLogFileCountTitle.Location = New System.Drawing.Point(11, 62)
        Me.LblLogFileCountTitle.Name = "LblLogFileCountTitle"
        Me.LblLogFileCountTitle.Size = New System.Drawing.Size(69, 12)
        Me.LblLogFileCountTitle.TabIndex = 7
        Me.LblLogFileCountTitle.Text = "ログファイル数"
        '
        'LblDeviceVersion
        '
        Me.LblDeviceVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDeviceVersion.Location = New System.Drawing.Point(87, 9)
        Me.LblDeviceVersion.Name = "LblDeviceVersion"
        Me.LblDeviceVersion.Size = New System.Drawing.Size(48, 20)
        Me.LblDeviceVersion.TabIndex = 6
        Me.LblDeviceVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblDeviceVersionTitle
        '
        Me.LblDeviceVersionTitle.AutoSize = True
        Me.LblDeviceVersionTitle.Location = New System.Drawing.Point(11, 13)
        Me.LblDeviceVersionTitle.Name = "LblDeviceVersionTitle"
        Me.LblDeviceVersionTitle.Size = New System.Drawing.Size(50, 12)
        Me.LblDeviceVersionTitle.TabIndex = 5
        Me.LblDeviceVersionTitle.Text = "バージョン"
        '
        'LblLogModeTitle
        '
        Me.LblLogModeTitle.AutoSize = True
        Me.LblLogModeTitle.Location = New System.Drawing.Point(11, 115)
        Me.LblLogModeTitle.Name = "LblLogModeTitle"
        Me.LblLogModeTitle.Size = New System.Drawing.Size(70, 12)
        Me.LblLogModeTitle.TabIndex = 69
        Me.LblLogModeTitle.Text = "ロギングモード"
        '
        'LblLogMode
        '
        Me.LblLogMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLogMode.Location = New System.Drawing.Point(87, 111)
        Me.LblLogMode.Name = "LblLogMode"
        Me.LblLogMode.Size = New System.Drawing.Size(106, 20)
        Me.LblLogMode.TabIndex = 68
        Me.LblLogMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblLogEndTimeUnit
        '
        Me.LblLogEndTimeUnit.AutoSize = True
        Me.LblLogEndTimeUnit.Location = New System.Drawing.Point(336, 159)
        Me.LblLogEndTimeUnit.Name = "LblLogEndTimeUnit"
        Me.LblLogEndTimeUnit.Size = New System.Drawing.Size(17, 12)
        Me.LblLogEndTimeUnit.TabIndex = 83
        Me.LblLogEndTimeUnit.Text = "分"
        '
        'LblLogEndTime
        '
        Me.LblLogEndTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLogEndTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblLogEndTime.Location = New System.Drawing.Point(283, 153)
        Me.LblLogEndTime.Name = "LblLogEndTime"
        Me.LblLogEndTime.Size = New System.Drawing.Size(47, 20)
        Me.LblLogEndTime.TabIndex = 82
        Me.LblLogEndTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLogEndTimeTitle
        '
        Me.LblLogEndTimeTitle.AutoSize = True
        Me.LblLogEndTimeTitle.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblLogEndTimeTitle.Location = New System.Drawing.Point(218, 159)
        Me.LblLogEndTimeTitle.Name = "LblLogEndTimeTitle"
        Me.LblLogEndTimeTitle.Size = New System.Drawing.Size(59, 13)
        Me.LblLogEndTimeTitle.TabIndex = 81
        Me.LblLogEndTimeTitle.Text = "終了時間"
        '
        'LblLogEndDateTime
        '
        Me.LblLogEndDateTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLogEndDateTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblLogEndDateTime.Location = New System.Drawing.Point(283, 131)
        Me.LblLogEndDateTime.Name = "LblLogEndDateTime"
        Me.LblLogEndDateTime.Size = New System.Drawing.Size(158, 20)
        Me.LblLogEndDateTime.TabIndex = 80
        Me.LblLogEndDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblLogStartDateTime
        '
        Me.LblLogStartDateTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLogStartDateTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblLogStartDateTime.Location = New System.Drawing.Point(283, 111)
        Me.LblLogStartDateTime.Name = "LblLogStartDateTime"
        Me.LblLogStartDateTime.Size = New System.Drawing.Size(158, 20)
        Me.LblLogStartDateTime.TabIndex = 79
        Me.LblLogStartDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblLogEndDateTimeTitle
        '
        Me.LblLogEndDateTimeTitle.AutoSize = True
        Me.LblLogEndDateTimeTitle.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblLogEndDateTimeTitle.Location = New System.Drawing.Point(218, 136)
        Me.LblLogEndDateTimeTitle.Name = "LblLogEndDateTimeTitle"
        Me.LblLogEndDateTimeTitle.Size = New System.Drawing.Size(59, 13)
        Me.LblLogEndDateTimeTitle.TabIndex = 78
        Me.LblLogEndDateTimeTitle.Text = "終了日時"
        '
        'LblLogStartDateTimeTitle
        '
        Me.LblLogStartDateTimeTitle.AutoSize = True
        Me.LblLogStartDateTimeTitle.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblLogStartDateTimeTitle.Location = New System.Drawing.Point(218, 115)
        Me.LblLogStartDateTimeTitle.Name = "LblLogStartDateTimeTitle"
        Me.LblLogStartDateTimeTitle.Size = New System.Drawing.Size(59, 13)
        Me.LblLogStartDateTimeTitle.TabIndex = 77
        Me.LblLogStartDateTimeTitle.Text = "開始日時"
        '
        'LblFanTitle
        '
        Me.LblFanTitle.AutoSize = True
        Me.LblFanTitle.Location = New System.Drawing.Point(12, 253)
        Me.LblFanTitle.Name = "LblFanTitle"
        Me.LblFanTitle.Size = New System.Drawing.Size(52, 12)
        Me.LblFanTitle.TabIndex = 84
        Me.LblFanTitle.Text = "吸引FAN"
        '
        'LblFan
        '
        Me.LblFan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFan.Location = New System.Drawing.Point(118, 249)
        Me.LblFan.Name = "LblFan"
        Me.LblFan.Size = New System.Drawing.Size(51, 20)
        Me.LblFan.TabIndex = 85
        Me.LblFan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnBack
        '
        Me.BtnBack.Location = New System.Drawing.Point(388, 230)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(75, 35)
        Me.BtnBack.TabIndex = 86
        Me.BtnBack.Text = "戻る"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'LblDateEnableTitle
        '
        Me.LblDateEnableTitle.AutoSize = True
        Me.LblDateEnableTitle.Location = New System.Drawing.Point(11, 139)
        Me.LblDateEnableTitle.Name = "LblDateEnableTitle"
        Me.LblDateEnableTitle.Size = New System.Drawing.Size(53, 12)
        Me.LblDateEnableTitle.TabIndex = 93
        Me.LblDateEnableTitle.Text = "日付設定"
        '
        'LblDateEnable
        '
        Me.LblDateEnable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDateEnable.Location = New System.Drawing.Point(87, 135)
        Me.LblDateEnable.Name = "LblDateEnable"
        Me.LblDateEnable.Size = New System.Drawing.Size(48, 20)
        Me.LblDateEnable.TabIndex = 94
        Me.LblDateEnable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblLogLedModeTitle
        '
        Me.LblLogLedModeTitle.AutoSize = True
        Me.LblLogLedModeTitle.Location = New System.Drawing.Point(11, 195)
        Me.LblLogLedModeTitle.Name = "LblLogLedModeTitle"
        Me.LblLogLedModeTitle.Size = New System.Drawing.Size(75, 12)
        Me.LblLogLedModeTitle.TabIndex = 97
        Me.LblLogLedModeTitle.Text = "ロギング時LED"
        '
        'LblLogLedMode
        '
        Me.LblLogLedMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLogLedMode.Location = New System.Drawing.Point(117, 191)
        Me.LblLogLedMode.Name = "LblLogLedMode"
        Me.LblLogLedMode.Size = New System.Drawing.Size(94, 20)
        Me.LblLogLedMode.TabIndex = 98
        Me.LblLogLedMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 277)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblLogLedMode)
        Me.Controls.Add(Me.LblLogLedModeTitle)
        Me.Controls.Add(Me.LblDateEnable)
        Me.Controls.Add(Me.LblDateEnableTitle)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.LblFan)
        Me.Controls.Add(Me.LblFanTitle)
        Me.Controls.Add(Me.LblLogEndTimeUnit)
        Me.Controls.Add(Me.LblLogEndTime)
        Me.Controls.Add(Me.LblLogEndTimeTitle)
        Me.Controls.Add(Me.LblLogEndDateTime)
        Me.Controls.Add(Me.LblLogStartDateTime)
        Me.Controls.Add(Me.LblLogEndDateTimeTitle)
        Me.Controls.Add(Me.LblLogStartDateTimeTitle)
        Me.Controls.Add(Me.LblLogModeTitle)
        Me.Controls.Add(Me.LblLogMode)
        Me.Controls.Add(Me.LblAsc)
        Me.Controls.Add(Me.LblAscTitle)
        Me.Controls.Add(Me.LblDeviceVersionTitle)
        Me.Controls.Add(Me.LblDeviceVersion)
        Me.Controls.Add(Me.LblLogFileCountTitle)
        Me.Controls.Add(Me.LblLogIntervalUnit)
        Me.Controls.Add(Me.LblLogFileCount)
        Me.Controls.Add(Me.LblLogInterval)
        Me.Controls.Add(Me.LblDeviceClockTitle)
        Me.Controls.Add(Me.LblLogIntervalTitle)
        Me.Controls.Add(Me.LblDeviceClock)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDetail"
        Me.Text = "本体詳細情報"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblAsc As Label
    Friend WithEvents LblAscTitle As Label
    Friend WithEvents LblLogIntervalUnit As Label
    Friend WithEvents LblLogInterval As Label
    Friend WithEvents LblLogIntervalTitle As Label
    Friend WithEvents LblDeviceClock As Label
    Friend WithEvents LblDeviceClockTitle As Label
    Friend WithEvents LblLogFileCount As Label
    Friend WithEvents LblLogFileCountTitle As Label
    Friend WithEvents LblDeviceVersion As Label
    Friend WithEvents LblDeviceVersionTitle As Label
    Friend WithEvents LblLogModeTitle As Label
    Friend WithEvents LblLogMode As Label
    Friend WithEvents LblLogEndTimeUnit As Label
    Friend WithEvents LblLogEndTime As Label
    Friend WithEvents LblLogEndTimeTitle As Label
    Friend WithEvents LblLogEndDateTime As Label
    Friend WithEvents LblLogStartDateTime As Label
    Friend WithEvents LblLogEndDateTimeTitle As Label
    Friend WithEvents LblLogStartDateTimeTitle As Label
    Friend WithEvents LblFanTitle As Label
    Friend WithEvents LblFan As Label
    Friend WithEvents BtnBack As Button
    Friend WithEvents LblDateEnableTitle As Label
    Friend WithEvents LblDateEnable As Label
    Friend WithEvents LblLogLedModeTitle As Label
    Friend WithEvents LblLogLedMode As Label
End Class
