<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdjust
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GrpCo2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblMeasureCo2Title As System.Windows.Forms.Label
    Friend WithEvents LblMessage As System.Windows.Forms.Label
    Friend WithEvents GrpCoefs As System.Windows.Forms.GroupBox
    Friend WithEvents TxtCoefs As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents TmrMeasure As System.Windows.Forms.Timer
    Friend WithEvents GrpInfo As System.Windows.Forms.GroupBox
    Friend WithEvents TxtMemo As System.Windows.Forms.TextBox
    Friend WithEvents LblMemoTitle As System.Windows.Forms.Label
    Friend WithEvents LblOperatorNameTitle As System.Windows.Forms.Label
    Friend WithEvents LblDateTitle As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboOperatorName As System.Windows.Forms.ComboBox
    Friend WithEvents BtnFileSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents LblStdCo2Title As System.Windows.Forms.Label
    Friend WithEvents LblCalStdCo2Unit As System.Windows.Forms.Label
    Friend WithEvents UdCo2StdGas As System.Windows.Forms.NumericUpDown
    Friend WithEvents BtnAdjust As System.Windows.Forms.Button
    Friend WithEvents BtnStartStop As System.Windows.Forms.Button
    Friend WithEvents LblMeasureCo2Unit As System.Windows.Forms.Label
    Friend WithEvents LblMeasureCo2 As System.Windows.Forms.Label
    Friend WithEvents GrpCo As System.Windows.Forms.GroupBox
    Friend WithEvents LblMeasureCo As System.Windows.Forms.Label
    Friend WithEvents LblStdCoTitle As System.Windows.Forms.Label
    Friend WithEvents UdCoStdGas As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblCalStdCoUnit As System.Windows.Forms.Label
    Friend WithEvents LblMeasureCoUnit As System.Windows.Forms.Label
    Friend WithEvents LblMeasureCoTitle As System.Windows.Forms.Label
    Friend WithEvents GrpSample As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCo_CoefsInit As System.Windows.Forms.Button
    Friend WithEvents BtnCo2Adjust As System.Windows.Forms.Button
    Friend WithEvents BtnCoAdjust As System.Windows.Forms.Button
    Friend WithEvents DlgFileSave As System.Windows.Forms.SaveFileDialog

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GrpCo2 = New System.Windows.Forms.GroupBox()
        Me.LblMeasureCo2 = New System.Windows.Forms.Label()
        Me.LblStdCo2Title = New System.Windows.Forms.Label()
        Me.UdCo2StdGas = New System.Windows.Forms.NumericUpDown()
        Me.LblCalStdCo2Unit = New System.Windows.Forms.Label()
        Me.LblMeasureCo2Unit = New System.Windows.Forms.Label()
        Me.LblMeasureCo2Title = New System.Windows.Forms.Label()
        Me.BtnAdjust = New System.Windows.Forms.Button()
        Me.BtnStartStop = New System.Windows.Forms.Button()
        Me.LblMessage = New System.Windows.Forms.Label()
        Me.GrpCoefs = New System.Windows.Forms.GroupBox()
        Me.BtnFileSave = New System.Windows.Forms.Button()
        Me.TxtCoefs = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.TmrMeasure = New System.Windows.Forms.Timer(Me.components)
        Me.DlgFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.GrpInfo = New System.Windows.Forms.GroupBox()
        Me.TxtMemo = New System.Windows.Forms.TextBox()
        Me.LblMemoTitle = New System.Windows.Forms.Label()
        Me.LblOperatorNameTitle = New System.Windows.Forms.Label()
        Me.LblDateTitle = New System.Windows.Forms.Label()
        Me.DateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.CboOperatorName = New System.Windows.Forms.ComboBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GrpCo = New System.Windows.Forms.GroupBox()
        Me.LblMeasureCo = New System.Windows.Forms.Label()
        Me.LblStdCoTitle = New System.Windows.Forms.Label()
        Me.UdCoStdGas = New System.Windows.Forms.NumericUpDown()
        Me.LblCalStdCoUnit = New System.Windows.Forms.Label()
        Me.LblMeasureCoUnit = New System.Windows.Forms.Label()
        Me.LblMeasureCoTitle = New System.Windows.Forms.Label()
        Me.GrpSample = New System.Windows.Forms.GroupBox()
        Me.BtnCo2Adjust = New System.Windows.Forms.Button()
        Me.BtnCoAdjust = New System.Windows.Forms.Button()
        Me.BtnCo_CoefsInit = New System.Windows.Forms.Button()
        Me.GrpCo2.SuspendLayout()
        CType(Me.UdCo2StdGas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCoefs.SuspendLayout()
        Me.GrpInfo.SuspendLayout()
        Me.GrpCo.SuspendLayout()
        CType(Me.UdCoStdGas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSample.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpCo2
        '
        Me.GrpCo2.Controls.Add(Me.LblMeasureCo2)
        Me.GrpCo2.Controls.Add(Me.LblStdCo2Title)
        Me.GrpCo2.Controls.Add(Me.UdCo2StdGas)
        Me.GrpCo2.Controls.Add(Me.LblCalStdCo2Unit)
        Me.GrpCo2.Controls.Add(Me.LblMeasureCo2Unit)
        Me.GrpCo2.Controls.Add(Me.LblMeasureCo2Title)
        Me.GrpCo2.Location = New System.Drawing.Point(9, 193)
        Me.GrpCo2.Name = "GrpCo2"
        Me.GrpCo2.Size = New System.Drawing.Size(227, 125)
        Me.GrpCo2.TabIndex = 0
        Me.GrpCo2.TabStop = False
        Me.GrpCo2.Text = "CO2"
        '
        'LblMeasureCo2
        '
        Me.LblMeasureCo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMeasureCo2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMeasureCo2.Location = New System.Drawing.Point(98, 27)
        Me.LblMeasureCo2.Name = "LblMeasureCo2"
        Me.LblMeasureCo2.Size = New System.Drawing.Size(76, 26)
        Me.LblMeasureCo2.TabIndex = 312
        Me.LblMeasureCo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblStdCo2Title
        '
        Me.LblStdCo2Title.Location = New System.Drawing.Point(6, 77)
        Me.LblStdCo2Title.Name = "LblStdCo2Title"
        Me.LblStdCo2Title.Size = New System.Drawing.Size(86, 26)
        Me.LblStdCo2Title.TabIndex = 303
        Me.LblStdCo2Title.Text = "基準ガス濃度"
        Me.LblStdCo2Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UdCo2StdGas
        '
        Me.UdCo2StdGas.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UdCo2StdGas.Location = New System.Drawing.Point(98, 77)
        Me.UdCo2StdGas.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.UdCo2StdGas.Minimum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.UdCo2StdGas.Name = "UdCo2StdGas"
        Me.UdCo2StdGas.Size = New System.Drawing.Size(74, 26)
        Me.UdCo2StdGas.TabIndex = 304
        Me.UdCo2StdGas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UdCo2StdGas.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'LblCalStdCo2Unit
        '
        Me.LblCalStdCo2Unit.Location = New System.Drawing.Point(178, 77)
        Me.LblCalStdCo2Unit.Name = "LblCalStdCo2Unit"
        Me.LblCalStdCo2Unit.Size = New System.Drawing.Size(45, 26)
        Me.LblCalStdCo2Unit.TabIndex = 305
        Me.LblCalStdCo2Unit.Text = "ppm"
        Me.LblCalStdCo2Unit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMeasureCo2Unit
        '
        Me.LblMeasureCo2Unit.Location = New System.Drawing.Point(178, 27)
        Me.LblMeasureCo2Unit.Name = "LblMeasureCo2Unit"
        Me.LblMeasureCo2Unit.Size = New System.Drawing.Size(45, 26)
        Me.LblMeasureCo2Unit.TabIndex = 306
        Me.LblMeasureCo2Unit.Text = "ppm"
        Me.LblMeasureCo2Unit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMeasureCo2Title
        '
        Me.LblMeasureCo2Title.Location = New System.Drawing.Point(20, 27)
        Me.LblMeasureCo2Title.Name = "LblMeasureCo2Title"
        Me.LblMeasureCo2Title.Size = New System.Drawing.Size(63, 26)
        Me.LblMeasureCo2Title.TabIndex = 167
        Me.LblMeasureCo2Title.Text = "測定値"
        Me.LblMeasureCo2Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnAdjust
        '
        Me.BtnAdjust.Enabled = False
        Me.BtnAdjust.Location = New System.Drawing.Point(245, 193)
        Me.BtnAdjust.Name = "BtnAdjust"
        Me.BtnAdjust.Size = New System.Drawing.Size(86, 37)
        Me.BtnAdjust.TabIndex = 309
        Me.BtnAdjust.Text = "補正"
        Me.BtnAdjust.UseVisualStyleBackColor = True
        '
        'BtnStartStop
        '
        Me.BtnStartStop.Location = New System.Drawing.Point(245, 141)
        Me.BtnStartStop.Name = "BtnStartStop"
        Me.BtnStartStop.Size = New System.Drawing.Size(86, 37)
        Me.BtnStartStop.TabIndex = 0
        Me.BtnStartStop.Text = "測定開始"
        Me.BtnStartStop.UseVisualStyleBackColor = True
        '
        'LblMessage
        '
        Me.LblMessage.BackColor = System.Drawing.Color.Yellow
        Me.LblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMessage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMessage.Location = New System.Drawing.Point(355, 23)
        Me.LblMessage.Name = "LblMessage"
        Me.LblMessage.Size = New System.Drawing.Size(312, 24)
        Me.LblMessage.TabIndex = 280
        Me.LblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpCoefs
        '
        Me.GrpCoefs.Controls.Add(Me.BtnFileSave)
        Me.GrpCoefs.Controls.Add(Me.TxtCoefs)
        Me.GrpCoefs.Location = New System.Drawing.Point(355, 50)
        Me.GrpCoefs.Name = "GrpCoefs"
        Me.GrpCoefs.Size = New System.Drawing.Size(316, 186)
        Me.GrpCoefs.TabIndex = 281
        Me.GrpCoefs.TabStop = False
        Me.GrpCoefs.Text = "補正結果"
        '
        'BtnFileSave
        '
        Me.BtnFileSave.Enabled = False
        Me.BtnFileSave.Location = New System.Drawing.Point(12, 146)
        Me.BtnFileSave.Name = "BtnFileSave"
        Me.BtnFileSave.Size = New System.Drawing.Size(112, 23)
        Me.BtnFileSave.TabIndex = 110
        Me.BtnFileSave.Text = "ファイル保存"
        '
        'TxtCoefs
        '
        Me.TxtCoefs.Location = New System.Drawing.Point(12, 18)
        Me.TxtCoefs.Multiline = True
        Me.TxtCoefs.Name = "TxtCoefs"
        Me.TxtCoefs.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtCoefs.Size = New System.Drawing.Size(292, 122)
        Me.TxtCoefs.TabIndex = 0
        Me.TxtCoefs.TabStop = False
        '
        'BtnOK
        '
        Me.BtnOK.Enabled = False
        Me.BtnOK.Location = New System.Drawing.Point(584, 255)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 36)
        Me.BtnOK.TabIndex = 17
        Me.BtnOK.Text = "OK"
        '
        'GrpInfo
        '
        Me.GrpInfo.Controls.Add(Me.TxtMemo)
        Me.GrpInfo.Controls.Add(Me.LblMemoTitle)
        Me.GrpInfo.Controls.Add(Me.LblOperatorNameTitle)
        Me.GrpInfo.Controls.Add(Me.LblDateTitle)
        Me.GrpInfo.Controls.Add(Me.DateTimePicker)
        Me.GrpInfo.Controls.Add(Me.CboOperatorName)
        Me.GrpInfo.Location = New System.Drawing.Point(355, 255)
        Me.GrpInfo.Name = "GrpInfo"
        Me.GrpInfo.Size = New System.Drawing.Size(204, 116)
        Me.GrpInfo.TabIndex = 282
        Me.GrpInfo.TabStop = False
        Me.GrpInfo.Text = "補正情報"
        '
        'TxtMemo
        '
        Me.TxtMemo.Location = New System.Drawing.Point(76, 80)
        Me.TxtMemo.MaxLength = 16
        Me.TxtMemo.Name = "TxtMemo"
        Me.TxtMemo.Size = New System.Drawing.Size(112, 19)
        Me.TxtMemo.TabIndex = 112
        '
        'LblMemoTitle
        '
        Me.LblMemoTitle.Location = New System.Drawing.Point(12, 80)
        Me.LblMemoTitle.Name = "LblMemoTitle"
        Me.LblMemoTitle.Size = New System.Drawing.Size(44, 23)
        Me.LblMemoTitle.TabIndex = 228
        Me.LblMemoTitle.Text = "備考"
        Me.LblMemoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblOperatorNameTitle
        '
        Me.LblOperatorNameTitle.Location = New System.Drawing.Point(12, 52)
        Me.LblOperatorNameTitle.Name = "LblOperatorNameTitle"
        Me.LblOperatorNameTitle.Size = New System.Drawing.Size(60, 23)
        Me.LblOperatorNameTitle.TabIndex = 227
        Me.LblOperatorNameTitle.Text = "作業者名"
        Me.LblOperatorNameTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDateTitle
        '
        Me.LblDateTitle.Location = New System.Drawing.Point(12, 24)
        Me.LblDateTitle.Name = "LblDateTitle"
        Me.LblDateTitle.Size = New System.Drawing.Size(60, 23)
        Me.LblDateTitle.TabIndex = 226
        Me.LblDateTitle.Text = "日付"
        Me.LblDateTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateTimePicker
        '
        Me.DateTimePicker.Location = New System.Drawing.Point(76, 24)
        Me.DateTimePicker.Name = "DateTimePicker"
        Me.DateTimePicker.Size = New System.Drawing.Size(112, 19)
        Me.DateTimePicker.TabIndex = 110
        '
        'CboOperatorName
        '
        Me.CboOperatorName.Location = New System.Drawing.Point(76, 52)
        Me.CboOperatorName.Name = "CboOperatorName"
        Me.CboOperatorName.Size = New System.Drawing.Size(112, 20)
        Me.CboOperatorName.TabIndex = 111
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(584, 324)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 36)
        Me.BtnCancel.TabIndex = 283
        Me.BtnCancel.Text = "キャンセル"
        '
        'GrpCo
        '
        Me.GrpCo.Controls.Add(Me.LblMeasureCo)
        Me.GrpCo.Controls.Add(Me.LblStdCoTitle)
        Me.GrpCo.Controls.Add(Me.UdCoStdGas)
        Me.GrpCo.Controls.Add(Me.LblCalStdCoUnit)
        Me.GrpCo.Controls.Add(Me.LblMeasureCoUnit)
        Me.GrpCo.Controls.Add(Me.LblMeasureCoTitle)
        Me.GrpCo.Location = New System.Drawing.Point(9, 38)
        Me.GrpCo.Name = "GrpCo"
        Me.GrpCo.Size = New System.Drawing.Size(227, 129)
        Me.GrpCo.TabIndex = 284
        Me.GrpCo.TabStop = False
        Me.GrpCo.Text = "CO"
        '
        'LblMeasureCo
        '
        Me.LblMeasureCo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMeasureCo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMeasureCo.Location = New System.Drawing.Point(98, 27)
        Me.LblMeasureCo.Name = "LblMeasureCo"
        Me.LblMeasureCo.Size = New System.Drawing.Size(76, 26)
        Me.LblMeasureCo.TabIndex = 312
        Me.LblMeasureCo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblStdCoTitle
        '
        Me.LblStdCoTitle.Location = New System.Drawing.Point(6, 78)
        Me.LblStdCoTitle.Name = "LblStdCoTitle"
        Me.LblStdCoTitle.Size = New System.Drawing.Size(86, 26)
        Me.LblStdCoTitle.TabIndex = 303
        Me.LblStdCoTitle.Text = "基準ガス濃度"
        Me.LblStdCoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UdCoStdGas
        '
        Me.UdCoStdGas.DecimalPlaces = 1
        Me.UdCoStdGas.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UdCoStdGas.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.UdCoStdGas.Location = New System.Drawing.Point(98, 78)
        Me.UdCoStdGas.Maximum = New Decimal(New Integer() {999, 0, 0, 65536})
        Me.UdCoStdGas.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.UdCoStdGas.Name = "UdCoStdGas"
        Me.UdCoStdGas.Size = New System.Drawing.Size(74, 26)
        Me.UdCoStdGas.TabIndex = 304
        Me.UdCoStdGas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UdCoStdGas.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'LblCalStdCoUnit
        '
        Me.LblCalStdCoUnit.Location = New System.Drawing.Point(178, 79)
        Me.LblCalStdCoUnit.Name = "LblCalStdCoUnit"
        Me.LblCalStdCoUnit.Size = New System.Drawing.Size(45, 26)
        Me.LblCalStdCoUnit.TabIndex = 305
        Me.LblCalStdCoUnit.Text = "ppm"
        Me.LblCalStdCoUnit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMeasureCoUnit
        '
        Me.LblMeasureCoUnit.Location = New System.Drawing.Point(180, 27)
        Me.LblMeasureCoUnit.Name = "LblMeasureCoUnit"
        Me.LblMeasureCoUnit.Size = New System.Drawing.Size(45, 26)
        Me.LblMeasureCoUnit.TabIndex = 306
        Me.LblMeasureCoUnit.Text = "ppm"
        Me.LblMeasureCoUnit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMeasureCoTitle
        '
        Me.LblMeasureCoTitle.Location = New System.Drawing.Point(20, 27)
        Me.LblMeasureCoTitle.Name = "LblMeasureCoTitle"
        Me.LblMeasureCoTitle.Size = New System.Drawing.Size(63, 26)
        Me.LblMeasureCoTitle.TabIndex = 167
        Me.LblMeasureCoTitle.Text = "測定値"
        Me.LblMeasureCoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpSample
        '
        Me.GrpSample.Controls.Add(Me.BtnCo2Adjust)
        Me.GrpSample.Controls.Add(Me.BtnCoAdjust)
        Me.GrpSample.Controls.Add(Me.BtnCo_CoefsInit)
        Me.GrpSample.Controls.Add(Me.BtnStartStop)
        Me.GrpSample.Controls.Add(Me.GrpCo)
        Me.GrpSample.Controls.Add(Me.BtnAdjust)
        Me.GrpSample.Controls.Add(Me.GrpCo2)
        Me.GrpSample.Location = New System.Drawing.Point(12, 12)
        Me.GrpSample.Name = "GrpSample"
        Me.GrpSample.Size = New System.Drawing.Size(337, 359)
        Me.GrpSample.TabIndex = 310
        Me.GrpSample.TabStop = False
        Me.GrpSample.Text = "サンプル取得"
        '
        'BtnCo2Adjust
        '
        Me.BtnCo2Adjust.Enabled = False
        Me.BtnCo2Adjust.Location = New System.Drawing.Point(245, 309)
        Me.BtnCo2Adjust.Name = "BtnCo2Adjust"
        Me.BtnCo2Adjust.Size = New System.Drawing.Size(86, 37)
        Me.BtnCo2Adjust.TabIndex = 312
        Me.BtnCo2Adjust.Text = "CO2を補正"
        Me.BtnCo2Adjust.UseVisualStyleBackColor = True
        '
        'BtnCoAdjust
        '
        Me.BtnCoAdjust.Enabled = False
        Me.BtnCoAdjust.Location = New System.Drawing.Point(245, 259)
        Me.BtnCoAdjust.Name = "BtnCoAdjust"
        Me.BtnCoAdjust.Size = New System.Drawing.Size(86, 37)
        Me.BtnCoAdjust.TabIndex = 311
        Me.BtnCoAdjust.Text = "COを補正"
        Me.BtnCoAdjust.UseVisualStyleBackColor = True
        '
        'BtnCo_CoefsInit
        '
        Me.BtnCo_CoefsInit.Location = New System.Drawing.Point(245, 60)
        Me.BtnCo_CoefsInit.Name = "BtnCo_CoefsInit"
        Me.BtnCo_CoefsInit.Size = New System.Drawing.Size(86, 37)
        Me.BtnCo_CoefsInit.TabIndex = 310
        Me.BtnCo_CoefsInit.Text = "CO補正値" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "初期化"
        Me.BtnCo_CoefsInit.UseVisualStyleBackColor = True
        '
        'FrmAdjust
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(682, 377)
        Me.ControlBox = False
        Me.Controls.Add(Me.GrpSample)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GrpInfo)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.GrpCoefs)
        Me.Controls.Add(Me.LblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmAdjust"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CO/CO2補正"
        Me.GrpCo2.ResumeLayout(False)
        CType(Me.UdCo2StdGas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCoefs.ResumeLayout(False)
        Me.GrpCoefs.PerformLayout()
        Me.GrpInfo.ResumeLayout(False)
        Me.GrpInfo.PerformLayout()
        Me.GrpCo.ResumeLayout(False)
        CType(Me.UdCoStdGas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSample.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
