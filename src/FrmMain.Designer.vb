<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.GrpDeviceInfo = New System.Windows.Forms.GroupBox()
        Me.BtnDetail = New System.Windows.Forms.Button()
        Me.LblLogModeTitle = New System.Windows.Forms.Label()
        Me.LblLogMode = New System.Windows.Forms.Label()
        Me.PnlMessage = New System.Windows.Forms.Panel()
        Me.LblEraseMessage = New System.Windows.Forms.Label()
        Me.PnlProgress = New System.Windows.Forms.Panel()
        Me.LblMessage = New System.Windows.Forms.Label()
        Me.PrgDataGetCount = New System.Windows.Forms.ProgressBar()
        Me.LblDataGetCount = New System.Windows.Forms.Label()
        Me.LblLogIntervalUnit = New System.Windows.Forms.Label()
        Me.LblLogInterval = New System.Windows.Forms.Label()
        Me.LblLogIntervalTitle = New System.Windows.Forms.Label()
        Me.LblClock = New System.Windows.Forms.Label()
        Me.LblClockTitle = New System.Windows.Forms.Label()
        Me.LblLogFileCount = New System.Windows.Forms.Label()
        Me.LblLogFileCountTitle = New System.Windows.Forms.Label()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.LblDeviceVersionTitle = New System.Windows.Forms.Label()
        Me.DgvLogFile = New System.Windows.Forms.DataGridView()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStartDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEndDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLogDataCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LblExitTitle = New System.Windows.Forms.Label()
        Me.LblUsbTitle = New System.Windows.Forms.Label()
        Me.TmrCommTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.LblVersionTitle = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnAscSet = New System.Windows.Forms.Button()
        Me.BtnFanSet = New System.Windows.Forms.Button()
        Me.BtnLedSet = New System.Windows.Forms.Button()
        Me.LblFileManageTitle = New System.Windows.Forms.Label()
        Me.TmrTick = New System.Windows.Forms.Timer(Me.components)
        Me.LblAdjustTitle = New System.Windows.Forms.Label()
        Me.GrpAsc = New System.Windows.Forms.GroupBox()
        Me.OptAscON = New System.Windows.Forms.RadioButton()
        Me.OptAscOFF = New System.Windows.Forms.RadioButton()
        Me.GrpFan = New System.Windows.Forms.GroupBox()
        Me.OptFanON = New System.Windows.Forms.RadioButton()
        Me.OptFanOFF = New System.Windows.Forms.RadioButton()
        Me.LblLogSettingTitle = New System.Windows.Forms.Label()
        Me.GrpLed = New System.Windows.Forms.GroupBox()
        Me.OptLedAutoOFF = New System.Windows.Forms.RadioButton()
        Me.OptLedON = New System.Windows.Forms.RadioButton()
        Me.OptLedOFF = New System.Windows.Forms.RadioButton()
        Me.LblMakerSetupTitle = New System.Windows.Forms.Label()
        Me.BtnMakerSetup = New System.Windows.Forms.Button()
        Me.BtnLogSetting = New System.Windows.Forms.Button()
        Me.BtnAdjust = New System.Windows.Forms.Button()
        Me.BtnFileManage = New System.Windows.Forms.Button()
        Me.BtnVersion = New System.Windows.Forms.Button()
        Me.BtnUSB = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnSetClock = New System.Windows.Forms.Button()
        Me.BtnLogErase = New System.Windows.Forms.Button()
        Me.BtnGetLogData = New System.Windows.Forms.Button()
        Me.BtnGetInfo = New System.Windows.Forms.Button()
        Me.GrpDeviceInfo.SuspendLayout()
        Me.PnlMessage.SuspendLayout()
        Me.PnlProgress.SuspendLayout()
        CType(Me.DgvLogFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpAsc.SuspendLayout()
        Me.GrpFan.SuspendLayout()
        Me.GrpLed.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpDeviceInfo
        '
        Me.GrpDeviceInfo.Controls.Add(Me.BtnDetail)
        Me.GrpDeviceInfo.Controls.Add(Me.LblLogModeTitle)
        Me.GrpDeviceInfo.Controls.Add(Me.LblLogMode)
        Me.GrpDeviceInfo.Controls.Add(Me.PnlMessage)
        Me.GrpDeviceInfo.Controls.Add(Me.PnlProgress)
        Me.GrpDeviceInfo.Controls.Add(Me.LblLogIntervalUnit)
        Me.GrpDeviceInfo.Controls.Add(Me.LblLogInterval)
        Me.GrpDeviceInfo.Controls.Add(Me.LblLogIntervalTitle)
        Me.GrpDeviceInfo.Controls.Add(Me.BtnSetClock)
        Me.GrpDeviceInfo.Controls.Add(Me.LblClock)
        Me.GrpDeviceInfo.Controls.Add(Me.LblClockTitle)
        Me.GrpDeviceInfo.Controls.Add(Me.BtnLogErase)
        Me.GrpDeviceInfo.Controls.Add(Me.BtnGetLogData)
        Me.GrpDeviceInfo.Controls.Add(Me.BtnGetInfo)
        Me.GrpDeviceInfo.Controls.Add(Me.LblLogFileCount)
        Me.GrpDeviceInfo.Controls.Add(Me.LblLogFileCountTitle)
        Me.GrpDeviceInfo.Controls.Add(Me.LblVersion)
        Me.GrpDeviceInfo.Controls.Add(Me.LblDeviceVersionTitle)
        Me.GrpDeviceInfo.Controls.Add(Me.DgvLogFile)
        Me.GrpDeviceInfo.Location = New System.Drawing.Point(12, 12)
        Me.GrpDeviceInfo.Name = "GrpDeviceInfo"
        Me.GrpDeviceInfo.Size = New System.Drawing.Size(514, 430)
        Me.GrpDeviceInfo.TabIndex = 2
        Me.GrpDeviceInfo.TabStop = False
        Me.GrpDeviceInfo.Text = "本体情報"
        '
        'BtnDetail
        '
        Me.BtnDetail.Enabled = False
        Me.BtnDetail.Location = New System.Drawing.Point(405, 100)
        Me.BtnDetail.Name = "BtnDetail"
        Me.BtnDetail.Size = New System.Drawing.Size(65, 27)
        Me.BtnDetail.TabIndex = 75
        Me.BtnDetail.Text = "詳細"
        Me.ToolTip1.SetToolTip(Me.BtnDetail, "PCX-1本体の設定等、詳細情報を表示します")
        Me.BtnDetail.UseVisualStyleBackColor = True
        '
        'LblLogModeTitle
        '
        Me.LblLogModeTitle.AutoSize = True
        Me.LblLogModeTitle.Location = New System.Drawing.Point(6, 87)
        Me.LblLogModeTitle.Name = "LblLogModeTitle"
        Me.LblLogModeTitle.Size = New System.Drawing.Size(70, 12)
        Me.LblLogModeTitle.TabIndex = 67
        Me.LblLogModeTitle.Text = "ロギングモード"
        '
        'LblLogMode
        '
        Me.LblLogMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLogMode.Location = New System.Drawing.Point(82, 83)
        Me.LblLogMode.Name = "LblLogMode"
        Me.LblLogMode.Size = New System.Drawing.Size(106, 20)
        Me.LblLogMode.TabIndex = 66
        Me.LblLogMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblLogMode, "本体に設定されているロギングモードを表示します")
        '
        'PnlMessage
        '
        Me.PnlMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlMessage.Controls.Add(Me.LblEraseMessage)
        Me.PnlMessage.Location = New System.Drawing.Point(5, 139)
        Me.PnlMessage.Name = "PnlMessage"
        Me.PnlMessage.Size = New System.Drawing.Size(497, 231)
        Me.PnlMessage.TabIndex = 14
        Me.PnlMessage.Visible = False
        '
        'LblEraseMessage
        '
        Me.LblEraseMessage.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblEraseMessage.Location = New System.Drawing.Point(3, 0)
        Me.LblEraseMessage.Name = "LblEraseMessage"
        Me.LblEraseMessage.Size = New System.Drawing.Size(487, 227)
        Me.LblEraseMessage.TabIndex = 0
        Me.LblEraseMessage.Text = "ログデータ削除中・・・"
        Me.LblEraseMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlProgress
        '
        Me.PnlProgress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlProgress.Controls.Add(Me.LblMessage)
        Me.PnlProgress.Controls.Add(Me.PrgDataGetCount)
        Me.PnlProgress.Controls.Add(Me.LblDataGetCount)
        Me.PnlProgress.Location = New System.Drawing.Point(6, 141)
        Me.PnlProgress.Name = "PnlProgress"
        Me.PnlProgress.Size = New System.Drawing.Size(497, 227)
        Me.PnlProgress.TabIndex = 14
        Me.PnlProgress.Visible = False
        '
        'LblMessage
        '
        Me.LblMessage.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMessage.Location = New System.Drawing.Point(7, 63)
        Me.LblMessage.Name = "LblMessage"
        Me.LblMessage.Size = New System.Drawing.Size(483, 41)
        Me.LblMessage.TabIndex = 0
        Me.LblMessage.Text = "メッセージ"
        Me.LblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrgDataGetCount
        '
        Me.PrgDataGetCount.Location = New System.Drawing.Point(7, 142)
        Me.PrgDataGetCount.Name = "PrgDataGetCount"
        Me.PrgDataGetCount.Size = New System.Drawing.Size(483, 23)
        Me.PrgDataGetCount.TabIndex = 14
        '
        'LblDataGetCount
        '
        Me.LblDataGetCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDataGetCount.Location = New System.Drawing.Point(401, 119)
        Me.LblDataGetCount.Name = "LblDataGetCount"
        Me.LblDataGetCount.Size = New System.Drawing.Size(89, 19)
        Me.LblDataGetCount.TabIndex = 14
        Me.LblDataGetCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLogIntervalUnit
        '
        Me.LblLogIntervalUnit.AutoSize = True
        Me.LblLogIntervalUnit.Location = New System.Drawing.Point(136, 61)
        Me.LblLogIntervalUnit.Name = "LblLogIntervalUnit"
        Me.LblLogIntervalUnit.Size = New System.Drawing.Size(17, 12)
        Me.LblLogIntervalUnit.TabIndex = 41
        Me.LblLogIntervalUnit.Text = "秒"
        '
        'LblLogInterval
        '
        Me.LblLogInterval.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLogInterval.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblLogInterval.Location = New System.Drawing.Point(82, 55)
        Me.LblLogInterval.Name = "LblLogInterval"
        Me.LblLogInterval.Size = New System.Drawing.Size(48, 20)
        Me.LblLogInterval.TabIndex = 40
        Me.LblLogInterval.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LblLogInterval, "本体に設定されているロギング間隔を表示します")
        '
        'LblLogIntervalTitle
        '
        Me.LblLogIntervalTitle.AutoSize = True
        Me.LblLogIntervalTitle.Location = New System.Drawing.Point(6, 61)
        Me.LblLogIntervalTitle.Name = "LblLogIntervalTitle"
        Me.LblLogIntervalTitle.Size = New System.Drawing.Size(66, 12)
        Me.LblLogIntervalTitle.TabIndex = 39
        Me.LblLogIntervalTitle.Text = "ロギング間隔"
        '
        'LblClock
        '
        Me.LblClock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblClock.Location = New System.Drawing.Point(200, 111)
        Me.LblClock.Name = "LblClock"
        Me.LblClock.Size = New System.Drawing.Size(154, 20)
        Me.LblClock.TabIndex = 37
        Me.LblClock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblClock, "本体時刻を表示します")
        '
        'LblClockTitle
        '
        Me.LblClockTitle.AutoSize = True
        Me.LblClockTitle.Location = New System.Drawing.Point(166, 115)
        Me.LblClockTitle.Name = "LblClockTitle"
        Me.LblClockTitle.Size = New System.Drawing.Size(29, 12)
        Me.LblClockTitle.TabIndex = 36
        Me.LblClockTitle.Text = "時刻"
        '
        'LblLogFileCount
        '
        Me.LblLogFileCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLogFileCount.Location = New System.Drawing.Point(81, 111)
        Me.LblLogFileCount.Name = "LblLogFileCount"
        Me.LblLogFileCount.Size = New System.Drawing.Size(30, 20)
        Me.LblLogFileCount.TabIndex = 8
        Me.LblLogFileCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLogFileCountTitle
        '
        Me.LblLogFileCountTitle.AutoSize = True
        Me.LblLogFileCountTitle.Location = New System.Drawing.Point(6, 115)
        Me.LblLogFileCountTitle.Name = "LblLogFileCountTitle"
        Me.LblLogFileCountTitle.Size = New System.Drawing.Size(69, 12)
        Me.LblLogFileCountTitle.TabIndex = 7
        Me.LblLogFileCountTitle.Text = "ログファイル数"
        '
        'LblVersion
        '
        Me.LblVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblVersion.Location = New System.Drawing.Point(82, 21)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(48, 20)
        Me.LblVersion.TabIndex = 6
        Me.LblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblDeviceVersionTitle
        '
        Me.LblDeviceVersionTitle.AutoSize = True
        Me.LblDeviceVersionTitle.Location = New System.Drawing.Point(6, 25)
        Me.LblDeviceVersionTitle.Name = "LblDeviceVersionTitle"
        Me.LblDeviceVersionTitle.Size = New System.Drawing.Size(50, 12)
        Me.LblDeviceVersionTitle.TabIndex = 5
        Me.LblDeviceVersionTitle.Text = "バージョン"
        '
        'DgvLogFile
        '
        Me.DgvLogFile.AllowUserToAddRows = False
        Me.DgvLogFile.AllowUserToDeleteRows = False
        Me.DgvLogFile.AllowUserToResizeColumns = False
        Me.DgvLogFile.AllowUserToResizeRows = False
        Me.DgvLogFile.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvLogFile.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvLogFile.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvLogFile.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColStartDateTime, Me.ColEndDateTime, Me.ColLogDataCount})
        Me.DgvLogFile.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DgvLogFile.Location = New System.Drawing.Point(6, 141)
        Me.DgvLogFile.MultiSelect = False
        Me.DgvLogFile.Name = "DgvLogFile"
        Me.DgvLogFile.ReadOnly = True
        Me.DgvLogFile.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DgvLogFile.RowHeadersVisible = False
        Me.DgvLogFile.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvLogFile.RowTemplate.Height = 21
        Me.DgvLogFile.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DgvLogFile.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvLogFile.Size = New System.Drawing.Size(497, 227)
        Me.DgvLogFile.TabIndex = 76
        '
        'ColNo
        '
        Me.ColNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColNo.DataPropertyName = "No"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColNo.Frozen = True
        Me.ColNo.HeaderText = "番号"
        Me.ColNo.MaxInputLength = 3
        Me.ColNo.MinimumWidth = 60
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColNo.Width = 60
        '
        'ColStartDateTime
        '
        Me.ColStartDateTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColStartDateTime.DataPropertyName = "StartDateTime"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColStartDateTime.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColStartDateTime.Frozen = True
        Me.ColStartDateTime.HeaderText = "記録開始日時"
        Me.ColStartDateTime.MinimumWidth = 170
        Me.ColStartDateTime.Name = "ColStartDateTime"
        Me.ColStartDateTime.ReadOnly = True
        Me.ColStartDateTime.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColStartDateTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColStartDateTime.Width = 170
        '
        'ColEndDateTime
        '
        Me.ColEndDateTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColEndDateTime.DataPropertyName = "EndDateTime"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColEndDateTime.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColEndDateTime.Frozen = True
        Me.ColEndDateTime.HeaderText = "記録終了日時"
        Me.ColEndDateTime.MinimumWidth = 170
        Me.ColEndDateTime.Name = "ColEndDateTime"
        Me.ColEndDateTime.ReadOnly = True
        Me.ColEndDateTime.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColEndDateTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColEndDateTime.Width = 170
        '
        'ColLogDataCount
        '
        Me.ColLogDataCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColLogDataCount.DataPropertyName = "LogCount"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColLogDataCount.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColLogDataCount.Frozen = True
        Me.ColLogDataCount.HeaderText = "データ数"
        Me.ColLogDataCount.MinimumWidth = 70
        Me.ColLogDataCount.Name = "ColLogDataCount"
        Me.ColLogDataCount.ReadOnly = True
        Me.ColLogDataCount.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColLogDataCount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColLogDataCount.Width = 70
        '
        'LblExitTitle
        '
        Me.LblExitTitle.Location = New System.Drawing.Point(563, 78)
        Me.LblExitTitle.Name = "LblExitTitle"
        Me.LblExitTitle.Size = New System.Drawing.Size(50, 23)
        Me.LblExitTitle.TabIndex = 4
        Me.LblExitTitle.Text = "終了"
        Me.LblExitTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblUsbTitle
        '
        Me.LblUsbTitle.Location = New System.Drawing.Point(635, 78)
        Me.LblUsbTitle.Name = "LblUsbTitle"
        Me.LblUsbTitle.Size = New System.Drawing.Size(50, 23)
        Me.LblUsbTitle.TabIndex = 6
        Me.LblUsbTitle.Text = "USB"
        Me.LblUsbTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TmrCommTimeout
        '
        '
        'LblVersionTitle
        '
        Me.LblVersionTitle.Location = New System.Drawing.Point(695, 77)
        Me.LblVersionTitle.Name = "LblVersionTitle"
        Me.LblVersionTitle.Size = New System.Drawing.Size(70, 23)
        Me.LblVersionTitle.TabIndex = 8
        Me.LblVersionTitle.Text = "バージョン"
        Me.LblVersionTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnAscSet
        '
        Me.BtnAscSet.Location = New System.Drawing.Point(74, 19)
        Me.BtnAscSet.Name = "BtnAscSet"
        Me.BtnAscSet.Size = New System.Drawing.Size(62, 42)
        Me.BtnAscSet.TabIndex = 3
        Me.BtnAscSet.Text = "設定"
        Me.ToolTip1.SetToolTip(Me.BtnAscSet, "ロギング間隔をCCS-1本体に設定します")
        Me.BtnAscSet.UseVisualStyleBackColor = True
        '
        'BtnFanSet
        '
        Me.BtnFanSet.Location = New System.Drawing.Point(74, 19)
        Me.BtnFanSet.Name = "BtnFanSet"
        Me.BtnFanSet.Size = New System.Drawing.Size(62, 42)
        Me.BtnFanSet.TabIndex = 3
        Me.BtnFanSet.Text = "設定"
        Me.ToolTip1.SetToolTip(Me.BtnFanSet, "ロギング間隔をCCS-1本体に設定します")
        Me.BtnFanSet.UseVisualStyleBackColor = True
        '
        'BtnLedSet
        '
        Me.BtnLedSet.Location = New System.Drawing.Point(214, 30)
        Me.BtnLedSet.Name = "BtnLedSet"
        Me.BtnLedSet.Size = New System.Drawing.Size(62, 42)
        Me.BtnLedSet.TabIndex = 9
        Me.BtnLedSet.Text = "設定"
        Me.ToolTip1.SetToolTip(Me.BtnLedSet, "ロギング時LEDをPCX-1本体に設定します")
        Me.BtnLedSet.UseVisualStyleBackColor = True
        '
        'LblFileManageTitle
        '
        Me.LblFileManageTitle.Location = New System.Drawing.Point(767, 78)
        Me.LblFileManageTitle.Name = "LblFileManageTitle"
        Me.LblFileManageTitle.Size = New System.Drawing.Size(67, 23)
        Me.LblFileManageTitle.TabIndex = 13
        Me.LblFileManageTitle.Text = "ファイル管理"
        Me.LblFileManageTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TmrTick
        '
        Me.TmrTick.Interval = 500
        '
        'LblAdjustTitle
        '
        Me.LblAdjustTitle.Location = New System.Drawing.Point(767, 172)
        Me.LblAdjustTitle.Name = "LblAdjustTitle"
        Me.LblAdjustTitle.Size = New System.Drawing.Size(67, 23)
        Me.LblAdjustTitle.TabIndex = 16
        Me.LblAdjustTitle.Text = "補正"
        Me.LblAdjustTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpAsc
        '
        Me.GrpAsc.Controls.Add(Me.OptAscON)
        Me.GrpAsc.Controls.Add(Me.OptAscOFF)
        Me.GrpAsc.Controls.Add(Me.BtnAscSet)
        Me.GrpAsc.Location = New System.Drawing.Point(534, 368)
        Me.GrpAsc.Name = "GrpAsc"
        Me.GrpAsc.Size = New System.Drawing.Size(149, 74)
        Me.GrpAsc.TabIndex = 17
        Me.GrpAsc.TabStop = False
        Me.GrpAsc.Text = "CO2自動校正機能"
        '
        'OptAscON
        '
        Me.OptAscON.AutoSize = True
        Me.OptAscON.Location = New System.Drawing.Point(15, 45)
        Me.OptAscON.Name = "OptAscON"
        Me.OptAscON.Size = New System.Drawing.Size(39, 16)
        Me.OptAscON.TabIndex = 5
        Me.OptAscON.Tag = "1"
        Me.OptAscON.Text = "ON"
        Me.OptAscON.UseVisualStyleBackColor = True
        '
        'OptAscOFF
        '
        Me.OptAscOFF.AutoSize = True
        Me.OptAscOFF.Checked = True
        Me.OptAscOFF.Location = New System.Drawing.Point(15, 26)
        Me.OptAscOFF.Name = "OptAscOFF"
        Me.OptAscOFF.Size = New System.Drawing.Size(45, 16)
        Me.OptAscOFF.TabIndex = 4
        Me.OptAscOFF.TabStop = True
        Me.OptAscOFF.Tag = "0"
        Me.OptAscOFF.Text = "OFF"
        Me.OptAscOFF.UseVisualStyleBackColor = True
        '
        'GrpFan
        '
        Me.GrpFan.Controls.Add(Me.OptFanON)
        Me.GrpFan.Controls.Add(Me.OptFanOFF)
        Me.GrpFan.Controls.Add(Me.BtnFanSet)
        Me.GrpFan.Location = New System.Drawing.Point(689, 368)
        Me.GrpFan.Name = "GrpFan"
        Me.GrpFan.Size = New System.Drawing.Size(149, 74)
        Me.GrpFan.TabIndex = 18
        Me.GrpFan.TabStop = False
        Me.GrpFan.Text = "吸引FAN"
        '
        'OptFanON
        '
        Me.OptFanON.AutoSize = True
        Me.OptFanON.Location = New System.Drawing.Point(15, 45)
        Me.OptFanON.Name = "OptFanON"
        Me.OptFanON.Size = New System.Drawing.Size(39, 16)
        Me.OptFanON.TabIndex = 5
        Me.OptFanON.Tag = "1"
        Me.OptFanON.Text = "ON"
        Me.OptFanON.UseVisualStyleBackColor = True
        '
        'OptFanOFF
        '
        Me.OptFanOFF.AutoSize = True
        Me.OptFanOFF.Checked = True
        Me.OptFanOFF.Location = New System.Drawing.Point(15, 26)
        Me.OptFanOFF.Name = "OptFanOFF"
        Me.OptFanOFF.Size = New System.Drawing.Size(45, 16)
        Me.OptFanOFF.TabIndex = 4
        Me.OptFanOFF.TabStop = True
        Me.OptFanOFF.Tag = "0"
        Me.OptFanOFF.Text = "OFF"
        Me.OptFanOFF.UseVisualStyleBackColor = True
        '
        'LblLogSettingTitle
        '
        Me.LblLogSettingTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblLogSettingTitle.Location = New System.Drawing.Point(688, 172)
        Me.LblLogSettingTitle.Name = "LblLogSettingTitle"
        Me.LblLogSettingTitle.Size = New System.Drawing.Size(83, 23)
        Me.LblLogSettingTitle.TabIndex = 26
        Me.LblLogSettingTitle.Text = "ロギング設定"
        Me.LblLogSettingTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpLed
        '
        Me.GrpLed.Controls.Add(Me.BtnLedSet)
        Me.GrpLed.Controls.Add(Me.OptLedAutoOFF)
        Me.GrpLed.Controls.Add(Me.OptLedON)
        Me.GrpLed.Controls.Add(Me.OptLedOFF)
        Me.GrpLed.Location = New System.Drawing.Point(534, 268)
        Me.GrpLed.Name = "GrpLed"
        Me.GrpLed.Size = New System.Drawing.Size(304, 94)
        Me.GrpLed.TabIndex = 27
        Me.GrpLed.TabStop = False
        Me.GrpLed.Text = "ロギング時LED"
        '
        'OptLedAutoOFF
        '
        Me.OptLedAutoOFF.AutoSize = True
        Me.OptLedAutoOFF.Location = New System.Drawing.Point(48, 66)
        Me.OptLedAutoOFF.Name = "OptLedAutoOFF"
        Me.OptLedAutoOFF.Size = New System.Drawing.Size(95, 16)
        Me.OptLedAutoOFF.TabIndex = 8
        Me.OptLedAutoOFF.Tag = "2"
        Me.OptLedAutoOFF.Text = "10秒自動消灯"
        Me.OptLedAutoOFF.UseVisualStyleBackColor = True
        '
        'OptLedON
        '
        Me.OptLedON.AutoSize = True
        Me.OptLedON.Location = New System.Drawing.Point(48, 44)
        Me.OptLedON.Name = "OptLedON"
        Me.OptLedON.Size = New System.Drawing.Size(47, 16)
        Me.OptLedON.TabIndex = 7
        Me.OptLedON.Tag = "1"
        Me.OptLedON.Text = "点灯"
        Me.OptLedON.UseVisualStyleBackColor = True
        '
        'OptLedOFF
        '
        Me.OptLedOFF.AutoSize = True
        Me.OptLedOFF.Checked = True
        Me.OptLedOFF.Location = New System.Drawing.Point(48, 22)
        Me.OptLedOFF.Name = "OptLedOFF"
        Me.OptLedOFF.Size = New System.Drawing.Size(47, 16)
        Me.OptLedOFF.TabIndex = 6
        Me.OptLedOFF.TabStop = True
        Me.OptLedOFF.Tag = "0"
        Me.OptLedOFF.Text = "消灯"
        Me.OptLedOFF.UseVisualStyleBackColor = True
        '
        'LblMakerSetupTitle
        '
        Me.LblMakerSetupTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblMakerSetupTitle.Location = New System.Drawing.Point(538, 172)
        Me.LblMakerSetupTitle.Name = "LblMakerSetupTitle"
        Me.LblMakerSetupTitle.Size = New System.Drawing.Size(105, 36)
        Me.LblMakerSetupTitle.TabIndex = 31
        Me.LblMakerSetupTitle.Text = "メーカーエンジニア" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "メニュー"
        Me.LblMakerSetupTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMakerSetupTitle.Visible = False
        '
        'BtnMakerSetup
        '
        Me.BtnMakerSetup.Image = My.Resources.Resources.imgZalmerix
        Me.BtnMakerSetup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnMakerSetup.Location = New System.Drawing.Point(565, 126)
        Me.BtnMakerSetup.Name = "BtnMakerSetup"
        Me.BtnMakerSetup.Size = New System.Drawing.Size(48, 43)
        Me.BtnMakerSetup.TabIndex = 30
        Me.BtnMakerSetup.UseVisualStyleBackColor = True
        Me.BtnMakerSetup.Visible = False
        '
        'BtnLogSetting
        '
        Me.BtnLogSetting.Image = My.Resources.Resources.imgLogSetting
        Me.BtnLogSetting.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnLogSetting.Location = New System.Drawing.Point(707, 126)
        Me.BtnLogSetting.Name = "BtnLogSetting"
        Me.BtnLogSetting.Size = New System.Drawing.Size(48, 43)
        Me.BtnLogSetting.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.BtnLogSetting, "ロギングモード等の設定を行います")
        Me.BtnLogSetting.UseVisualStyleBackColor = True
        '
        'BtnAdjust
        '
        Me.BtnAdjust.Image = My.Resources.Resources.imgAdj
        Me.BtnAdjust.Location = New System.Drawing.Point(778, 126)
        Me.BtnAdjust.Name = "BtnAdjust"
        Me.BtnAdjust.Size = New System.Drawing.Size(48, 43)
        Me.BtnAdjust.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.BtnAdjust, "CO、CO2の補正を行ないます")
        Me.BtnAdjust.UseVisualStyleBackColor = True
        '
        'BtnFileManage
        '
        Me.BtnFileManage.Image = My.Resources.Resources.imgDataManage
        Me.BtnFileManage.Location = New System.Drawing.Point(778, 32)
        Me.BtnFileManage.Name = "BtnFileManage"
        Me.BtnFileManage.Size = New System.Drawing.Size(48, 43)
        Me.BtnFileManage.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.BtnFileManage, "保存されているファイルの管理を行ないます")
        Me.BtnFileManage.UseVisualStyleBackColor = True
        '
        'BtnVersion
        '
        Me.BtnVersion.Image = My.Resources.Resources.imgVer
        Me.BtnVersion.Location = New System.Drawing.Point(707, 32)
        Me.BtnVersion.Name = "BtnVersion"
        Me.BtnVersion.Size = New System.Drawing.Size(48, 43)
        Me.BtnVersion.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.BtnVersion, "アプリケーションのバージョン情報を表示します")
        Me.BtnVersion.UseVisualStyleBackColor = True
        '
        'BtnUSB
        '
        Me.BtnUSB.Image = My.Resources.Resources.imgUSB
        Me.BtnUSB.Location = New System.Drawing.Point(636, 32)
        Me.BtnUSB.Name = "BtnUSB"
        Me.BtnUSB.Size = New System.Drawing.Size(48, 43)
        Me.BtnUSB.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.BtnUSB, "USBの接続状況を表示します")
        Me.BtnUSB.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnExit.Image = My.Resources.Resources.imgExit
        Me.BtnExit.Location = New System.Drawing.Point(565, 32)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(48, 43)
        Me.BtnExit.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.BtnExit, "アプリケーションを終了します")
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'BtnSetClock
        '
        Me.BtnSetClock.Image = My.Resources.Resources.imgClock
        Me.BtnSetClock.Location = New System.Drawing.Point(200, 376)
        Me.BtnSetClock.Name = "BtnSetClock"
        Me.BtnSetClock.Size = New System.Drawing.Size(122, 41)
        Me.BtnSetClock.TabIndex = 38
        Me.BtnSetClock.Text = "時刻合わせ"
        Me.BtnSetClock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.BtnSetClock, "VELRANEX-1本体の時刻をPCに合わせます")
        Me.BtnSetClock.UseVisualStyleBackColor = True
        '
        'BtnLogErase
        '
        Me.BtnLogErase.Image = My.Resources.Resources.imgDelete
        Me.BtnLogErase.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLogErase.Location = New System.Drawing.Point(6, 374)
        Me.BtnLogErase.Name = "BtnLogErase"
        Me.BtnLogErase.Size = New System.Drawing.Size(126, 43)
        Me.BtnLogErase.TabIndex = 35
        Me.BtnLogErase.Text = "ログファイル消去"
        Me.BtnLogErase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnLogErase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.BtnLogErase, "VELRANEX-1本体のログファイルを全て消去します")
        Me.BtnLogErase.UseVisualStyleBackColor = True
        '
        'BtnGetLogData
        '
        Me.BtnGetLogData.Enabled = False
        Me.BtnGetLogData.Image = My.Resources.Resources.imgStart
        Me.BtnGetLogData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGetLogData.Location = New System.Drawing.Point(380, 376)
        Me.BtnGetLogData.Name = "BtnGetLogData"
        Me.BtnGetLogData.Size = New System.Drawing.Size(122, 43)
        Me.BtnGetLogData.TabIndex = 10
        Me.BtnGetLogData.Text = "取得開始"
        Me.BtnGetLogData.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.BtnGetLogData, "選択されているログファイルのデータを取得します")
        Me.BtnGetLogData.UseVisualStyleBackColor = True
        '
        'BtnGetInfo
        '
        Me.BtnGetInfo.Image = My.Resources.Resources.imgDownload
        Me.BtnGetInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGetInfo.Location = New System.Drawing.Point(381, 19)
        Me.BtnGetInfo.Name = "BtnGetInfo"
        Me.BtnGetInfo.Size = New System.Drawing.Size(122, 43)
        Me.BtnGetInfo.TabIndex = 9
        Me.BtnGetInfo.Text = "本体情報取得"
        Me.BtnGetInfo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.BtnGetInfo, "VELRANEX-1本体のバージョン、ログファイル情報を取得します")
        Me.BtnGetInfo.UseVisualStyleBackColor = True
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(844, 450)
        Me.Controls.Add(Me.LblMakerSetupTitle)
        Me.Controls.Add(Me.BtnMakerSetup)
        Me.Controls.Add(Me.GrpLed)
        Me.Controls.Add(Me.LblLogSettingTitle)
        Me.Controls.Add(Me.BtnLogSetting)
        Me.Controls.Add(Me.GrpFan)
        Me.Controls.Add(Me.GrpAsc)
        Me.Controls.Add(Me.LblAdjustTitle)
        Me.Controls.Add(Me.BtnAdjust)
        Me.Controls.Add(Me.LblFileManageTitle)
        Me.Controls.Add(Me.BtnFileManage)
        Me.Controls.Add(Me.LblVersionTitle)
        Me.Controls.Add(Me.BtnVersion)
        Me.Controls.Add(Me.LblUsbTitle)
        Me.Controls.Add(Me.BtnUSB)
        Me.Controls.Add(Me.LblExitTitle)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GrpDeviceInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VELRANEX-DSP"
        Me.GrpDeviceInfo.ResumeLayout(False)
        Me.GrpDeviceInfo.PerformLayout()
        Me.PnlMessage.ResumeLayout(False)
        Me.PnlProgress.ResumeLayout(False)
        CType(Me.DgvLogFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpAsc.ResumeLayout(False)
        Me.GrpAsc.PerformLayout()
        Me.GrpFan.ResumeLayout(False)
        Me.GrpFan.PerformLayout()
        Me.GrpLed.ResumeLayout(False)
        Me.GrpLed.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GrpDeviceInfo As GroupBox
    Friend WithEvents BtnExit As Button
    Friend WithEvents LblExitTitle As Label
    Friend WithEvents BtnUSB As Button
    Friend WithEvents LblUsbTitle As Label
    Friend WithEvents TmrCommTimeout As Timer
    Friend WithEvents BtnVersion As Button
    Friend WithEvents LblVersion As Label
    Friend WithEvents LblDeviceVersionTitle As Label
    Friend WithEvents LblVersionTitle As Label
    Friend WithEvents LblLogFileCount As Label
    Friend WithEvents LblLogFileCountTitle As Label
    Friend WithEvents BtnGetLogData As Button
    Friend WithEvents BtnGetInfo As Button
    Friend WithEvents BtnLogErase As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BtnFileManage As Button
    Friend WithEvents LblFileManageTitle As Label
    Friend WithEvents PnlProgress As Panel
    Friend WithEvents LblMessage As Label
    Friend WithEvents LblDataGetCount As Label
    Friend WithEvents PrgDataGetCount As ProgressBar
    Friend WithEvents TmrTick As Timer
    Friend WithEvents PnlMessage As Panel
    Friend WithEvents LblEraseMessage As Label
    Friend WithEvents BtnSetClock As Button
    Friend WithEvents LblClock As Label
    Friend WithEvents LblClockTitle As Label
    Friend WithEvents LblLogInterval As Label
    Friend WithEvents LblLogIntervalTitle As Label
    Friend WithEvents LblLogIntervalUnit As Label
    Friend WithEvents BtnAdjust As Button
    Friend WithEvents LblAdjustTitle As Label
    Friend WithEvents LblLogModeTitle As Label
    Friend WithEvents LblLogMode As Label
    Friend WithEvents GrpAsc As GroupBox
    Friend WithEvents BtnAscSet As Button
    Friend WithEvents OptAscOFF As RadioButton
    Friend WithEvents OptAscON As RadioButton
    Friend WithEvents GrpFan As GroupBox
    Friend WithEvents OptFanON As RadioButton
    Friend WithEvents OptFanOFF As RadioButton
    Friend WithEvents BtnFanSet As Button
    Friend WithEvents LblLogSettingTitle As Label
    Friend WithEvents BtnLogSetting As Button
    Friend WithEvents BtnDetail As Button
    Friend WithEvents DgvLogFile As DataGridView
    Friend WithEvents GrpLed As GroupBox
    Friend WithEvents BtnLedSet As Button
    Friend WithEvents OptLedAutoOFF As RadioButton
    Friend WithEvents OptLedON As RadioButton
    Friend WithEvents OptLedOFF As RadioButton
    Friend WithEvents ColNo As DataGridViewTextBoxColumn
    Friend WithEvents ColStartDateTime As DataGridViewTextBoxColumn
    Friend WithEvents ColEndDateTime As DataGridViewTextBoxColumn
    Friend WithEvents ColLogDataCount As DataGridViewTextBoxColumn
    Friend WithEvents LblMakerSetupTitle As Label
    Friend WithEvents BtnMakerSetup As Button
End Class
