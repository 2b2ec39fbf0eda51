<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogData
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpLogData = New System.Windows.Forms.GroupBox()
        Me.DgvMeasureData = New System.Windows.Forms.DataGridView()
        Me.lblFileSaveTitle = New System.Windows.Forms.Label()
        Me.lblStartDateTimeTitle = New System.Windows.Forms.Label()
        Me.grpFileInfo = New System.Windows.Forms.GroupBox()
        Me.txtPerson = New System.Windows.Forms.TextBox()
        Me.lblPersonTitle = New System.Windows.Forms.Label()
        Me.lblMemoTitle = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.lblMeasureLocationTitle = New System.Windows.Forms.Label()
        Me.txtMeasureLocation = New System.Windows.Forms.TextBox()
        Me.txtEndDateTime = New System.Windows.Forms.TextBox()
        Me.txtStartDateTime = New System.Windows.Forms.TextBox()
        Me.lblEndDateTimeTitle = New System.Windows.Forms.Label()
        Me.lblReturnTitle = New System.Windows.Forms.Label()
        Me.dlgFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDispGraph = New System.Windows.Forms.Button()
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.btnFileSave = New System.Windows.Forms.Button()
        Me.lblDispGraphTitle = New System.Windows.Forms.Label()
        Me.No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHumi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPowerFail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpLogData.SuspendLayout()
        CType(Me.DgvMeasureData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFileInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpLogData
        '
        Me.grpLogData.Controls.Add(Me.DgvMeasureData)
        Me.grpLogData.Location = New System.Drawing.Point(12, 12)
        Me.grpLogData.Name = "grpLogData"
        Me.grpLogData.Size = New System.Drawing.Size(632, 359)
        Me.grpLogData.TabIndex = 0
        Me.grpLogData.TabStop = False
        Me.grpLogData.Text = "測定データ"
        '
        'DgvMeasureData
        '
        Me.DgvMeasureData.AllowUserToAddRows = False
        Me.DgvMeasureData.AllowUserToDeleteRows = False
        Me.DgvMeasureData.AllowUserToResizeColumns = False
        Me.DgvMeasureData.AllowUserToResizeRows = False
        Me.DgvMeasureData.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvMeasureData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvMeasureData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvMeasureData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No, Me.colDateTime, Me.colCo, Me.colCo2, Me.colTemp, Me.colHumi, Me.ColPowerFail})
        Me.DgvMeasureData.Location = New System.Drawing.Point(6, 17)
        Me.DgvMeasureData.MultiSelect = False
        Me.DgvMeasureData.Name = "DgvMeasureData"
        Me.DgvMeasureData.RowHeadersVisible = False
        Me.DgvMeasureData.RowHeadersWidth = 40
        Me.DgvMeasureData.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvMeasureData.RowTemplate.Height = 21
        Me.DgvMeasureData.RowTemplate.ReadOnly = True
        Me.DgvMeasureData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DgvMeasureData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvMeasureData.Size = New System.Drawing.Size(620, 334)
        Me.DgvMeasureData.TabIndex = 0
        Me.DgvMeasureData.TabStop = False
        '
        'lblFileSaveTitle
        '
        Me.lblFileSaveTitle.Location = New System.Drawing.Point(730, 75)
        Me.lblFileSaveTitle.Name = "lblFileSaveTitle"
        Me.lblFileSaveTitle.Size = New System.Drawing.Size(50, 23)
        Me.lblFileSaveTitle.TabIndex = 5
        Me.lblFileSaveTitle.Text = "保存"
        Me.lblFileSaveTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStartDateTimeTitle
        '
        Me.lblStartDateTimeTitle.AutoSize = True
        Me.lblStartDateTimeTitle.Location = New System.Drawing.Point(6, 21)
        Me.lblStartDateTimeTitle.Name = "lblStartDateTimeTitle"
        Me.lblStartDateTimeTitle.Size = New System.Drawing.Size(77, 12)
        Me.lblStartDateTimeTitle.TabIndex = 6
        Me.lblStartDateTimeTitle.Text = "記録開始日時"
        '
        'grpFileInfo
        '
        Me.grpFileInfo.Controls.Add(Me.txtPerson)
        Me.grpFileInfo.Controls.Add(Me.lblPersonTitle)
        Me.grpFileInfo.Controls.Add(Me.lblMemoTitle)
        Me.grpFileInfo.Controls.Add(Me.txtComment)
        Me.grpFileInfo.Controls.Add(Me.lblMeasureLocationTitle)
        Me.grpFileInfo.Controls.Add(Me.txtMeasureLocation)
        Me.grpFileInfo.Controls.Add(Me.txtEndDateTime)
        Me.grpFileInfo.Controls.Add(Me.txtStartDateTime)
        Me.grpFileInfo.Controls.Add(Me.lblEndDateTimeTitle)
        Me.grpFileInfo.Controls.Add(Me.lblStartDateTimeTitle)
        Me.grpFileInfo.Location = New System.Drawing.Point(655, 117)
        Me.grpFileInfo.Name = "grpFileInfo"
        Me.grpFileInfo.Size = New System.Drawing.Size(292, 254)
        Me.grpFileInfo.TabIndex = 7
        Me.grpFileInfo.TabStop = False
        Me.grpFileInfo.Text = "ファイル情報"
        '
        'txtPerson
        '
        Me.txtPerson.Location = New System.Drawing.Point(89, 93)
        Me.txtPerson.MaxLength = 23
        Me.txtPerson.Name = "txtPerson"
        Me.txtPerson.Size = New System.Drawing.Size(197, 19)
        Me.txtPerson.TabIndex = 6
        '
        'lblPersonTitle
        '
        Me.lblPersonTitle.AutoSize = True
        Me.lblPersonTitle.Location = New System.Drawing.Point(6, 96)
        Me.lblPersonTitle.Name = "lblPersonTitle"
        Me.lblPersonTitle.Size = New System.Drawing.Size(41, 12)
        Me.lblPersonTitle.TabIndex = 18
        Me.lblPersonTitle.Text = "記録者"
        '
        'lblMemoTitle
        '
        Me.lblMemoTitle.AutoSize = True
        Me.lblMemoTitle.Location = New System.Drawing.Point(6, 121)
        Me.lblMemoTitle.Name = "lblMemoTitle"
        Me.lblMemoTitle.Size = New System.Drawing.Size(29, 12)
        Me.lblMemoTitle.TabIndex = 15
        Me.lblMemoTitle.Text = "備考"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(89, 118)
        Me.txtComment.MaxLength = 200
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(197, 128)
        Me.txtComment.TabIndex = 7
        '
        'lblMeasureLocationTitle
        '
        Me.lblMeasureLocationTitle.AutoSize = True
        Me.lblMeasureLocationTitle.Location = New System.Drawing.Point(6, 71)
        Me.lblMeasureLocationTitle.Name = "lblMeasureLocationTitle"
        Me.lblMeasureLocationTitle.Size = New System.Drawing.Size(53, 12)
        Me.lblMeasureLocationTitle.TabIndex = 13
        Me.lblMeasureLocationTitle.Text = "測定場所"
        '
        'txtMeasureLocation
        '
        Me.txtMeasureLocation.Location = New System.Drawing.Point(89, 68)
        Me.txtMeasureLocation.MaxLength = 23
        Me.txtMeasureLocation.Name = "txtMeasureLocation"
        Me.txtMeasureLocation.Size = New System.Drawing.Size(197, 19)
        Me.txtMeasureLocation.TabIndex = 4
        '
        'txtEndDateTime
        '
        Me.txtEndDateTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtEndDateTime.Location = New System.Drawing.Point(89, 43)
        Me.txtEndDateTime.Name = "txtEndDateTime"
        Me.txtEndDateTime.ReadOnly = True
        Me.txtEndDateTime.Size = New System.Drawing.Size(197, 19)
        Me.txtEndDateTime.TabIndex = 2
        '
        'txtStartDateTime
        '
        Me.txtStartDateTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtStartDateTime.Location = New System.Drawing.Point(89, 18)
        Me.txtStartDateTime.Name = "txtStartDateTime"
        Me.txtStartDateTime.ReadOnly = True
        Me.txtStartDateTime.Size = New System.Drawing.Size(197, 19)
        Me.txtStartDateTime.TabIndex = 1
        '
        'lblEndDateTimeTitle
        '
        Me.lblEndDateTimeTitle.AutoSize = True
        Me.lblEndDateTimeTitle.Location = New System.Drawing.Point(6, 46)
        Me.lblEndDateTimeTitle.Name = "lblEndDateTimeTitle"
        Me.lblEndDateTimeTitle.Size = New System.Drawing.Size(77, 12)
        Me.lblEndDateTimeTitle.TabIndex = 7
        Me.lblEndDateTimeTitle.Text = "記録終了日時"
        '
        'lblReturnTitle
        '
        Me.lblReturnTitle.Location = New System.Drawing.Point(895, 75)
        Me.lblReturnTitle.Name = "lblReturnTitle"
        Me.lblReturnTitle.Size = New System.Drawing.Size(50, 23)
        Me.lblReturnTitle.TabIndex = 9
        Me.lblReturnTitle.Text = "戻る"
        Me.lblReturnTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDispGraph
        '
        Me.btnDispGraph.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDispGraph.Image = My.Resources.Resources.imgGraph
        Me.btnDispGraph.Location = New System.Drawing.Point(802, 29)
        Me.btnDispGraph.Name = "btnDispGraph"
        Me.btnDispGraph.Size = New System.Drawing.Size(48, 43)
        Me.btnDispGraph.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.btnDispGraph, "測定データをグラフ表示します")
        Me.btnDispGraph.UseVisualStyleBackColor = True
        '
        'btnReturn
        '
        Me.btnReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnReturn.Image = My.Resources.Resources.imgBack
        Me.btnReturn.Location = New System.Drawing.Point(897, 29)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(48, 43)
        Me.btnReturn.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnReturn, "メイン画面に戻ります")
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'btnFileSave
        '
        Me.btnFileSave.Image = My.Resources.Resources.imgFileSave
        Me.btnFileSave.Location = New System.Drawing.Point(732, 29)
        Me.btnFileSave.Name = "btnFileSave"
        Me.btnFileSave.Size = New System.Drawing.Size(48, 43)
        Me.btnFileSave.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btnFileSave, "データをファイルに保存します")
        Me.btnFileSave.UseVisualStyleBackColor = True
        '
        'lblDispGraphTitle
        '
        Me.lblDispGraphTitle.Location = New System.Drawing.Point(794, 75)
        Me.lblDispGraphTitle.Name = "lblDispGraphTitle"
        Me.lblDispGraphTitle.Size = New System.Drawing.Size(70, 23)
        Me.lblDispGraphTitle.TabIndex = 11
        Me.lblDispGraphTitle.Text = "グラフ表示"
        Me.lblDispGraphTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.colDateTime.MinimumWidth = 160
        Me.colDateTime.Name = "colDateTime"
        Me.colDateTime.ReadOnly = True
        Me.colDateTime.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDateTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDateTime.Width = 160
        '
        'colCo
        '
        Me.colCo.DataPropertyName = "Co"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "0.0"
        Me.colCo.DefaultCellStyle = DataGridViewCellStyle4
        Me.colCo.HeaderText = "CO　[ppm]"
        Me.colCo.MinimumWidth = 90
        Me.colCo.Name = "colCo"
        Me.colCo.ReadOnly = True
        Me.colCo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCo.Width = 90
        '
        'colCo2
        '
        Me.colCo2.DataPropertyName = "Co2"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "0"
        Me.colCo2.DefaultCellStyle = DataGridViewCellStyle5
        Me.colCo2.HeaderText = "CO2　[ppm]"
        Me.colCo2.MinimumWidth = 90
        Me.colCo2.Name = "colCo2"
        Me.colCo2.ReadOnly = True
        Me.colCo2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCo2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCo2.Width = 90
        '
        'colTemp
        '
        Me.colTemp.DataPropertyName = "Temp"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.0"
        Me.colTemp.DefaultCellStyle = DataGridViewCellStyle6
        Me.colTemp.HeaderText = "温度　[℃]"
        Me.colTemp.MinimumWidth = 80
        Me.colTemp.Name = "colTemp"
        Me.colTemp.ReadOnly = True
        Me.colTemp.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colTemp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTemp.Width = 80
        '
        'colHumi
        '
        Me.colHumi.DataPropertyName = "Humi"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "0.0"
        Me.colHumi.DefaultCellStyle = DataGridViewCellStyle7
        Me.colHumi.HeaderText = "湿度　[%RH]"
        Me.colHumi.MinimumWidth = 80
        Me.colHumi.Name = "colHumi"
        Me.colHumi.ReadOnly = True
        Me.colHumi.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colHumi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colHumi.Width = 80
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
        'FrmLogData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(959, 383)
        Me.Controls.Add(Me.lblDispGraphTitle)
        Me.Controls.Add(Me.btnDispGraph)
        Me.Controls.Add(Me.lblReturnTitle)
        Me.Controls.Add(Me.btnReturn)
        Me.Controls.Add(Me.grpFileInfo)
        Me.Controls.Add(Me.lblFileSaveTitle)
        Me.Controls.Add(Me.btnFileSave)
        Me.Controls.Add(Me.grpLogData)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLogData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ログデータ表示"
        Me.grpLogData.ResumeLayout(False)
        CType(Me.DgvMeasureData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFileInfo.ResumeLayout(False)
        Me.grpFileInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpLogData As System.Windows.Forms.GroupBox
    Friend WithEvents btnFileSave As Button
    Friend WithEvents lblFileSaveTitle As Label
    Friend WithEvents lblStartDateTimeTitle As Label
    Friend WithEvents grpFileInfo As GroupBox
    Friend WithEvents lblMemoTitle As Label
    Friend WithEvents txtComment As TextBox
    Friend WithEvents lblMeasureLocationTitle As Label
    Friend WithEvents txtMeasureLocation As TextBox
    Friend WithEvents txtEndDateTime As TextBox
    Friend WithEvents txtStartDateTime As TextBox
    Friend WithEvents lblEndDateTimeTitle As Label
    Friend WithEvents DgvMeasureData As DataGridView
    Friend WithEvents lblReturnTitle As Label
    Friend WithEvents btnReturn As Button
    Friend WithEvents dlgFileSave As SaveFileDialog
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lblDispGraphTitle As Label
    Friend WithEvents btnDispGraph As Button
    Friend WithEvents txtPerson As TextBox
    Friend WithEvents lblPersonTitle As Label
    Friend WithEvents No As DataGridViewTextBoxColumn
    Friend WithEvents colDateTime As DataGridViewTextBoxColumn
    Friend WithEvents colCo As DataGridViewTextBoxColumn
    Friend WithEvents colCo2 As DataGridViewTextBoxColumn
    Friend WithEvents colTemp As DataGridViewTextBoxColumn
    Friend WithEvents colHumi As DataGridViewTextBoxColumn
    Friend WithEvents ColPowerFail As DataGridViewTextBoxColumn
End Class
