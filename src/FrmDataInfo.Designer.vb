<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDataInfo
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpLogData = New System.Windows.Forms.GroupBox()
        Me.dgvMeasureData = New System.Windows.Forms.DataGridView()
        Me.grpFileInfo = New System.Windows.Forms.GroupBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.lblPerson = New System.Windows.Forms.Label()
        Me.lblMeasureLocation = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblFileNameTitle = New System.Windows.Forms.Label()
        Me.lblPersonTitle = New System.Windows.Forms.Label()
        Me.lblEndDateTime = New System.Windows.Forms.Label()
        Me.lblStartDateTime = New System.Windows.Forms.Label()
        Me.lblCommentTitle = New System.Windows.Forms.Label()
        Me.lblMeasureLocationTitle = New System.Windows.Forms.Label()
        Me.lblEndDateTimeTitle = New System.Windows.Forms.Label()
        Me.lblStartDateTimeTitle = New System.Windows.Forms.Label()
        Me.No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHumi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPowerFail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpLogData.SuspendLayout()
        CType(Me.dgvMeasureData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFileInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpLogData
        '
        Me.grpLogData.Controls.Add(Me.dgvMeasureData)
        Me.grpLogData.Location = New System.Drawing.Point(346, 13)
        Me.grpLogData.Name = "grpLogData"
        Me.grpLogData.Size = New System.Drawing.Size(652, 359)
        Me.grpLogData.TabIndex = 1
        Me.grpLogData.TabStop = False
        Me.grpLogData.Text = "測定データ"
        '
        'dgvMeasureData
        '
        Me.dgvMeasureData.AllowUserToAddRows = False
        Me.dgvMeasureData.AllowUserToDeleteRows = False
        Me.dgvMeasureData.AllowUserToOrderColumns = True
        Me.dgvMeasureData.AllowUserToResizeColumns = False
        Me.dgvMeasureData.AllowUserToResizeRows = False
        Me.dgvMeasureData.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMeasureData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMeasureData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMeasureData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No, Me.colDateTime, Me.ColCo, Me.ColCo2, Me.ColTemp, Me.ColHumi, Me.ColPowerFail})
        Me.dgvMeasureData.Location = New System.Drawing.Point(6, 17)
        Me.dgvMeasureData.MultiSelect = False
        Me.dgvMeasureData.Name = "dgvMeasureData"
        Me.dgvMeasureData.RowHeadersVisible = False
        Me.dgvMeasureData.RowHeadersWidth = 40
        Me.dgvMeasureData.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvMeasureData.RowTemplate.Height = 21
        Me.dgvMeasureData.RowTemplate.ReadOnly = True
        Me.dgvMeasureData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMeasureData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvMeasureData.Size = New System.Drawing.Size(640, 334)
        Me.dgvMeasureData.TabIndex = 0
        '
        'grpFileInfo
        '
        Me.grpFileInfo.Controls.Add(Me.lblComment)
        Me.grpFileInfo.Controls.Add(Me.lblPerson)
        Me.grpFileInfo.Controls.Add(Me.lblMeasureLocation)
        Me.grpFileInfo.Controls.Add(Me.lblFileName)
        Me.grpFileInfo.Controls.Add(Me.lblFileNameTitle)
        Me.grpFileInfo.Controls.Add(Me.lblPersonTitle)
        Me.grpFileInfo.Controls.Add(Me.lblEndDateTime)
        Me.grpFileInfo.Controls.Add(Me.lblStartDateTime)
        Me.grpFileInfo.Controls.Add(Me.lblCommentTitle)
        Me.grpFileInfo.Controls.Add(Me.lblMeasureLocationTitle)
        Me.grpFileInfo.Controls.Add(Me.lblEndDateTimeTitle)
        Me.grpFileInfo.Controls.Add(Me.lblStartDateTimeTitle)
        Me.grpFileInfo.Location = New System.Drawing.Point(12, 13)
        Me.grpFileInfo.Name = "grpFileInfo"
        Me.grpFileInfo.Size = New System.Drawing.Size(328, 359)
        Me.grpFileInfo.TabIndex = 9
        Me.grpFileInfo.TabStop = False
        Me.grpFileInfo.Text = "ファイル情報"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblComment.Location = New System.Drawing.Point(125, 168)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(197, 181)
        Me.lblComment.TabIndex = 30
        '
        'lblPerson
        '
        Me.lblPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPerson.Location = New System.Drawing.Point(125, 135)
        Me.lblPerson.Name = "lblPerson"
        Me.lblPerson.Size = New System.Drawing.Size(197, 18)
        Me.lblPerson.TabIndex = 27
        Me.lblPerson.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMeasureLocation
        '
        Me.lblMeasureLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMeasureLocation.Location = New System.Drawing.Point(125, 108)
        Me.lblMeasureLocation.Name = "lblMeasureLocation"
        Me.lblMeasureLocation.Size = New System.Drawing.Size(197, 18)
        Me.lblMeasureLocation.TabIndex = 25
        Me.lblMeasureLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFileName
        '
        Me.lblFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFileName.Location = New System.Drawing.Point(125, 29)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(197, 18)
        Me.lblFileName.TabIndex = 23
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFileNameTitle
        '
        Me.lblFileNameTitle.AutoSize = True
        Me.lblFileNameTitle.Location = New System.Drawing.Point(20, 32)
        Me.lblFileNameTitle.Name = "lblFileNameTitle"
        Me.lblFileNameTitle.Size = New System.Drawing.Size(51, 12)
        Me.lblFileNameTitle.TabIndex = 22
        Me.lblFileNameTitle.Text = "ファイル名"
        '
        'lblPersonTitle
        '
        Me.lblPersonTitle.AutoSize = True
        Me.lblPersonTitle.Location = New System.Drawing.Point(20, 138)
        Me.lblPersonTitle.Name = "lblPersonTitle"
        Me.lblPersonTitle.Size = New System.Drawing.Size(41, 12)
        Me.lblPersonTitle.TabIndex = 21
        Me.lblPersonTitle.Text = "記録者"
        '
        'lblEndDateTime
        '
        Me.lblEndDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEndDateTime.Location = New System.Drawing.Point(125, 81)
        Me.lblEndDateTime.Name = "lblEndDateTime"
        Me.lblEndDateTime.Size = New System.Drawing.Size(197, 18)
        Me.lblEndDateTime.TabIndex = 19
        Me.lblEndDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartDateTime
        '
        Me.lblStartDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStartDateTime.Location = New System.Drawing.Point(125, 56)
        Me.lblStartDateTime.Name = "lblStartDateTime"
        Me.lblStartDateTime.Size = New System.Drawing.Size(197, 18)
        Me.lblStartDateTime.TabIndex = 18
        Me.lblStartDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCommentTitle
        '
        Me.lblCommentTitle.AutoSize = True
        Me.lblCommentTitle.Location = New System.Drawing.Point(20, 169)
        Me.lblCommentTitle.Name = "lblCommentTitle"
        Me.lblCommentTitle.Size = New System.Drawing.Size(29, 12)
        Me.lblCommentTitle.TabIndex = 15
        Me.lblCommentTitle.Text = "備考"
        '
        'lblMeasureLocationTitle
        '
        Me.lblMeasureLocationTitle.AutoSize = True
        Me.lblMeasureLocationTitle.Location = New System.Drawing.Point(20, 111)
        Me.lblMeasureLocationTitle.Name = "lblMeasureLocationTitle"
        Me.lblMeasureLocationTitle.Size = New System.Drawing.Size(53, 12)
        Me.lblMeasureLocationTitle.TabIndex = 13
        Me.lblMeasureLocationTitle.Text = "測定場所"
        '
        'lblEndDateTimeTitle
        '
        Me.lblEndDateTimeTitle.AutoSize = True
        Me.lblEndDateTimeTitle.Location = New System.Drawing.Point(20, 84)
        Me.lblEndDateTimeTitle.Name = "lblEndDateTimeTitle"
        Me.lblEndDateTimeTitle.Size = New System.Drawing.Size(77, 12)
        Me.lblEndDateTimeTitle.TabIndex = 7
        Me.lblEndDateTimeTitle.Text = "記録終了日時"
        '
        'lblStartDateTimeTitle
        '
        Me.lblStartDateTimeTitle.AutoSize = True
        Me.lblStartDateTimeTitle.Location = New System.Drawing.Point(20, 59)
        Me.lblStartDateTimeTitle.Name = "lblStartDateTimeTitle"
        Me.lblStartDateTimeTitle.Size = New System.Drawing.Size(77, 12)
        Me.lblStartDateTimeTitle.TabIndex = 6
        Me.lblStartDateTimeTitle.Text = "記録開始日時"
        '
        'No
        '
        Me.No.DataPropertyName = "No"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.No.DefaultCellStyle = DataGridViewCellStyle2
        Me.No.HeaderText = "No"
        Me.No.MinimumWidth = 50
        Me.No.Name = "No"
        Me.No.ReadOnly = True
        Me.No.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.No.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.No.Width = 50
        '
        'colDateTime
        '
        Me.colDateTime.DataPropertyName = "MeasureDateTime"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colDateTime.DefaultCellStyle = DataGridViewCellStyle3
        Me.colDateTime.HeaderText = "測定日時"
        Me.colDateTime.MinimumWidth = 60
        Me.colDateTime.Name = "colDateTime"
        Me.colDateTime.ReadOnly = True
        Me.colDateTime.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDateTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDateTime.Width = 160
        '
        'ColCo
        '
        Me.ColCo.DataPropertyName = "Co"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "0.0"
        Me.ColCo.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColCo.HeaderText = "CO　[ppm]"
        Me.ColCo.MinimumWidth = 90
        Me.ColCo.Name = "ColCo"
        Me.ColCo.ReadOnly = True
        Me.ColCo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColCo.Width = 90
        '
        'ColCo2
        '
        Me.ColCo2.DataPropertyName = "Co2"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "0"
        Me.ColCo2.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColCo2.HeaderText = "CO2　[ppm]"
        Me.ColCo2.MinimumWidth = 90
        Me.ColCo2.Name = "ColCo2"
        Me.ColCo2.ReadOnly = True
        Me.ColCo2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColCo2.Width = 90
        '
        'ColTemp
        '
        Me.ColTemp.DataPropertyName = "Temp"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.0"
        Me.ColTemp.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColTemp.HeaderText = "温度　 [℃]"
        Me.ColTemp.MinimumWidth = 90
        Me.ColTemp.Name = "ColTemp"
        Me.ColTemp.ReadOnly = True
        Me.ColTemp.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColTemp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColTemp.Width = 90
        '
        'ColHumi
        '
        Me.ColHumi.DataPropertyName = "Humi"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "0.0"
        Me.ColHumi.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColHumi.HeaderText = "湿度　[%RH]"
        Me.ColHumi.MinimumWidth = 90
        Me.ColHumi.Name = "ColHumi"
        Me.ColHumi.ReadOnly = True
        Me.ColHumi.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColHumi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColHumi.Width = 90
        '
        'ColPowerFail
        '
        Me.ColPowerFail.DataPropertyName = "PowerFail"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColPowerFail.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColPowerFail.HeaderText = "停電"
        Me.ColPowerFail.MinimumWidth = 50
        Me.ColPowerFail.Name = "ColPowerFail"
        Me.ColPowerFail.ReadOnly = True
        Me.ColPowerFail.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColPowerFail.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColPowerFail.Width = 50
        '
        'FrmDataInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 384)
        Me.Controls.Add(Me.grpFileInfo)
        Me.Controls.Add(Me.grpLogData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDataInfo"
        Me.Text = "測定情報"
        Me.grpLogData.ResumeLayout(False)
        CType(Me.dgvMeasureData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFileInfo.ResumeLayout(False)
        Me.grpFileInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpLogData As GroupBox
    Friend WithEvents dgvMeasureData As DataGridView
    Friend WithEvents grpFileInfo As GroupBox
    Friend WithEvents lblPersonTitle As Label
    Friend WithEvents lblEndDateTime As Label
    Friend WithEvents lblStartDateTime As Label
    Friend WithEvents lblCommentTitle As Label
    Friend WithEvents lblMeasureLocationTitle As Label
    Friend WithEvents lblEndDateTimeTitle As Label
    Friend WithEvents lblStartDateTimeTitle As Label
    Friend WithEvents lblPerson As Label
    Friend WithEvents lblMeasureLocation As Label
    Friend WithEvents lblFileName As Label
    Friend WithEvents lblFileNameTitle As Label
    Friend WithEvents lblComment As Label
    Friend WithEvents No As DataGridViewTextBoxColumn
    Friend WithEvents colDateTime As DataGridViewTextBoxColumn
    Friend WithEvents ColCo As DataGridViewTextBoxColumn
    Friend WithEvents ColCo2 As DataGridViewTextBoxColumn
    Friend WithEvents ColTemp As DataGridViewTextBoxColumn
    Friend WithEvents ColHumi As DataGridViewTextBoxColumn
    Friend WithEvents ColPowerFail As DataGridViewTextBoxColumn
End Class
