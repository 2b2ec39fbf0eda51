' Shows the measurements of one log file as a time-series chart and prints it page by page.
' GetData turns the shared MeasureData array into a DataSet whose first column is the timestamp.
' Init_Graph binds one series per remaining column to two chart areas, and the combo boxes set the
' Y scales and the width of the time window. The Page and Page_Max properties hold a zero-based
' window index, and AxisX_Min_Update and AxisX_Max_Update turn it into a date range that both
' chart areas share. Printing reuses that paging, then restores the page that was on screen.
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.Drawing.Printing

Public Class FrmDispGraph
    '   制御
    Dim FormLoadFlag As Boolean
    '   ページング
    Dim myPage As Integer
    ''' <summary>
    ''' Highest valid zero-based page index, not the page count: 0 means a single page, 7 means
    ''' eight pages.
    ''' </summary>
    Dim myPage_Max As Integer
    ''' <summary>
    ''' Page that was on screen when printing began; PrintPage restores it after the last page so
    ''' the chart returns to the window the user was viewing.
    ''' </summary>
    Dim PrintStartPage As Integer

    '/*=====================================================================================
    '   機能    : グラフ画面表示処理
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub FrmDispGraph_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormLoadFlag = False

        ' The data-info button and its title are shown only when the graph was opened from the
        ' file-management form and hidden when opened from the main form; any other parent leaves
        ' their designer visibility as it is.
        Select Case GraphParentForm
            Case enumFORM.FORM_MAIN

                btnDataInfo.Visible = False
                lblDataInfoTitle.Visible = False
            Case enumFORM.FORM_FILE_MANAGE

                btnDataInfo.Visible = True
                lblDataInfoTitle.Visible = True
        End Select

        lblFileName.Text = LogFileInfo.FileName
        lblStartDateTime.Text = LogFileInfo.LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT)
        lblEndDateTime.Text = LogFileInfo.LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT)
        lblLogInterval.Text = LogFileInfo.LogFileData.LogInterval.ToString(LOG_INTERVAL_FORMAT) & "秒"

        ' GetData must run before Init_Graph, which reads the first table of Graph_DataSet for its
        ' series names and its X column.
        Graph_DataSet = GetData()   'データ整形
        Init_Graph()                'Chart初期化

        ' Setting SelectedIndex raises each combo's SelectedIndexChanged handler when the index
        ' changes. The Y scales are applied and saved, and the time-axis handler sets Page_Max and
        ' positions the X axis. All of these handlers need the series and axes Init_Graph has just
        ' created.
        FormLoadFlag = True
        CboCoAxis.SelectedIndex = SetData.Graph_CoRange
        CboCo2Axis.SelectedIndex = SetData.Graph_Co2Range
        'ページング設定
        CboTimeAxis.SelectedIndex = 0
        ' Page is set to 0 and Page_Max recomputed. The Page_Max setter also resets the index to 0
        ' and rewrites the label, so the form opens on the first window.
        Page = 0
        Page_Max = Get_GraphPageCount()    '最大ページ数設定
    End Sub

    '/*=====================================================================================
    '   機能    : グラフ画面終了処理
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub FrmDispGraph_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    '/*=====================================================================================
    '   機能    : Pint制御
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The on-screen page is saved so PrintPage can restore it after the last page. The chart
        ' is then moved to the first window for the preview.
        PrintStartPage = Page

        Page = 0
        AxisX_Min_Update()
        '印刷準備
        '横向き設定
        prtDocChart.DefaultPageSettings.Landscape = True
        'プリントする色設定
        If prtDocChart.PrinterSettings.SupportsColor = True Then
            'カラープリンタ
            prtDocChart.DefaultPageSettings.Color = True
        End If
        'Page設定
        prtDocChart.PrinterSettings.MinimumPage = 1
        ' Printer pages are one-based while Page is zero-based, so the range 1 to Page_Max + 1
        ' covers windows 0 to Page_Max; for example, Page_Max 7 gives pages 1 to 8.
        prtDocChart.PrinterSettings.MaximumPage = Page_Max + 1
        prtDocChart.PrinterSettings.FromPage = 1
        prtDocChart.PrinterSettings.ToPage = Page_Max + 1

        'PrintPreviewDialogのDocumentプロパティに、PrintDocumentオブジェクトを設定
        prtPreview.Document = prtDocChart
        ' The preview builds its pages by running this document's BeginPrint and PrintPage
        ' handlers, so the chart is stepped through every window before the dialog appears.
        prtPreview.PrintPreviewControl.StartPage = 0

        prtPreview.ShowDialog()
    End Sub

    '/*=====================================================================================
    '   機能    : データインフォ表示
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub BtnDataInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataInfo.Click
        ' FrmDataInfo is used through its default instance; Show followed by BringToFront raises
        ' an already open window instead of leaving it behind this one.
        FrmDataInfo.Show()
        FrmDataInfo.BringToFront()
    End Sub

    '/*=====================================================================================
    '   機能    : 画面終了処理
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub BtnReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        ' Created is True only while the window exists, so Close is called only on a data-info
        ' window that is actually open.
        If FrmDataInfo.Created = True Then
            FrmDataInfo.Close()
        End If

        Me.Close()
    End Sub

    '/*=====================================================================================
    '   機能    : Chart初期化
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub Init_Graph()
        Dim i As Integer
        Dim columnName As String
        ' The DataView over the first table becomes the chart's DataSource; DataBind at the end
        ' fills the series from it.
        Dim dv As DataView = New DataView(Graph_DataSet.Tables(0))

        With Chart1
            .Series.Clear()
            .DataSource = dv

            ' Starts at column 1 because column 0 holds the timestamps used as every series' X
            ' value; each other column becomes a series with the column's name.
            For i = 1 To Graph_DataSet.Tables(0).Columns.Count - 1
                columnName = Graph_DataSet.Tables(0).Columns(i).ColumnName
                Chart1.Series.Add(columnName)
                With Chart1.Series(columnName)
                    .XValueMember = Graph_DataSet.Tables(0).Columns(0).ColumnName
                    .XValueType = DataVisualization.Charting.ChartValueType.DateTime
                    .IsXValueIndexed = False
                    .XAxisType = DataVisualization.Charting.AxisType.Primary

                    .YValueMembers = columnName
                    ' Series are routed by column name, so these names must match the columns
                    ' GetData creates. CO and CO2 share the first area on its primary and
                    ' secondary Y axes, and temperature and humidity share the second area. A
                    ' column with any other name keeps the chart's default type and area.
                    Select Case columnName
                        Case "CO"
                            .ChartArea = "ChartArea1"
                            .ChartType = SeriesChartType.FastLine
                            .YAxisType = AxisType.Primary
                            .Color = Color.Blue
                            .BorderWidth = 2
                            .MarkerSize = 2

                        Case "CO2"
                            .ChartArea = "ChartArea1"
                            .ChartType = SeriesChartType.FastLine
                            .YAxisType = AxisType.Secondary
                            .Color = Color.Green
                            .BorderWidth = 2
                            .MarkerSize = 2

                        Case "温度"
                            .ChartArea = "ChartArea2"
                            .ChartType = SeriesChartType.FastLine
                            .YAxisType = AxisType.Primary
                            .Color = Color.Red
                            .BorderWidth = 2

                        Case "湿度"
                            .ChartArea = "ChartArea2"
                            .ChartType = SeriesChartType.FastLine
                            .YAxisType = AxisType.Secondary
                            .Color = Color.Brown
                            .BorderWidth = 2
                    End Select

                    .Legend = "Legend1"
                    .IsVisibleInLegend = False
                End With
            Next

            'X軸設定
            With .ChartAreas(1).AxisX
                .Title = ""
                .LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .LineColor = Color.DarkGray
                .LineWidth = 2

                ' X values are dates in days, so one hour is 1/24, about 0.04167. The first range
                ' covers one hour from GraphStartDateTime.
                .Minimum = LogFileInfo.LogFileData.GraphStartDateTime.ToOADate
                .Maximum = .Minimum + (1 / (24 * 1.0))          '1時間 OAを1日としたシリアル値 (1/24)=1時間

                '3-2) 単位表示領域設定
                .LabelStyle.IsEndLabelVisible = True

                '3-3) 目盛ラベルの設定
                .Interval = 0                                   '全て表示
                .IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto         '自動設定
                .IntervalOffset = 0                             '表示位置（0スタート）
                .IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Auto   '自動設定

                '3-4) Ｘ軸スケールマージン設定
                .IsMarginVisible = False

                '3-5) 目盛、補助線設定
                .MajorGrid.Enabled = True
                .MajorTickMark.Enabled = True                       '目盛り表示
                .MajorTickMark.LineColor = Color.White
                .MajorTickMark.LineWidth = 5                        '目盛り幅

                .MajorGrid.LineColor = Color.Gray
                .MajorGrid.LineWidth = 2                        '目盛り幅
                ' Intervals are fractions of a day: 60/1440 is one hour for the major grid,
                ' 10/1440 is ten minutes for the minor grid and 20/1440 is twenty minutes for
                ' labels. AxisX_Max_Update overwrites all three whenever the window moves or
                ' changes width.
                .MajorGrid.Interval = (60 / (24 * 60 * 1.0))    '補助線  間隔
                .MajorGrid.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto   '補助線  間隔
                .MajorGrid.IntervalOffset = 0                 '補助線  開始
                .MajorGrid.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Auto   '補助線  開始

                .MinorGrid.Enabled = True
                .MinorTickMark.Enabled = False                  '目盛り表示          
                .MinorGrid.LineColor = Color.Gray
                .MinorGrid.LineWidth = 1                        '目盛り幅
                .MinorGrid.Interval = (10 / (24 * 60 * 1.0))    '補助線  間隔
                .MinorGrid.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto   '補助線  間隔
                .MinorGrid.IntervalOffset = 0                 '補助線  開始
                .MinorGrid.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Auto   '補助線  開始

                ' 目本語Windowsの場合、日付はカルチャ情報でyyyy/M/dとか表示される
                ' 任意のフォーマットを設定
                .LabelStyle.Interval = (20 / (24 * 60 * 1.0))  'ラベルフォーマット
                .LabelStyle.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto 'ラベルフォーマット
                .LabelStyle.IntervalOffset = 0  'ラベルフォーマット  
                .LabelStyle.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Auto   'ラベルフォーマット  
                .LabelStyle.Format = GRAPH_DATETIME_FORMAT

            End With

            ' The area at index 0 copies the X range of index 1 so both areas show the same time
            ' window; the paging methods keep them equal in the same way.
            .ChartAreas(0).AxisX.Minimum = .ChartAreas(1).AxisX.Minimum
            .ChartAreas(0).AxisX.Maximum = .ChartAreas(1).AxisX.Maximum

            'Co軸設定
            With .ChartAreas(0).AxisY
                .Title = ""
                .LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .LineColor = Color.DimGray
                .LineWidth = 2

                '4-2) Ｘ軸スケールマージン設定
                .IsMarginVisible = False


                '4-5) 目盛、補助線設定
                .MajorGrid.Enabled = True
                .MajorTickMark.Enabled = True                       '目盛り表示
                .MajorTickMark.LineColor = Color.Black
                .MajorTickMark.LineWidth = 1                        '目盛り幅

                .MajorGrid.LineColor = Color.Black
                ' On a 0 to 100 axis, a major grid every 100 puts heavy lines only at the ends,
                ' and the minor grid every 20 fills in between. Graph_YAxis_Change_CoScale later
                ' applies the same pattern to whichever range is chosen.
                .MajorGrid.Interval = 100
                .MajorGrid.LineWidth = 2

                .MinorGrid.Enabled = True
                .MinorTickMark.Enabled = True                    '目盛り表示
                .MinorGrid.LineColor = Color.Gray
                .MinorGrid.Interval = 20      '間隔
                .MinorGrid.LineWidth = 1                        '目盛り幅

                '初期設定
                .Maximum = 100
                .Minimum = 0
                ' Labels and the axis interval follow the 20-unit minor grid.
                .Interval = .MinorGrid.Interval

                .ScrollBar.Enabled = False
            End With

            'Co2軸設定
            With .ChartAreas(0).AxisY2
                .Title = ""
                .TitleAlignment = StringAlignment.Center
                .TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal
                .LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .LineColor = Color.DimGray
                .LineWidth = 2

                .IsMarginVisible = False

                '5-5) 目盛、補助線設定
                .MajorGrid.Enabled = False
                .MajorTickMark.Enabled = True                       '目盛り表示
                .MajorTickMark.LineColor = Color.Black
                .MajorTickMark.LineWidth = 1                        '目盛り幅
                ' The CO2 axis has no grid lines, only tick marks every 2000 on a 0 to 10000
                ' range. Graph_Y2Axis_Change_Co2Scale replaces these values when the CO2 combo is
                ' set during Load.
                .MajorTickMark.Interval = 2000
                .MinorGrid.Enabled = False
                .MinorTickMark.Enabled = False                      '目盛り表示

                '初期設定
                .Maximum = 10000
                .Minimum = 0
                .Interval = .MajorGrid.Interval

                .ScrollBar.Enabled = False

            End With

            '温度用仮表示
            '２段目
            With .ChartAreas(1).AxisY
                ' The lower area's primary Y axis carries temperature on a fixed range of −20 to
                ' 100 with ticks and labels every 20; no combo in this form rescales it.
                .Title = ""
                .TitleAlignment = StringAlignment.Center
                .TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal
                .LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .LineColor = Color.DimGray
                .LineWidth = 2

                .IsMarginVisible = False

                '4-5) 目盛、補助線設定
                .MajorGrid.Enabled = False
                .MajorTickMark.Enabled = True                       '目盛り表示
                .MajorTickMark.LineColor = Color.Black
                .MajorTickMark.LineWidth = 1                        '目盛り幅
                .MajorTickMark.Interval = 20
                .MinorGrid.Enabled = False
                .MinorTickMark.Enabled = False                  '目盛り表示

                '4-7) 
                .Maximum = 100
                .Minimum = -20
                .Interval = 20 

                .ScrollBar.Enabled = False
            End With

            'Humi軸設定
            With .ChartAreas(1).AxisY2
                ' The lower area's secondary axis carries humidity on a fixed 0 to 100 range with
                ' ticks and labels every 20.
                .Title = ""
                .TitleAlignment = StringAlignment.Center
                .TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal
                .LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .LineColor = Color.DimGray
                .LineWidth = 2

                .IsMarginVisible = False

                '5-5) 目盛、補助線設定
                .MajorGrid.Enabled = False
                .MajorTickMark.Enabled = True                       '目盛り表示
                .MajorTickMark.LineColor = Color.Black
                .MajorTickMark.LineWidth = 1                        '目盛り幅
                .MajorTickMark.Interval = 20
                .MinorGrid.Enabled = False
                .MinorTickMark.Enabled = False                  '目盛り表示

                '5-6) 
                .Maximum = 100
                .Minimum = 0
                .Interval = 20 

                .ScrollBar.Enabled = False
            End With
        End With
        ' Binding happens only after every series has its XValueMember and YValueMembers, so each
        ' series reads its own column from the DataView.
        Chart1.DataBind()
    End Sub

    '/*=====================================================================================
    '   機能    : データ取得
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Function GetData() As DataSet
        ' Column order fixes the indexes used below and in Init_Graph: 0 is the timestamp, 1 CO, 2
        ' CO2, 3 temperature and 4 humidity, with all readings stored as Single.
        Dim ds As New DataSet
        Dim myTable As DataTable = New DataTable
        Dim myRow As DataRow
        Dim i As Integer

        ' データテーブルにカラムを追加 
        With myTable
            .Columns.Add("MeasureDateTime", System.Type.GetType("System.DateTime"))
            .Columns.Add("CO", System.Type.GetType("System.Single"))
            .Columns.Add("CO2", System.Type.GetType("System.Single"))
            .Columns.Add("温度", System.Type.GetType("System.Single"))
            .Columns.Add("湿度", System.Type.GetType("System.Single"))

        End With
        ds.Tables.Add(myTable)

        'データセット設定 
        For i = 0 To UBound(MeasureData)
            ' One row is added per MeasureData element from index 0 to UBound; a zero-length array
            ' gives UBound −1 and an empty table.
            myRow = ds.Tables(0).NewRow
            myRow(0) = MeasureData(i).MeasureDateTime
            ' A record with a nonzero PowerFail keeps its timestamp, but its four reading cells
            ' stay DBNull, so that row gives no value to any series.
            If MeasureData(i).PowerFail = 0 Then
                '停電ではない
                myRow(1) = MeasureData(i).Co
                myRow(2) = MeasureData(i).Co2
                myRow(3) = MeasureData(i).Temp
                myRow(4) = MeasureData(i).Humi
            End If
            ds.Tables(0).Rows.Add(myRow)
        Next i
        GetData = ds
    End Function

    '/*=====================================================================================
    '   機能    : Co軸の変更
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub CboCoAxis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCoAxis.SelectedIndexChanged
        ' Sets the upper area's X axis line color, which Init_Graph sets only for the area at
        ' index 1. It then applies the chosen CO range, stores the index in SetData and calls
        ' Reg_Save_Setup. During Load this handler runs from the SelectedIndex assignment, so the
        ' stored range is both applied and written back.
        Chart1.ChartAreas(0).AxisX.LineColor = Color.DimGray
        Graph_YAxis_Change_CoScale()
        SetData.Graph_CoRange = CboCoAxis.SelectedIndex
        Reg_Save_Setup()
    End Sub

    '/*=====================================================================================
    '   機能    : Co2軸の変更
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub CboCo2Axis_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CboCo2Axis.SelectedIndexChanged
        ' Same sequence as the CO handler, but for the CO2 range on the upper area's secondary
        ' axis.
        Chart1.ChartAreas(0).AxisX.LineColor = Color.DimGray
        Graph_Y2Axis_Change_Co2Scale()
        SetData.Graph_Co2Range = CboCo2Axis.SelectedIndex
        Reg_Save_Setup()
    End Sub

    '/*=====================================================================================
    '   機能    : 時間軸の変更
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub CboTimeAxis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTimeAxis.SelectedIndexChanged
        '最大ページ更新
        Page_Max = Get_GraphPageCount()
        ' The Page_Max setter has already reset the index to 0, so AxisX_Min_Update places the
        ' first window at the new width. It calls AxisX_Max_Update itself as well.
        AxisX_Min_Update()
        AxisX_Max_Update()
    End Sub

    '/*=====================================================================================
    '   機能    : CO軸のスケール変更
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub Graph_YAxis_Change_CoScale()
        Dim maximum As Double
        Dim interval As Double

        ' Each range is split into five steps, so interval = maximum / 5. An index outside 0–4,
        ' such as −1 when nothing is selected, leaves both values at 0.
        Select Case CboCoAxis.SelectedIndex
            Case 0  '100ppm
                maximum = 100
                interval = 20
            Case 1  '50ppm
                maximum = 50
                interval = 10
            Case 2  '20ppm
                maximum = 20
                interval = 4
            Case 3  '10ppm
                maximum = 10
                interval = 2
            Case 4  '5ppm
                maximum = 5
                interval = 1
        End Select

        With Chart1.ChartAreas(0).AxisY
            ' A major grid interval equal to the maximum draws major lines only at 0 and at the
            ' top, while minor grid, labels and axis interval use the step. For example, index 2
            ' gives a 0 to 20 axis labelled 0, 4, 8, 12, 16 and 20.
            .MajorGrid.Interval = maximum
            .MinorGrid.Interval = interval
            .Interval = interval
            .Maximum = maximum
            .Minimum = 0
            .LabelStyle.Interval = interval
        End With
    End Sub

    '/*=====================================================================================
    '   機能    : Temp用スケール設定
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub Graph_YAxis_Change_TempScale()
        '仮
        With Chart1.ChartAreas(0).AxisY
            ' Puts the upper area's primary Y axis on the same fixed range that Init_Graph gives
            ' the lower area's temperature axis.
            .Maximum = 100
            .Minimum = -20
            .Interval = 20
        End With
    End Sub

    '/*=====================================================================================
    '   機能    : Co2軸のスケール変更
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub Graph_Y2Axis_Change_Co2Scale()
        Dim maximum As Double
        Dim interval As Double

        ' Same five-step rule as the CO scale: for example, index 3 gives 0 to 1000 with ticks and
        ' labels every 200.
        Select Case CboCo2Axis.SelectedIndex
            Case 0  '10000ppm
                maximum = 10000
                interval = 2000
            Case 1  '5000ppm
                maximum = 5000
                interval = 1000
            Case 2  '2000ppm
                maximum = 2000
                interval = 400
            Case 3  '1000ppm
                maximum = 1000
                interval = 200
            Case 4  '500ppm
                maximum = 500
                interval = 100
        End Select

        With Chart1.ChartAreas(0).AxisY2
            ' The major grid is disabled on this axis by Init_Graph, so the visible divisions come
            ' from the tick marks and labels at the step interval.
            .MajorGrid.Interval = maximum
            .MajorTickMark.Interval = interval
            .Interval = interval
            .Maximum = maximum
            .Minimum = 0
            .LabelStyle.Interval = interval
        End With
    End Sub

    '/*=====================================================================================
    '   機能    : Humi用スケール設定
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub Graph_Y2Axis_Change_HumiScale()
        '仮
        With Chart1.ChartAreas(0).AxisY2
            ' Puts the upper area's secondary axis on the fixed humidity range 0 to 100 in steps
            ' of 20, with both grids turned off.
            .MajorGrid.Enabled = False
            .MinorGrid.Enabled = False
            .Maximum = 100
            .Minimum = 0
            .Interval = 20
        End With
    End Sub

    '/*=====================================================================================
    '   機能    : X軸開始時刻更新
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub AxisX_Min_Update()
        Dim timeAxis As Double      'X軸表示時間

        ' Window width in days: 1 hour is 60/1440, about 0.04167; 4 hours is 1/6; 8 hours is 1/3;
        ' 12 hours is 0.5; and 24 hours is 1. An index outside 0–4 leaves it 0, which puts every
        ' page at GraphStartDateTime.
        Select Case CboTimeAxis.SelectedIndex
            Case 0  '1時間
                timeAxis = (60 / (24 * 60 * 1.0))
            Case 1  '4時間
                timeAxis = (4 / (24 * 1.0))
            Case 2  '8時間
                timeAxis = (8 / (24 * 1.0))
            Case 3  '12時間
                timeAxis = (12 / (24 * 1.0))
            Case 4  '24時間
                timeAxis = 1
        End Select

        ' Page n starts n window widths after GraphStartDateTime. For example, in the 4-hour view
        ' Page 2 starts at GraphStartDateTime + 2 × 1/6 day, which is eight hours later.
        Chart1.ChartAreas(1).AxisX.Minimum = LogFileInfo.LogFileData.GraphStartDateTime.ToOADate + (timeAxis * Page)
        Chart1.ChartAreas(0).AxisX.Minimum = Chart1.ChartAreas(1).AxisX.Minimum

        ' The minimum is set first because AxisX_Max_Update reads it, so after a page change
        ' callers only need to call this method.
        AxisX_Max_Update()
    End Sub

    '/*=====================================================================================
    '   機能    : X軸終了時刻更新
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub AxisX_Max_Update()
        Dim timeAxis As Double      'X軸表示時間
        Dim timeDelta As Double

        ' Same width table as AxisX_Min_Update; the two must match each other and the whole-hour
        ' table in Get_GraphPageCount.
        Select Case CboTimeAxis.SelectedIndex
            Case 0  '1時間
                timeAxis = (60 / (24 * 60 * 1.0))
            Case 1  '4時間
                timeAxis = (4 / (24 * 1.0))
            Case 2  '8時間
                timeAxis = (8 / (24 * 1.0))
            Case 3  '12時間
                timeAxis = (12 / (24 * 1.0))
            Case 4  '24時間
                timeAxis = 1
        End Select
        'timeDelta=0.5秒
        timeDelta = (0.5 / (24 * 60 * 60 * 1.0))

        ' The range is one window wide plus half a second, so a sample stamped exactly at the
        ' window's end still falls inside it. The major grid marks only the window edges, and
        ' minor grid and labels split the window into six: 10 minutes in the 1-hour view, 40
        ' minutes in the 4-hour view and 4 hours in the 24-hour view.
        With Chart1.ChartAreas(1).AxisX
            .Maximum = .Minimum + timeAxis + timeDelta
            .MajorGrid.Interval = timeAxis
            .MinorGrid.Interval = timeAxis / 6
            .LabelStyle.Interval = timeAxis / 6
        End With
        ' Copied to the upper area so both areas end at the same time.
        Chart1.ChartAreas(0).AxisX.Maximum = Chart1.ChartAreas(1).AxisX.Maximum
    End Sub

    '/*=====================================================================================
    '   機能    : Pageをフルページに戻す
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub BtnPage_First_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPage_First.Click
        ' Jumps to the first window and redraws both X axes for it.
        Page = 0
        AxisX_Min_Update()
    End Sub

    '/*=====================================================================================
    '   機能    : Pageを一つ減らす
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub BtnPage_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPage_Prev.Click
        ' Stops at 0 here because the Page setter clamps only from above, never below.
        If 0 < Page Then
            Page = Page - 1
            AxisX_Min_Update()
        End If
    End Sub

    '/*=====================================================================================
    '   機能    : Pageを一つ増やす
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub BtnPage_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPage_Next.Click
        ' Moves on only while a later window exists; the Page setter would clamp to Page_Max in
        ' any case.
        If Page < Page_Max Then
            Page = Page + 1
            AxisX_Min_Update()
        End If
    End Sub

    '/*=====================================================================================
    '   機能    : Pageを押し広げフルページにする
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub BtnPage_Last_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPage_Last.Click
        ' Jumps to the highest index, which is the window holding EndDateTime or the last full
        ' window before it.
        Page = Page_Max
        AxisX_Min_Update()
    End Sub

    '/*=====================================================================================
    '   機能    : Page最大数を取得
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Function Get_GraphPageCount() As Integer
        Dim timeAxis As Integer      'X軸表示時間
        Dim dayAxis As Integer

        ' Requires CboTimeAxis to have an index 0–4; otherwise the window width stays 0 and
        ' becomes the divisor below.
        Select Case CboTimeAxis.SelectedIndex
            Case 0  '1時間
                timeAxis = 1
            Case 1  '4時間
                timeAxis = 4
            Case 2  '8時間
                timeAxis = 8
            Case 3  '12時間
                timeAxis = 12
            Case 4  '24時間
                timeAxis = 24
        End Select

        With LogFileInfo.LogFileData
            ' Total span in whole hours is Days × 24 + Hours of EndDateTime − GraphStartDateTime,
            ' so minutes and seconds are dropped. The floor of span / window width is the last
            ' page index. For example, a span of 1 day 5 h 30 min in the 4-hour view gives 29 / 4
            ' = 7.25, so Page_Max is 7 and there are eight pages.
            dayAxis = .EndDateTime.Subtract(.GraphStartDateTime).Hours
            Get_GraphPageCount = CInt(Math.Floor(((dayAxis + (.EndDateTime.Subtract(.GraphStartDateTime).Days * 24)) / timeAxis)))
        End With
    End Function

    '/*=====================================================================================
    '   機能    : Get Page
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Property Page() As Integer
        Get
            ' Returns the stored index; reading it has no side effects.
            Page = myPage
        End Get
        Set(ByVal value As Integer)
            ' Values above Page_Max are clamped to it, but nothing clamps below, so callers keep
            ' the index at 0 or more. The label shows one-based numbers: with Page_Max 7, setting
            ' 9 stores 7 and shows "8 / 8".
            If Page_Max < value Then
                value = Page_Max
            End If
            myPage = value
            lblPage.Text = CStr(myPage + 1) & " / " & CStr(Page_Max + 1)
        End Set
    End Property

    '/*=====================================================================================
    '   機能    : Get Page_Max
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Property Page_Max() As Integer
        Get
            Page_Max = myPage_Max
        End Get
        Set(ByVal value As Integer)
            ' Any new maximum resets the index to 0 and the label to "1 / n+1" without moving the
            ' axes, so callers follow with AxisX_Min_Update, as the time-axis handler does.
            myPage_Max = value
            myPage = 0
            lblPage.Text = CStr(myPage + 1) & " / " & CStr(myPage_Max + 1)
        End Set
    End Property
    '/*=====================================================================================
    '   機能    : プリンタID表示
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub PrtPreview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles prtPreview.Load
        ' Mono's preview holds a ToolBar, not a ToolStrip, at Controls(0), whose print button
        ' prints nothing; that button goes through Print_Start instead.
        Dim ts As ToolStrip = TryCast(prtPreview.Controls(1), ToolStrip)
        ' When the second control is not a ToolStrip, the first control's ButtonClick is used
        ' instead. Removing before adding keeps exactly one subscription if Load runs again for
        ' this dialog.
        If ts Is Nothing Then
            RemoveHandler DirectCast(prtPreview.Controls(0), ToolBar).ButtonClick, AddressOf PrtPreview_ButtonClick
            AddHandler DirectCast(prtPreview.Controls(0), ToolBar).ButtonClick, AddressOf PrtPreview_ButtonClick
            Exit Sub
        End If
        ' The image is taken before the original button is removed, so the replacement looks the
        ' same.
        Dim ResImage As Image = ts.Items(0).Image

        Dim tsb As New ToolStripButton()
        tsb.DisplayStyle = ToolStripItemDisplayStyle.Image
        tsb.Image = ResImage
        tsb.ImageTransparentColor = Color.Magenta
        tsb.Name = "ToolStripButton1"
        tsb.Size = New Size(23, 22)
        tsb.Text = "プリンタ選択"
        ' Replaces the preview's own first toolbar button with one that has the same image and
        ' goes through Print_Start, so printing from the preview always shows the PrintDialog.
        ts.Items.RemoveAt(0)
        ts.Items.Insert(0, tsb)
        ' Print_Start has the EventHandler signature, so it serves directly as the Click handler.
        AddHandler tsb.Click, AddressOf Print_Start

    End Sub
    Private Sub PrtPreview_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        ' Only the toolbar's first button is handled here; clicks on any other button do nothing
        ' in this method.
        If e.Button Is DirectCast(sender, ToolBar).Buttons(0) Then
            ' Mono's preview leaves its own print controller on the document, which prints nothing.
            ' Mono's PrintDialog wraps the one set here, and Mono's preview keeps such a wrapper,
            ' so the document is left without one for the next preview to set its own.
            prtDocChart.PrintController = New Printing.StandardPrintController()
            ' The toolbar's event arguments pass through as plain EventArgs, and Print_Start uses
            ' neither argument.
            Print_Start(sender, e)
            prtDocChart.PrintController = Nothing
        End If
    End Sub
    '/*=====================================================================================
    '   機能    : 印刷開始
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub Print_Start(ByVal sender As Object, ByVal e As System.EventArgs)

        'PrintDialogのDocumentプロパティに、PrintDocumentオブジェクトを設定
        prtDlg.Document = prtDocChart
        'Page範囲を設定
        prtDlg.AllowSomePages = True
        ' Assigning Document makes the dialog edit prtDocChart's PrinterSettings, so this range
        ' and any subrange the user picks reach PrintPage through e.PageSettings.PrinterSettings.
        ' Pages 1 to Page_Max + 1 map to windows 0 to Page_Max.
        prtDlg.PrinterSettings.MinimumPage = 1
        prtDlg.PrinterSettings.MaximumPage = Page_Max + 1
        prtDlg.PrinterSettings.FromPage = 1
        prtDlg.PrinterSettings.ToPage = Page_Max + 1

        'PrintDialogを表示する
        If prtDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            'OKボタンがクリックされたとき、印刷する
            'DocumentNameが印刷ジョブ名になるので、適当な名前を付ける
            prtDocChart.DocumentName = Path.GetFileNameWithoutExtension(LogFileInfo.FileName)
            ' Print raises BeginPrint and then PrintPage once per page, stepping the chart through
            ' the windows again.
            prtDocChart.Print()        'これで印刷される
        End If
    End Sub


    '/*=====================================================================================
    '   機能    : 印刷開始処理
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub PrtDocChart_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles prtDocChart.BeginPrint
        ' Every preview or print pass starts from window 0; PrintPage moves forward from here, or
        ' jumps to FromPage − 1 when a page range was chosen.
        Page = 0
        AxisX_Min_Update()
    End Sub

    '/*=====================================================================================
    '   機能    : Page描画処理
    '  
    '   返り値  : なし
    '   機能説明: この機能の説明
    '   備考    : なし
    '=====================================================================================*/
    Private Sub PrtDocChart_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prtDocChart.PrintPage
        'ページ描画時の処理
        Dim x As Integer, y As Integer
        Dim Pagestring As String
        Dim str As String
        Dim comment As String
        Dim str2 As String
        Dim length As Integer
        Dim commentWidth As Single
        Dim Line_Height As Single
        ' A new font is created for each page and disposed at the end of the handler.
        Dim font As New Font("ＭＳ ゴシック", 10)

        If e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages Then
            ' Only the first page of a ranged job sees the 0 left by BeginPrint, so that is where
            ' it jumps to the first requested window; later pages have already advanced. For
            ' example, pages 3–5 set Page to 2 here, while FromPage 1 leaves it at 0.
            If Page = 0 Then
                Page = e.PageSettings.PrinterSettings.FromPage - 1
                AxisX_Min_Update()
            End If
        End If

        x = e.MarginBounds.X    '描画の開始位置X座標 set
        y = e.MarginBounds.Y    '描画の開始位置Y座標 set
        '―――――――――――――――――――――――
        'ヘッダを描画
        '項目が改行可能な項目であればここで親項目の幅を再設定
        commentWidth = e.Graphics.MeasureString(PRINT_TITLE_COMMENT & "１２３４５６７８９０１２３４５６７８９０１２３", font).Width
        'Line Height
        Line_Height = font.GetHeight(e.Graphics)

        ' Header lines step down by the font's height on this Graphics. Comment text wraps at
        ' commentWidth, the width of the comment title followed by 23 full-width digits.
        str = PRINT_TITLE_MEASURE_LOCATION & LogFileInfo.MeasureLocation
        e.Graphics.DrawString(str, font, Brushes.Black, x, y)
        y = CInt(y + Line_Height) '改行する

        str = PRINT_TITLE_PERSON & LogFileInfo.Person
        e.Graphics.DrawString(str, font, Brushes.Black, x, y)

        If IsNothing(LogFileInfo.Comment) Then
            ' A Nothing comment array is replaced in LogFileInfo by an empty array, so the Length
            ' test works and the comment title prints with no text.
            LogFileInfo.Comment = New String(-1) {}
        End If
        If LogFileInfo.Comment.Length = 0 Then
            y = CInt(y + Line_Height) '改行する
            str = PRINT_TITLE_COMMENT
            e.Graphics.DrawString(str, font, Brushes.Black, x, y)
        Else
            ' Each comment element starts on a new line: the first uses the comment title and
            ' later ones use the indent prefix.
            For i As Integer = 0 To LogFileInfo.Comment.Length - 1
                y = CInt(y + Line_Height) '改行する
                If i = 0 Then
                    str = PRINT_TITLE_COMMENT
                Else
                    str = PRINT_TITLE_COMMENT_SPACE
                End If
                str2 = ""
                length = 0
                comment = LogFileInfo.Comment(i)
                ' Line endings are reduced to LF so the loop checks a single character; each
                ' element is printed only up to its first line break.
                comment = comment.Replace(vbCrLf, vbLf)       ' CR+LF --> LF
                comment = comment.Replace(vbCr, vbLf)         ' CR --> LF
                Do
                    'EOF
                    If length >= comment.Length() Then
                        e.Graphics.DrawString(str + str2, font, Brushes.Black, x, y)
                        Exit Do
                    End If

                    '改行コード
                    If comment(length) = vbLf Then
                        e.Graphics.DrawString(str + str2, font, Brushes.Black, x, y)
                        Exit Do
                    End If

                    ' Characters are added one at a time. When the measured line grows wider than
                    ' commentWidth, the last character is taken back and length is stepped back so
                    ' it is read again. The line is drawn, and that character begins the next line
                    ' under the indent prefix.
                    str2 &= comment(length)
                    length += 1

                    If e.Graphics.MeasureString(str + str2, font).Width > commentWidth Then
                        length -= 1
                        str2 = str2.Substring(0, str2.Length - 1)
                        e.Graphics.DrawString(str + str2, font, Brushes.Black, x, y)
                        str2 = ""
                        str = PRINT_TITLE_COMMENT_SPACE
                        y = CInt(y + Line_Height) '改行する
                    End If
                Loop
            Next i
        End If

        y = CInt(y + Line_Height) '改行する
        str = PRINT_TITLE_START_DATETIME & LogFileInfo.LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT)
        e.Graphics.DrawString(str, font, Brushes.Black, x, y)

        y = CInt(y + Line_Height) '改行する
        str = PRINT_TITLE_END_DATETIME & LogFileInfo.LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT)
        e.Graphics.DrawString(str, font, Brushes.Black, x, y)

        y = CInt(y + Line_Height) '改行する
        str = PRINT_TITLE_LOG_INTERVAL & LogFileInfo.LogFileData.LogInterval.ToString & "秒"
        e.Graphics.DrawString(str, font, Brushes.Black, x, y)

        ' Two line heights leave a blank line between the header and the chart.
        y = CInt(y + Line_Height * 2)          'グラフ開始位置に改行

        'グラフ描画範囲を設定
        Dim chartRectangle As Rectangle = e.MarginBounds
        ' The chart starts at y and is MarginBounds.Height − y high. Because y already includes
        ' the top margin, the chart bottom lands one top margin above the bottom margin, leaving
        ' room for the page number. For example, with margin Y 100, height 650 and y 250, the
        ' chart spans 250 to 650 and the number sits about one text height below.
        chartRectangle.Y = y
        chartRectangle.Height = CInt(e.MarginBounds.Height - y)
        'ChartをPrintPaintイベントを使って印刷
        Chart1.Printing.PrintPaint(e.Graphics, chartRectangle)
        
        'Page描画
        Pagestring = String.Format("{0} / {1}", Page + 1, Page_Max + 1)
        ' The page number is centred under the chart, one text height below its bottom, and shows
        ' the printed window one-based against Page_Max + 1.
        x = CInt(chartRectangle.X + (chartRectangle.Width - e.Graphics.MeasureString(Pagestring, font).Width) / 2)
        y = CInt(chartRectangle.Top + chartRectangle.Height + e.Graphics.MeasureString(Pagestring, font).Height)
        e.Graphics.DrawString(Pagestring, font, Brushes.Black, x, y)
        
        ' The next window is set with AxisX_Min_Update before HasMorePages is set, because
        ' PrintPaint draws the chart as it is currently configured when the next PrintPage runs.
        If e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages Then
            '印刷するPage指定の場合
            If Page < e.PageSettings.PrinterSettings.ToPage - 1 Then
                'まだページがある
                Page = Page + 1                '現在印刷中のページをインクリメント
                AxisX_Min_Update()

                e.HasMorePages = True
            Else
                'すべてのページを印刷し終わった
                e.HasMorePages = False
                ' After the last page, the saved on-screen page and its axis range come back, so
                ' the form shows what it showed before printing.
                Page = PrintStartPage
                AxisX_Min_Update()
            End If
        Else
            ' With no page range, every window from the current Page through Page_Max is printed.
            If Page < Page_Max Then
                'まだページがある
                Page = Page + 1                '現在印刷中のページをインクリメント
                AxisX_Min_Update()

                e.HasMorePages = True
            Else
                'すべてのページを印刷し終わった
                e.HasMorePages = False
                Page = PrintStartPage
                AxisX_Min_Update()
            End If
        End If
        ' Disposes the font created at the top of this handler once the page is drawn.
        font.Dispose()
    End Sub
End Class
