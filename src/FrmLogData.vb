''' <summary>
''' Form that shows one measurement log, lets the user save it to a file with edited details, and
''' opens a graph of it. On load, it copies the header fields from the shared LogFileInfo into text
''' boxes and binds the grid to the first table from Get_MeasureData. Saving writes the text-box
''' values back into LogFileInfo, then passes LogFileInfo and MeasureData to Save_LogData.
''' DataSaveFlag links saving to closing: until a save finishes, closing the form asks the user to
''' confirm. While the graph dialog is open, all three buttons and their labels are disabled.
''' </summary>
Public Class FrmLogData
    ''' <summary>
    ''' Reset to False on every load and set to True only after Save_LogData returns. Later edits do
    ''' not reset it.
    ''' </summary>
    Dim DataSaveFlag As Boolean

    '****************************************************************************************************
    ' 機能     : 画面Load処理
    ' 返り値   : 無し
    ' 機能説明 : 開始処理、測定データを表示する
    ' 備考     :
    '****************************************************************************************************
    Private Sub FrmLogData_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The grid binds to the DataSet itself, so the form does not keep its own copy.
        Dim LogData As DataSet

        'データ保存Flagを初期化
        DataSaveFlag = False

        ' Both times use LOGFILE_DATETIME_FORMAT, so they read the same way as times elsewhere in
        ' the log files.
        With LogFileInfo
            txtStartDateTime.Text = .LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT)
            txtEndDateTime.Text = .LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT)
            txtMeasureLocation.Text = .MeasureLocation
            txtPerson.Text = .Person
            ' Each element of Comment is shown as its own line. A log read from the device has no
            ' Comment yet, which Mono's Lines setter does not take as empty.
            txtComment.Lines = If(.Comment, New String() {})
        End With

        '------------------------------------
        ' 測定データを測定データシートに表示
        '------------------------------------

        LogData = Get_MeasureData()

        ' DataMember is set to the first table's name, so the grid shows only Tables(0).
        ' Get_MeasureData must return at least one table, or the index fails.
        With DgvMeasureData
            .DataSource = LogData
            .DataMember = LogData.Tables(0).TableName
        End With

    End Sub

    '****************************************************************************************************
    ' 機能     : 画面 FormClosing 処理
    ' 返り値   : 無し
    ' 機能説明 : 終了処理、未保存の場合は終了を確認する
    ' 備考     :
    '****************************************************************************************************
    Private Sub FrmLogData_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        'データを保存後の場合、終了してOK
        If DataSaveFlag = True Then
            ' Leaving without setting e.Cancel lets the close go ahead with no prompt.
            Exit Sub
        End If

        '更新が行われている場合、ユーザに強制終了を確認する
        If DispMessage_Query_DataNotSave() = MsgBoxResult.No Then
            ' Only a No answer keeps the form open. Any other result lets the close continue.
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    '****************************************************************************************************
    ' 機能     : ファイル保存ボタン押下処理
    ' 返り値   :
    ' 機能説明 : ファイル情報を設定する
    ' 備考     :
    '****************************************************************************************************
    Private Sub BtnFileSave_Click(sender As Object, e As EventArgs) Handles btnFileSave.Click

        ' Assigned only when the dialog is accepted. The Cancel branch exits before FilePath is
        ' used.
        Dim FilePath As String

        'ファイル保存ダイアログを表示
        With dlgFileSave
            .InitialDirectory = DATA_SAVE_FOLDER
            .DefaultExt = DATA_FILE_EXT
            ' Puts an asterisk followed by DATA_FILE_EXT in the name box as the starting pattern.
            .FileName = "*" & DATA_FILE_EXT
            .Filter = DATA_FILE_FILTER
            ' Lets the user type a new file name. Overwriting an existing file still asks first,
            ' through OverwritePrompt.
            .CheckFileExists = False
            .OverwritePrompt = True

            'OKボタンがクリックされたとき、選択されたファイル名を取得する
            If .ShowDialog() <> DialogResult.Cancel Then

                ' The test is "not Cancel", so any other dialog result counts as acceptance.
                FilePath = .FileName

            Else
                Exit Sub
            End If
        End With

        ' The text-box edits are stored in LogFileInfo before saving, so the written file carries
        ' them. FileName keeps only the name part, without the folder.
        With LogFileInfo

            'ファイル情報を設定
            .FileName = System.IO.Path.GetFileName(FilePath)
            .MeasureLocation = txtMeasureLocation.Text
            .Person = txtPerson.Text
            ' Saves the lines as an array, the same form the load step assigns back to
            ' txtComment.Lines.
            .Comment = txtComment.Lines

            'ログファイル保存処理
            Save_LogData(FilePath, LogFileInfo, MeasureData)

        End With

        ' Reached only if Save_LogData returns normally. If it throws, DataSaveFlag stays False
        ' and closing will still prompt.
        DispMessage_Finish_LogData_FileSave()

        'データ保存済みに設定
        DataSaveFlag = True

    End Sub

    '****************************************************************************************************
    ' 機能     :  ファイル保存ボタン EnabledChanged 処理
    ' 返り値   :
    ' 機能説明 : ボタンに合わせてラベルの表示状態を変更する
    ' 備考     : 
    '****************************************************************************************************
    Private Sub BtnFileSave_EnabledChanged(sender As Object, e As EventArgs) Handles btnFileSave.EnabledChanged

        'ボタンに合わせてメッセージの表示状態も変更する
        lblFileSaveTitle.Enabled = btnFileSave.Enabled

    End Sub

    '****************************************************************************************************
    ' 機能     : グラフ表示ボタン押下処理
    ' 返り値   :
    ' 機能説明 : グラフ表示を行う
    ' 備考     :
    '****************************************************************************************************
    Private Sub BtnDispGraph_Click(sender As Object, e As EventArgs) Handles btnDispGraph.Click

        'ボタンをDisable
        Button_Disable()

        'グラフ表示 親画面登録
        GraphParentForm = UserDefine.enumFORM.FORM_MAIN

        '初回グラフ表示
        FrmDispGraph.ShowDialog()

        'メモリ解放（メモリリーク対策）
        FrmDispGraph.Dispose()

        'ボタンをEnable
        Button_Enable()

    End Sub

    '****************************************************************************************************
    ' 機能     : グラフ表示ボタン EnabledChanged 処理
    ' 返り値   :
    ' 機能説明 : ボタンに合わせてメッセージの表示状態を変更する
    ' 備考     : 
    '****************************************************************************************************
    Private Sub BtnDispGraph_EnabledChanged(sender As Object, e As EventArgs) Handles btnDispGraph.EnabledChanged

        'ボタンに合わせてメッセージの表示状態も変更する
        lblDispGraphTitle.Enabled = btnDispGraph.Enabled

    End Sub

    '****************************************************************************************************
    ' 機能     : 戻るボタン押下処理
    ' 返り値   :
    ' 機能説明 : 画面をクローズする
    ' 備考     :
    '****************************************************************************************************
    Private Sub BtnReturn_Click(sender As Object, e As EventArgs) Handles btnReturn.Click

        ' Goes through FrmLogData_FormClosing, so an unsaved log still triggers the confirmation.
        Me.Close()

    End Sub

    '****************************************************************************************************
    ' 機能     :  戻るボタン EnabledChanged 処理
    ' 返り値   :
    ' 機能説明 : ボタンに合わせてメッセージの表示状態を変更する
    ' 備考     : 
    '****************************************************************************************************
    Private Sub BtnReturn_EnabledChanged(sender As Object, e As EventArgs) Handles btnReturn.EnabledChanged

        'ボタンに合わせてメッセージの表示状態も変更する
        lblReturnTitle.Enabled = btnReturn.Enabled

    End Sub

    '****************************************************************************************************
    ' 機能     : ボタンDisable設定
    ' 返り値   : 無し
    ' 機能説明 : ボタンをDisableに設定する
    ' 備考     :
    '****************************************************************************************************
    Private Sub Button_Disable()

        ' Each assignment raises that button's EnabledChanged handler, which dims the matching
        ' title label. This is called before the modal graph dialog opens.
        btnFileSave.Enabled = False
        btnDispGraph.Enabled = False
        btnReturn.Enabled = False

    End Sub

    '****************************************************************************************************
    ' 機能     : ボタンEnable設定
    ' 返り値   : 無し
    ' 機能説明 : ボタンをEnableに設定する
    ' 備考     :
    '****************************************************************************************************
    Private Sub Button_Enable()

        ' Called after the graph dialog closes and is disposed. Through EnabledChanged, it
        ' restores the buttons and their labels together.
        btnFileSave.Enabled = True
        btnDispGraph.Enabled = True
        btnReturn.Enabled = True

    End Sub

End Class
