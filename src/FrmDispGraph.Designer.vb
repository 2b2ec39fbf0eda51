<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDispGraph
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim LegendItem1 As System.Windows.Forms.DataVisualization.Charting.LegendItem = New System.Windows.Forms.DataVisualization.Charting.LegendItem()
        Dim LegendItem2 As System.Windows.Forms.DataVisualization.Charting.LegendItem = New System.Windows.Forms.DataVisualization.Charting.LegendItem()
        Dim LegendItem3 As System.Windows.Forms.DataVisualization.Charting.LegendItem = New System.Windows.Forms.DataVisualization.Charting.LegendItem()
        Dim LegendItem4 As System.Windows.Forms.DataVisualization.Charting.LegendItem = New System.Windows.Forms.DataVisualization.Charting.LegendItem()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 10R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.00069444444444444447R, 20R)
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0013888888888888889R, 30R)
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0020833333333333333R, 40R)
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0027777777777777779R, 50R)
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0034722222222222222R, 60R)
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0041666666666666666R, 70R)
        Dim DataPoint8 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0048611111111111112R, 80R)
        Dim DataPoint9 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0055555555555555558R, 90R)
        Dim DataPoint10 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.00625R, 1R)
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint11 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 400R)
        Dim DataPoint12 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.00069444444444444447R, 500R)
        Dim DataPoint13 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0013888888888888889R, 600R)
        Dim DataPoint14 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0020833333333333333R, 700R)
        Dim DataPoint15 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0027777777777777779R, 800R)
        Dim DataPoint16 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0034722222222222222R, 900R)
        Dim DataPoint17 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0041666666666666666R, 1000R)
        Dim DataPoint18 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0048611111111111112R, 2000R)
        Dim DataPoint19 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0055555555555555558R, 3000R)
        Dim DataPoint20 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.00625R, 1200R)
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint21 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim DataPoint22 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.00069444444444444447R, 0R)
        Dim DataPoint23 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0013888888888888889R, 0R)
        Dim DataPoint24 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0020833333333333333R, 0R)
        Dim DataPoint25 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0027777777777777779R, 0R)
        Dim DataPoint26 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0034722222222222222R, 0R)
        Dim DataPoint27 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0041666666666666666R, 0R)
        Dim DataPoint28 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0048611111111111112R, 0R)
        Dim DataPoint29 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0055555555555555558R, 0R)
        Dim DataPoint30 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.00625R, 0R)
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint31 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 30R)
        Dim DataPoint32 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.00069444444444444447R, 31R)
        Dim DataPoint33 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0013888888888888889R, 33R)
        Dim DataPoint34 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0020833333333333333R, 33R)
        Dim DataPoint35 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0027777777777777779R, 32R)
        Dim DataPoint36 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0034722222222222222R, 31R)
        Dim DataPoint37 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0041666666666666666R, 30R)
        Dim DataPoint38 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0048611111111111112R, 30R)
        Dim DataPoint39 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0055555555555555558R, 33R)
        Dim DataPoint40 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.00625R, 32R)
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title6 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title7 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title8 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDispGraph))
        Me.CboCo2Axis = New System.Windows.Forms.ComboBox()
        Me.LblCo2AxisTitle = New System.Windows.Forms.Label()
        Me.lblTimeAxisTitle = New System.Windows.Forms.Label()
        Me.CboTimeAxis = New System.Windows.Forms.ComboBox()
        Me.lblFileNameTitle = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblStartDateTimeTitle = New System.Windows.Forms.Label()
        Me.lblStartDateTime = New System.Windows.Forms.Label()
        Me.lblEndDateTimeTitle = New System.Windows.Forms.Label()
        Me.lblEndDateTime = New System.Windows.Forms.Label()
        Me.lblLogIntervalTitle = New System.Windows.Forms.Label()
        Me.lblLogInterval = New System.Windows.Forms.Label()
        Me.lblReturnTitle = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lblDataInfoTitle = New System.Windows.Forms.Label()
        Me.lblPrintTitle = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnDataInfo = New System.Windows.Forms.Button()
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.grpPage = New System.Windows.Forms.GroupBox()
        Me.lblPageTitle = New System.Windows.Forms.Label()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.BtnPage_Next = New System.Windows.Forms.Button()
        Me.BtnPage_Prev = New System.Windows.Forms.Button()
        Me.BtnPage_Last = New System.Windows.Forms.Button()
        Me.BtnPage_First = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.prtPreview = New System.Windows.Forms.PrintPreviewDialog()
        Me.prtDlg = New System.Windows.Forms.PrintDialog()
        Me.prtDocChart = New System.Drawing.Printing.PrintDocument()
        Me.CboCoAxis = New System.Windows.Forms.ComboBox()
        Me.LblCoAxisTitle = New System.Windows.Forms.Label()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'CboCo2Axis
        '
        Me.CboCo2Axis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCo2Axis.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CboCo2Axis.FormattingEnabled = True
        Me.CboCo2Axis.Items.AddRange(New Object() {"10000ppm", "5000ppm", "2000ppm", "1000ppm", "500ppm"})
        Me.CboCo2Axis.Location = New System.Drawing.Point(880, 142)
        Me.CboCo2Axis.Name = "CboCo2Axis"
        Me.CboCo2Axis.Size = New System.Drawing.Size(108, 23)
        Me.CboCo2Axis.TabIndex = 2
        '
        'LblCo2AxisTitle
        '
        Me.LblCo2AxisTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblCo2AxisTitle.Location = New System.Drawing.Point(900, 115)
        Me.LblCo2AxisTitle.Name = "LblCo2AxisTitle"
        Me.LblCo2AxisTitle.Size = New System.Drawing.Size(70, 23)
        Me.LblCo2AxisTitle.TabIndex = 3
        Me.LblCo2AxisTitle.Text = "CO2軸"
        Me.LblCo2AxisTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTimeAxisTitle
        '
        Me.lblTimeAxisTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTimeAxisTitle.Location = New System.Drawing.Point(467, 115)
        Me.lblTimeAxisTitle.Name = "lblTimeAxisTitle"
        Me.lblTimeAxisTitle.Size = New System.Drawing.Size(79, 23)
        Me.lblTimeAxisTitle.TabIndex = 4
        Me.lblTimeAxisTitle.Text = "時間軸"
        Me.lblTimeAxisTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CboTimeAxis
        '
        Me.CboTimeAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTimeAxis.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CboTimeAxis.FormattingEnabled = True
        Me.CboTimeAxis.Items.AddRange(New Object() {"1時間", "4時間", "8時間", "12時間", "24時間"})
        Me.CboTimeAxis.Location = New System.Drawing.Point(467, 142)
        Me.CboTimeAxis.Name = "CboTimeAxis"
        Me.CboTimeAxis.Size = New System.Drawing.Size(79, 23)
        Me.CboTimeAxis.TabIndex = 5
        '
        'lblFileNameTitle
        '
        Me.lblFileNameTitle.AutoSize = True
        Me.lblFileNameTitle.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFileNameTitle.Location = New System.Drawing.Point(19, 12)
        Me.lblFileNameTitle.Name = "lblFileNameTitle"
        Me.lblFileNameTitle.Size = New System.Drawing.Size(82, 19)
        Me.lblFileNameTitle.TabIndex = 8
        Me.lblFileNameTitle.Text = "ファイル名"
        Me.lblFileNameTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFileName
        '
        Me.lblFileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFileName.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFileName.Location = New System.Drawing.Point(132, 9)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(255, 23)
        Me.lblFileName.TabIndex = 9
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartDateTimeTitle
        '
        Me.lblStartDateTimeTitle.AutoSize = True
        Me.lblStartDateTimeTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStartDateTimeTitle.Location = New System.Drawing.Point(18, 51)
        Me.lblStartDateTimeTitle.Name = "lblStartDateTimeTitle"
        Me.lblStartDateTimeTitle.Size = New System.Drawing.Size(103, 16)
        Me.lblStartDateTimeTitle.TabIndex = 10
        Me.lblStartDateTimeTitle.Text = "記録開始日時"
        Me.lblStartDateTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartDateTime
        '
        Me.lblStartDateTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStartDateTime.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStartDateTime.Location = New System.Drawing.Point(132, 48)
        Me.lblStartDateTime.Name = "lblStartDateTime"
        Me.lblStartDateTime.Size = New System.Drawing.Size(255, 23)
        Me.lblStartDateTime.TabIndex = 11
        Me.lblStartDateTime.Text = "2014年12月31日 22時22分22秒"
        Me.lblStartDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEndDateTimeTitle
        '
        Me.lblEndDateTimeTitle.AutoSize = True
        Me.lblEndDateTimeTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEndDateTimeTitle.Location = New System.Drawing.Point(18, 78)
        Me.lblEndDateTimeTitle.Name = "lblEndDateTimeTitle"
        Me.lblEndDateTimeTitle.Size = New System.Drawing.Size(103, 16)
        Me.lblEndDateTimeTitle.TabIndex = 12
        Me.lblEndDateTimeTitle.Text = "記録終了日時"
        Me.lblEndDateTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEndDateTime
        '
        Me.lblEndDateTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEndDateTime.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEndDateTime.Location = New System.Drawing.Point(132, 75)
        Me.lblEndDateTime.Name = "lblEndDateTime"
        Me.lblEndDateTime.Size = New System.Drawing.Size(255, 23)
        Me.lblEndDateTime.TabIndex = 13
        Me.lblEndDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLogIntervalTitle
        '
        Me.lblLogIntervalTitle.AutoSize = True
        Me.lblLogIntervalTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLogIntervalTitle.Location = New System.Drawing.Point(412, 51)
        Me.lblLogIntervalTitle.Name = "lblLogIntervalTitle"
        Me.lblLogIntervalTitle.Size = New System.Drawing.Size(71, 16)
        Me.lblLogIntervalTitle.TabIndex = 14
        Me.lblLogIntervalTitle.Text = "記録間隔"
        Me.lblLogIntervalTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLogInterval
        '
        Me.lblLogInterval.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLogInterval.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLogInterval.Location = New System.Drawing.Point(415, 75)
        Me.lblLogInterval.Name = "lblLogInterval"
        Me.lblLogInterval.Size = New System.Drawing.Size(69, 23)
        Me.lblLogInterval.TabIndex = 15
        Me.lblLogInterval.Text = "5秒"
        Me.lblLogInterval.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReturnTitle
        '
        Me.lblReturnTitle.Location = New System.Drawing.Point(938, 70)
        Me.lblReturnTitle.Name = "lblReturnTitle"
        Me.lblReturnTitle.Size = New System.Drawing.Size(50, 23)
        Me.lblReturnTitle.TabIndex = 20
        Me.lblReturnTitle.Text = "戻る"
        Me.lblReturnTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Chart1
        '
        Me.Chart1.BorderlineColor = System.Drawing.Color.Black
        Me.Chart1.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.AlignmentStyle = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentStyles.PlotPosition
        ChartArea1.AlignWithChartArea = "ChartArea2"
        ChartArea1.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.IsMarksNextToAxis = False
        ChartArea1.AxisX.LabelStyle.Format = "dd日 HH:mm"
        ChartArea1.AxisX.LabelStyle.Interval = 0R
        ChartArea1.AxisX.LabelStyle.IntervalOffset = 0R
        ChartArea1.AxisX.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Seconds
        ChartArea1.AxisX.LineColor = System.Drawing.Color.DimGray
        ChartArea1.AxisX.LineWidth = 2
        ChartArea1.AxisX.MajorGrid.Interval = 720R
        ChartArea1.AxisX.MajorGrid.IntervalOffset = 0R
        ChartArea1.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorGrid.LineWidth = 2
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorTickMark.Size = 5.0!
        ChartArea1.AxisX.MaximumAutoSize = 50.0!
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.Interval = 120R
        ChartArea1.AxisX.ScaleBreakStyle.BreakLineStyle = System.Windows.Forms.DataVisualization.Charting.BreakLineStyle.Straight
        ChartArea1.AxisX.ScaleBreakStyle.Enabled = True
        ChartArea1.AxisX.ScaleBreakStyle.StartFromZero = System.Windows.Forms.DataVisualization.Charting.StartFromZero.Yes
        ChartArea1.AxisX.ScaleView.Zoomable = False
        ChartArea1.AxisX.ScrollBar.ButtonColor = System.Drawing.Color.Silver
        ChartArea1.AxisX.ScrollBar.ButtonStyle = System.Windows.Forms.DataVisualization.Charting.ScrollBarButtonStyles.SmallScroll
        ChartArea1.AxisX.ScrollBar.Enabled = False
        ChartArea1.AxisX.ScrollBar.Size = 20.0R
        ChartArea1.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisY.InterlacedColor = System.Drawing.Color.Red
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 12
        ChartArea1.AxisY.LabelAutoFitMinFontSize = 12
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Blue
        ChartArea1.AxisY.LabelStyle.Format = "0"
        ChartArea1.AxisY.LabelStyle.Interval = 0R
        ChartArea1.AxisY.LabelStyle.IntervalOffset = 0R
        ChartArea1.AxisY.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.LineColor = System.Drawing.Color.DimGray
        ChartArea1.AxisY.LineWidth = 2
        ChartArea1.AxisY.MajorGrid.Interval = 50R
        ChartArea1.AxisY.MajorGrid.IntervalOffset = 0R
        ChartArea1.AxisY.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MajorTickMark.Interval = 20R
        ChartArea1.AxisY.MajorTickMark.IntervalOffset = 0R
        ChartArea1.AxisY.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY.Maximum = 100R
        ChartArea1.AxisY.Minimum = 0R
        ChartArea1.AxisY.MinorGrid.Interval = 20R
        ChartArea1.AxisY.ScrollBar.Enabled = False
        ChartArea1.AxisY2.Interval = 20R
        ChartArea1.AxisY2.IsLabelAutoFit = False
        ChartArea1.AxisY2.LabelAutoFitMaxFontSize = 12
        ChartArea1.AxisY2.LabelAutoFitMinFontSize = 12
        ChartArea1.AxisY2.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.Green
        ChartArea1.AxisY2.LabelStyle.Interval = 2000R
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorGrid.Interval = 2000R
        ChartArea1.AxisY2.MajorGrid.IntervalOffset = 0R
        ChartArea1.AxisY2.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY2.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY2.MajorGrid.LineWidth = 2
        ChartArea1.AxisY2.MajorTickMark.Interval = 0R
        ChartArea1.AxisY2.MajorTickMark.IntervalOffset = 0R
        ChartArea1.AxisY2.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY2.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisY2.Maximum = 10000R
        ChartArea1.AxisY2.MaximumAutoSize = 100.0!
        ChartArea1.AxisY2.Minimum = 0R
        ChartArea1.AxisY2.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Horizontal
        ChartArea1.BorderColor = System.Drawing.Color.DimGray
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.BorderWidth = 2
        ChartArea1.InnerPlotPosition.Auto = False
        ChartArea1.InnerPlotPosition.Height = 90.0!
        ChartArea1.InnerPlotPosition.Width = 90.0!
        ChartArea1.InnerPlotPosition.X = 5.0!
        ChartArea1.InnerPlotPosition.Y = 5.0!
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 43.0!
        ChartArea1.Position.Width = 80.0!
        ChartArea1.Position.X = 5.0!
        ChartArea1.Position.Y = 10.0!
        ChartArea2.AlignmentStyle = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentStyles.PlotPosition
        ChartArea2.AxisX.LabelStyle.Format = "dd日 HH:mm"
        ChartArea2.AxisX.MajorGrid.Interval = 720R
        ChartArea2.AxisX.MajorGrid.LineWidth = 2
        ChartArea2.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea2.AxisY.Interval = 20R
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelAutoFitMaxFontSize = 12
        ChartArea2.AxisY.LabelAutoFitMinFontSize = 12
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Red
        ChartArea2.AxisY.MajorGrid.Interval = 20R
        ChartArea2.AxisY.MajorTickMark.Interval = 10R
        ChartArea2.AxisY.Maximum = 100R
        ChartArea2.AxisY.Minimum = -20R
        ChartArea2.AxisY2.IsLabelAutoFit = False
        ChartArea2.AxisY2.LabelAutoFitMaxFontSize = 12
        ChartArea2.AxisY2.LabelAutoFitMinFontSize = 12
        ChartArea2.AxisY2.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.Brown
        ChartArea2.AxisY2.MajorGrid.Enabled = False
        ChartArea2.AxisY2.Maximum = 100R
        ChartArea2.AxisY2.Minimum = 0R
        ChartArea2.BorderColor = System.Drawing.Color.DimGray
        ChartArea2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea2.BorderWidth = 2
        ChartArea2.Name = "ChartArea2"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 42.50377!
        ChartArea2.Position.Width = 83.70032!
        ChartArea2.Position.X = 8.149837!
        ChartArea2.Position.Y = 54.49623!
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.AutoFitMinFontSize = 8
        LegendItem1.BorderWidth = 2
        LegendItem1.Color = System.Drawing.Color.Blue
        LegendItem1.ImageStyle = System.Windows.Forms.DataVisualization.Charting.LegendImageStyle.Line
        LegendItem1.Name = "CO"
        LegendItem2.BorderWidth = 2
        LegendItem2.Color = System.Drawing.Color.Green
        LegendItem2.ImageStyle = System.Windows.Forms.DataVisualization.Charting.LegendImageStyle.Line
        LegendItem2.Name = "CO2"
        LegendItem3.BorderWidth = 2
        LegendItem3.Color = System.Drawing.Color.Red
        LegendItem3.ImageStyle = System.Windows.Forms.DataVisualization.Charting.LegendImageStyle.Line
        LegendItem3.Name = "温度"
        LegendItem4.BorderWidth = 2
        LegendItem4.Color = System.Drawing.Color.Brown
        LegendItem4.ImageStyle = System.Windows.Forms.DataVisualization.Charting.LegendImageStyle.Line
        LegendItem4.Name = "湿度"
        Legend1.CustomItems.Add(LegendItem1)
        Legend1.CustomItems.Add(LegendItem2)
        Legend1.CustomItems.Add(LegendItem3)
        Legend1.CustomItems.Add(LegendItem4)
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend1.IsTextAutoFit = False
        Legend1.MaximumAutoSize = 80.0!
        Legend1.Name = "Legend1"
        Legend1.TextWrapThreshold = 0
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(12, 171)
        Me.Chart1.Name = "Chart1"
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Blue
        Series1.IsVisibleInLegend = False
        Series1.Legend = "Legend1"
        Series1.Name = "CO"
        Series1.Points.Add(DataPoint1)
        Series1.Points.Add(DataPoint2)
        Series1.Points.Add(DataPoint3)
        Series1.Points.Add(DataPoint4)
        Series1.Points.Add(DataPoint5)
        Series1.Points.Add(DataPoint6)
        Series1.Points.Add(DataPoint7)
        Series1.Points.Add(DataPoint8)
        Series1.Points.Add(DataPoint9)
        Series1.Points.Add(DataPoint10)
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Green
        Series2.IsVisibleInLegend = False
        Series2.Legend = "Legend1"
        Series2.Name = "CO2"
        Series2.Points.Add(DataPoint11)
        Series2.Points.Add(DataPoint12)
        Series2.Points.Add(DataPoint13)
        Series2.Points.Add(DataPoint14)
        Series2.Points.Add(DataPoint15)
        Series2.Points.Add(DataPoint16)
        Series2.Points.Add(DataPoint17)
        Series2.Points.Add(DataPoint18)
        Series2.Points.Add(DataPoint19)
        Series2.Points.Add(DataPoint20)
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series2.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series3.ChartArea = "ChartArea2"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.IsVisibleInLegend = False
        Series3.Legend = "Legend1"
        Series3.Name = "温度"
        Series3.Points.Add(DataPoint21)
        Series3.Points.Add(DataPoint22)
        Series3.Points.Add(DataPoint23)
        Series3.Points.Add(DataPoint24)
        Series3.Points.Add(DataPoint25)
        Series3.Points.Add(DataPoint26)
        Series3.Points.Add(DataPoint27)
        Series3.Points.Add(DataPoint28)
        Series3.Points.Add(DataPoint29)
        Series3.Points.Add(DataPoint30)
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series4.ChartArea = "ChartArea2"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.IsVisibleInLegend = False
        Series4.Legend = "Legend1"
        Series4.Name = "湿度"
        Series4.Points.Add(DataPoint31)
        Series4.Points.Add(DataPoint32)
        Series4.Points.Add(DataPoint33)
        Series4.Points.Add(DataPoint34)
        Series4.Points.Add(DataPoint35)
        Series4.Points.Add(DataPoint36)
        Series4.Points.Add(DataPoint37)
        Series4.Points.Add(DataPoint38)
        Series4.Points.Add(DataPoint39)
        Series4.Points.Add(DataPoint40)
        Series4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series4.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Series4.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Series.Add(Series4)
        Me.Chart1.Size = New System.Drawing.Size(984, 449)
        Me.Chart1.TabIndex = 21
        Me.Chart1.Text = "Chart1"
        Title1.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        Title1.DockedToChartArea = "ChartArea1"
        Title1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title1.IsDockedInsideChartArea = False
        Title1.Name = "Co_Axis"
        Title1.Position.Auto = False
        Title1.Position.Height = 40.42!
        Title1.Position.Width = 4.537555!
        Title1.Position.X = 3.0!
        Title1.Position.Y = 11.29!
        Title1.Text = "CO"
        Title1.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Horizontal
        Title2.Alignment = System.Drawing.ContentAlignment.MiddleRight
        Title2.DockedToChartArea = "ChartArea1"
        Title2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Right
        Title2.DockingOffset = 3
        Title2.IsDockedInsideChartArea = False
        Title2.Name = "Co2_Axis"
        Title2.Position.Auto = False
        Title2.Position.Height = 40.42!
        Title2.Position.Width = 5.0!
        Title2.Position.X = 91.0!
        Title2.Position.Y = 11.29!
        Title2.Text = "CO2"
        Title2.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Horizontal
        Title3.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        Title3.DockedToChartArea = "ChartArea2"
        Title3.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title3.IsDockedInsideChartArea = False
        Title3.Name = "Temp_Axis"
        Title3.Position.Auto = False
        Title3.Position.Height = 39.95354!
        Title3.Position.Width = 3.874724!
        Title3.Position.X = 3.0!
        Title3.Position.Y = 55.77135!
        Title3.Text = "温度"
        Title3.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Horizontal
        Title4.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        Title4.DockedToChartArea = "ChartArea2"
        Title4.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Right
        Title4.DockingOffset = 3
        Title4.IsDockedInsideChartArea = False
        Title4.Name = "Humi_Axis"
        Title4.Position.Auto = False
        Title4.Position.Height = 40.0!
        Title4.Position.Width = 4.0!
        Title4.Position.X = 93.0!
        Title4.Position.Y = 56.0!
        Title4.Text = "湿度"
        Title4.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Horizontal
        Title5.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title5.Name = "Co_Unit"
        Title5.Position.Auto = False
        Title5.Position.Height = 2.992466!
        Title5.Position.Width = 92.0!
        Title5.Position.X = 5.0!
        Title5.Position.Y = 10.0!
        Title5.Text = "【ppm】"
        Title6.Alignment = System.Drawing.ContentAlignment.TopRight
        Title6.Name = "Co2_Unit"
        Title6.Position.Auto = False
        Title6.Position.Height = 2.992466!
        Title6.Position.Width = 94.0!
        Title6.Position.Y = 10.0!
        Title6.Text = "【ppm】"
        Title7.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title7.Name = "Temp_Unit"
        Title7.Position.Auto = False
        Title7.Position.Height = 2.992466!
        Title7.Position.Width = 90.0!
        Title7.Position.X = 5.0!
        Title7.Position.Y = 55.0!
        Title7.Text = "【℃】"
        Title8.Alignment = System.Drawing.ContentAlignment.TopRight
        Title8.Name = "Humi_Unit"
        Title8.Position.Auto = False
        Title8.Position.Height = 2.992466!
        Title8.Position.Width = 94.0!
        Title8.Position.Y = 55.0!
        Title8.Text = "【%RH】"
        Me.Chart1.Titles.Add(Title1)
        Me.Chart1.Titles.Add(Title2)
        Me.Chart1.Titles.Add(Title3)
        Me.Chart1.Titles.Add(Title4)
        Me.Chart1.Titles.Add(Title5)
        Me.Chart1.Titles.Add(Title6)
        Me.Chart1.Titles.Add(Title7)
        Me.Chart1.Titles.Add(Title8)
        '
        'lblDataInfoTitle
        '
        Me.lblDataInfoTitle.Location = New System.Drawing.Point(854, 70)
        Me.lblDataInfoTitle.Name = "lblDataInfoTitle"
        Me.lblDataInfoTitle.Size = New System.Drawing.Size(78, 23)
        Me.lblDataInfoTitle.TabIndex = 23
        Me.lblDataInfoTitle.Text = "測定情報"
        Me.lblDataInfoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrintTitle
        '
        Me.lblPrintTitle.Location = New System.Drawing.Point(798, 71)
        Me.lblPrintTitle.Name = "lblPrintTitle"
        Me.lblPrintTitle.Size = New System.Drawing.Size(50, 23)
        Me.lblPrintTitle.TabIndex = 25
        Me.lblPrintTitle.Text = "印刷"
        Me.lblPrintTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPrint.Image = My.Resources.Resources.imgPrint
        Me.btnPrint.Location = New System.Drawing.Point(800, 24)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(48, 43)
        Me.btnPrint.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.btnPrint, "グラフを印刷します")
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnDataInfo
        '
        Me.btnDataInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDataInfo.Image = My.Resources.Resources.imgInfo
        Me.btnDataInfo.Location = New System.Drawing.Point(870, 24)
        Me.btnDataInfo.Name = "btnDataInfo"
        Me.btnDataInfo.Size = New System.Drawing.Size(48, 43)
        Me.btnDataInfo.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.btnDataInfo, "測定情報を表示します")
        Me.btnDataInfo.UseVisualStyleBackColor = True
        '
        'btnReturn
        '
        Me.btnReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnReturn.Image = My.Resources.Resources.imgBack
        Me.btnReturn.Location = New System.Drawing.Point(940, 24)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(48, 43)
        Me.btnReturn.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.btnReturn, "前の画面に戻ります")
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'grpPage
        '
        Me.grpPage.Controls.Add(Me.lblPageTitle)
        Me.grpPage.Controls.Add(Me.lblPage)
        Me.grpPage.Controls.Add(Me.BtnPage_Next)
        Me.grpPage.Controls.Add(Me.BtnPage_Prev)
        Me.grpPage.Controls.Add(Me.BtnPage_Last)
        Me.grpPage.Controls.Add(Me.BtnPage_First)
        Me.grpPage.Location = New System.Drawing.Point(376, 626)
        Me.grpPage.Name = "grpPage"
        Me.grpPage.Size = New System.Drawing.Size(267, 66)
        Me.grpPage.TabIndex = 26
        Me.grpPage.TabStop = False
        '
        'lblPageTitle
        '
        Me.lblPageTitle.Location = New System.Drawing.Point(89, 14)
        Me.lblPageTitle.Name = "lblPageTitle"
        Me.lblPageTitle.Size = New System.Drawing.Size(87, 11)
        Me.lblPageTitle.TabIndex = 5
        Me.lblPageTitle.Text = "ページ"
        Me.lblPageTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPage
        '
        Me.lblPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPage.Location = New System.Drawing.Point(91, 31)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(85, 23)
        Me.lblPage.TabIndex = 4
        Me.lblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnPage_Next
        '
        Me.BtnPage_Next.Location = New System.Drawing.Point(182, 31)
        Me.BtnPage_Next.Name = "BtnPage_Next"
        Me.BtnPage_Next.Size = New System.Drawing.Size(46, 23)
        Me.BtnPage_Next.TabIndex = 3
        Me.BtnPage_Next.Text = ">"
        Me.ToolTip1.SetToolTip(Me.BtnPage_Next, "次のページを表示します")
        Me.BtnPage_Next.UseVisualStyleBackColor = True
        '
        'BtnPage_Prev
        '
        Me.BtnPage_Prev.Location = New System.Drawing.Point(39, 31)
        Me.BtnPage_Prev.Name = "BtnPage_Prev"
        Me.BtnPage_Prev.Size = New System.Drawing.Size(46, 23)
        Me.BtnPage_Prev.TabIndex = 2
        Me.BtnPage_Prev.Text = "<"
        Me.ToolTip1.SetToolTip(Me.BtnPage_Prev, "前のページを表示します")
        Me.BtnPage_Prev.UseVisualStyleBackColor = True
        '
        'BtnPage_Last
        '
        Me.BtnPage_Last.Location = New System.Drawing.Point(234, 31)
        Me.BtnPage_Last.Name = "BtnPage_Last"
        Me.BtnPage_Last.Size = New System.Drawing.Size(27, 23)
        Me.BtnPage_Last.TabIndex = 1
        Me.BtnPage_Last.Text = ">>"
        Me.ToolTip1.SetToolTip(Me.BtnPage_Last, "最後のページを表示します")
        Me.BtnPage_Last.UseVisualStyleBackColor = True
        '
        'BtnPage_First
        '
        Me.BtnPage_First.Location = New System.Drawing.Point(6, 31)
        Me.BtnPage_First.Name = "BtnPage_First"
        Me.BtnPage_First.Size = New System.Drawing.Size(27, 23)
        Me.BtnPage_First.TabIndex = 0
        Me.BtnPage_First.Text = "<<"
        Me.ToolTip1.SetToolTip(Me.BtnPage_First, "最初のページを表示します")
        Me.BtnPage_First.UseVisualStyleBackColor = True
        '
        'prtPreview
        '
        Me.prtPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.prtPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.prtPreview.ClientSize = New System.Drawing.Size(400, 300)
        Me.prtPreview.Enabled = True
        Me.prtPreview.Icon = CType(resources.GetObject("prtPreview.Icon"), System.Drawing.Icon)
        Me.prtPreview.Name = "prtPreview"
        Me.prtPreview.Visible = False
        '
        'prtDlg
        '
        Me.prtDlg.UseEXDialog = True
        '
        'CboCoAxis
        '
        Me.CboCoAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCoAxis.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CboCoAxis.FormattingEnabled = True
        Me.CboCoAxis.Items.AddRange(New Object() {"100ppm", "50ppm", "20ppm", "10ppm", "5ppm"})
        Me.CboCoAxis.Location = New System.Drawing.Point(13, 142)
        Me.CboCoAxis.Name = "CboCoAxis"
        Me.CboCoAxis.Size = New System.Drawing.Size(108, 23)
        Me.CboCoAxis.TabIndex = 27
        '
        'LblCoAxisTitle
        '
        Me.LblCoAxisTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblCoAxisTitle.Location = New System.Drawing.Point(33, 115)
        Me.LblCoAxisTitle.Name = "LblCoAxisTitle"
        Me.LblCoAxisTitle.Size = New System.Drawing.Size(70, 23)
        Me.LblCoAxisTitle.TabIndex = 28
        Me.LblCoAxisTitle.Text = "CO軸"
        Me.LblCoAxisTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmDispGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 695)
        Me.Controls.Add(Me.CboCoAxis)
        Me.Controls.Add(Me.LblCoAxisTitle)
        Me.Controls.Add(Me.CboTimeAxis)
        Me.Controls.Add(Me.CboCo2Axis)
        Me.Controls.Add(Me.lblTimeAxisTitle)
        Me.Controls.Add(Me.grpPage)
        Me.Controls.Add(Me.LblCo2AxisTitle)
        Me.Controls.Add(Me.lblPrintTitle)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblDataInfoTitle)
        Me.Controls.Add(Me.btnDataInfo)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.lblReturnTitle)
        Me.Controls.Add(Me.btnReturn)
        Me.Controls.Add(Me.lblLogInterval)
        Me.Controls.Add(Me.lblLogIntervalTitle)
        Me.Controls.Add(Me.lblEndDateTime)
        Me.Controls.Add(Me.lblEndDateTimeTitle)
        Me.Controls.Add(Me.lblStartDateTime)
        Me.Controls.Add(Me.lblStartDateTimeTitle)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.lblFileNameTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDispGraph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "グラフ表示"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPage.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 印刷PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 測定値ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CboCo2Axis As System.Windows.Forms.ComboBox
    Friend WithEvents LblCo2AxisTitle As System.Windows.Forms.Label
    Friend WithEvents lblTimeAxisTitle As System.Windows.Forms.Label
    Friend WithEvents CboTimeAxis As System.Windows.Forms.ComboBox
    Friend WithEvents lblFileNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblStartDateTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblStartDateTime As System.Windows.Forms.Label
    Friend WithEvents lblEndDateTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEndDateTime As System.Windows.Forms.Label
    Friend WithEvents lblLogIntervalTitle As System.Windows.Forms.Label
    Friend WithEvents lblLogInterval As System.Windows.Forms.Label
    Friend WithEvents lblReturnTitle As System.Windows.Forms.Label
    Friend WithEvents btnReturn As System.Windows.Forms.Button
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents btnDataInfo As System.Windows.Forms.Button
    Friend WithEvents lblDataInfoTitle As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblPrintTitle As System.Windows.Forms.Label
    Friend WithEvents grpPage As System.Windows.Forms.GroupBox
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents BtnPage_Next As System.Windows.Forms.Button
    Friend WithEvents BtnPage_Prev As System.Windows.Forms.Button
    Friend WithEvents BtnPage_Last As System.Windows.Forms.Button
    Friend WithEvents BtnPage_First As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblPageTitle As System.Windows.Forms.Label
    Friend WithEvents prtPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents prtDlg As System.Windows.Forms.PrintDialog
    Friend WithEvents prtDocChart As System.Drawing.Printing.PrintDocument
    Friend WithEvents CboCoAxis As System.Windows.Forms.ComboBox
    Friend WithEvents LblCoAxisTitle As System.Windows.Forms.Label
End Class
