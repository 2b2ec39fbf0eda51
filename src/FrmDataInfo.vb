' Shows the loaded log file's header details and lets the user edit its measurement rows in a
' grid, pushing accepted edits into the graph data set, the EditMeasureData array and the chart on
' FrmDispGraph. Load fills the labels from LogFileInfo and binds the grid to the first table
' returned by Get_EditMeasureData, leaving only the first two columns locked. CellValidating
' checks the edited text and cancels the commit when it is refused, and CellEndEdit then copies
' the committed value across. The grid row index is used directly as the index into the graph
' table and EditMeasureData, so all three must hold the same rows in the same order. DataLoadFlag
' stays False until binding completes and gates the CellValidated log.
Imports System
Imports System.Windows.Forms

Imports VALRAVIA.modUserType
Imports VALRAVIA.modData


Public Class FrmDataInfo

    ' データのコピー中フラグ
    Private DataLoadFlag As Boolean


#Region "フォームロード"
    Private Sub FrmDataInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Reset on every load so that CellValidated stays silent until this load's binding has
        ' finished and DataBindingComplete sets the flag.
        DataLoadFlag = False

        '****************************************************************
        '* フォーム情報の設定
        '****************************************************************
        With LogFileInfo
            ' ファイル情報
            lblFileName.Text = .FileName
            lblStartDateTime.Text = .LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT)
            lblEndDateTime.Text = .LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT)
            lblMeasureLocation.Text = .MeasureLocation
            lblPerson.Text = .Person

            ' 備考欄
            lblComment.Text = ""
            ' Each comment entry is followed by a CR-LF, so two entries give two lines plus a
            ' trailing break, and an empty array leaves the label blank.
            For i As Integer = 0 To .Comment.Length - 1

                lblComment.Text += .Comment(i) & vbCrLf
            Next
        End With

        '****************************************************************
        '* DataGridViewの設定
        '****************************************************************
        'データの設定
        Dim LogData As DataSet = Get_EditMeasureData()

        With dgvMeasureData

            ' データ接続
            .DataSource = LogData
            ' The grid shows only the first table of the data set, selected by its name.
            .DataMember = LogData.Tables(0).TableName

            ' 編集可能設定
            .EditMode = DataGridViewEditMode.EditOnEnter
            .ReadOnly = True
            .ReadOnly = False
            ' Setting ReadOnly to True clears the designer's read-only columns and rows in .NET, not
            ' in Mono, so they are cleared here as well.
            For Each column As DataGridViewColumn In .Columns : column.ReadOnly = False : Next
            For Each row As DataGridViewRow In .Rows : row.ReadOnly = False : Next

            ' The first two columns are locked only after the loops above, which would otherwise
            ' clear these settings.
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True

        End With

    End Sub
#End Region

#Region "DataGridViewにて使われるイベント群"
    ' 編集開始
    Private Sub DgvMeasureData_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvMeasureData.CellBeginEdit

        Dim dataCell As DataGridViewCell = dgvMeasureData.CurrentCell

        Console.WriteLine("({0},{1}):編集開始={2}", dataCell.ColumnIndex, dataCell.RowIndex, dataCell.Value)

        dataCell = Nothing

    End Sub

    ' 値の検証
    Private Sub DgvMeasureData_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvMeasureData.CellValidating

        Dim dataCell As DataGridViewCell = dgvMeasureData.CurrentCell

        Console.WriteLine("({0},{1}):確認開始={2}", dataCell.ColumnIndex, dataCell.RowIndex, dataCell.EditedFormattedValue)

        ' データエラーチェック
        Select Case dataCell.ColumnIndex

            ' Values equal to the MIN or MAX bound are accepted. Text that is not numeric is
            ' refused without a message, which keeps the user in the cell.
            Case 2

                ' 数値かどうか、また、範囲内かどうか
                If IsNumeric(dataCell.EditedFormattedValue) Then

                    If CSng(dataCell.EditedFormattedValue) < EDIT_VALUE_CO_MIN Or
                       CSng(dataCell.EditedFormattedValue) > EDIT_VALUE_CO_MAX Then

                        ' An out-of-range CO value shows an error message before the commit is
                        ' cancelled.
                        DispMessage_Error_Co_DataValue()
                        e.Cancel = True

                    End If

                Else

                    e.Cancel = True

                End If

            Case 3
                ' 数値かどうか、また、範囲内かどうか
                If IsNumeric(dataCell.EditedFormattedValue) Then

                    If CSng(dataCell.EditedFormattedValue) < EDIT_VALUE_CO2_MIN Or
                       CSng(dataCell.EditedFormattedValue) > EDIT_VALUE_CO2_MAX Then

                        Call DispMessage_Error_Co2_DataValue()
                        e.Cancel = True

                    End If

                Else

                    e.Cancel = True

                End If

            ' Columns 4 (temperature) and 5 (humidity) refuse non-numeric text without a message.
            Case 4

                ' Unlike columns 2 and 3, numeric values in columns 4 and 5 are copied to the
                ' graph table and EditMeasureData here as well as in CellEndEdit.
                If Not IsNumeric(dataCell.EditedFormattedValue) Then
                    e.Cancel = True
                    Exit Select
                End If
                Graph_DataSet.Tables(0).Rows(dataCell.RowIndex).Item(3) = dataCell.Value
                EditMeasureData(dataCell.RowIndex).Temp = CSng(dataCell.Value)

                'グラフの表示反映
                FrmDispGraph.Chart1.DataBind()

            Case 5

                If Not IsNumeric(dataCell.EditedFormattedValue) Then
                    e.Cancel = True
                    Exit Select
                End If
                Graph_DataSet.Tables(0).Rows(dataCell.RowIndex).Item(4) = dataCell.Value
                EditMeasureData(dataCell.RowIndex).Humi = CSng(dataCell.Value)

                'グラフの表示反映
                FrmDispGraph.Chart1.DataBind()

        End Select

        dataCell = Nothing

    End Sub

    ' 値の確認終了
    Private Sub DgvMeasureData_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMeasureData.CellValidated

        If DataLoadFlag Then

            Dim dataCell As DataGridViewCell = dgvMeasureData.CurrentCell

            Console.WriteLine("({0},{1}):確認終了={2}", dataCell.ColumnIndex, dataCell.RowIndex, dataCell.EditedFormattedValue)

            dataCell = Nothing

        End If

    End Sub

    ' 編集終了
    Private Sub DgvMeasureData_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMeasureData.CellEndEdit

        Dim dataCell As DataGridViewCell = dgvMeasureData.CurrentCell

        Console.WriteLine("({0},{1}):編集終了={2}", dataCell.ColumnIndex, dataCell.RowIndex, dataCell.Value)

        ' Grid column n maps to graph table item n-1. For example, editing row 7, column 3 to 450
        ' sets item 2 of graph row 7 and EditMeasureData(7).Co2 to 450, then rebinds the chart so
        ' that it redraws.
        Select Case dataCell.ColumnIndex

            Case 2

                Graph_DataSet.Tables(0).Rows(dataCell.RowIndex).Item(1) = dataCell.Value
                EditMeasureData(dataCell.RowIndex).Co = CSng(dataCell.Value)

                'グラフの表示反映
                FrmDispGraph.Chart1.DataBind()

            Case 3

                'グラフデータセットテーブルに反映させるためこのように実装している
                Graph_DataSet.Tables(0).Rows(dataCell.RowIndex).Item(2) = dataCell.Value
                ' CInt rounds to the nearest integer, with halves going to even. So 450.5 is
                ' stored here as 450, while the graph table keeps the cell's own value.
                EditMeasureData(dataCell.RowIndex).Co2 = CInt(dataCell.Value)

                'グラフの表示反映
                FrmDispGraph.Chart1.DataBind()

            Case 4

                Graph_DataSet.Tables(0).Rows(dataCell.RowIndex).Item(3) = dataCell.Value
                EditMeasureData(dataCell.RowIndex).Temp = CSng(dataCell.Value)

                'グラフの表示反映
                FrmDispGraph.Chart1.DataBind()

            Case 5

                Graph_DataSet.Tables(0).Rows(dataCell.RowIndex).Item(4) = dataCell.Value
                EditMeasureData(dataCell.RowIndex).Humi = CSng(dataCell.Value)

                'グラフの表示反映
                FrmDispGraph.Chart1.DataBind()

        End Select

        dataCell = Nothing

    End Sub

    ' データ設定終了 / DataSource 設定後発生
    Private Sub DgvMeasureData_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvMeasureData.DataBindingComplete

        ' Raised after the DataSource assignment in Load. Nothing in the form sets the flag back
        ' to False except the next Load.
        DataLoadFlag = True

    End Sub

    Private Sub DgvMeasureData_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMeasureData.CellValueChanged

    End Sub
#End Region

End Class
