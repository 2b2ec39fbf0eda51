''' <summary>
''' Holds the application's shared state as module-level fields reachable from any form, and turns
''' the measurement arrays into DataSets. GetAppPath fills AppPath from the running assembly's
''' location. Get_MeasureData and Get_EditMeasureData each build a new one-table DataSet with the
''' same seven columns, from MeasureData or EditMeasureData, so those arrays must be filled before
''' either is called.
''' </summary>
Module modData


    ''' <summary>
    ''' Created when the module is first accessed, before any code reads it.
    ''' </summary>
    Public SetData As New VALRAVIA.ClsSetData

    Public AppPath As String
    Public OperatorInfo As modUserType.OperatorInfo_t

    Public SystemPassword As String                                 'システムパスワード
    Public DataSaveFolder As String                                 'データ保管フォルダ

    Public RetryCount As Short                              'リトライカウント

    Public DeviceInfo As modUserType.DeviceInfo_t
    Public LogFileInfo As modUserType.LogFileInfo_t

    '計測履歴データ用
    Public LogDataGetCount As Integer                               '読み込み件数
    ''' <summary>
    ''' Both arrays start as Nothing. The Get functions call UBound on them, which throws until they
    ''' are allocated, and every element from 0 to the upper bound becomes a row.
    ''' </summary>
    Public MeasureData() As modUserType.MeasureData_t               '計測データ
    Public EditMeasureData() As modUserType.MeasureData_t

    Public GraphParentForm As UserDefine.enumFORM

    Public LoggingSelect As Integer
    Public LoggingEndSelect As Integer

    Public Graph_DataSet As DataSet

    '/* 名前 */GetAppPath
    '/* 機能 */ アプリケーションのパスを返す
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Public Sub GetAppPath()
        ' The assembly path is split on backslashes and rebuilt from every part but the last, so
        ' the file name drops and AppPath keeps a trailing backslash: "C:\App\bin\x.exe" gives
        ' "C:\App\bin\".
        Dim Tmp As String() = Reflection.Assembly.GetExecutingAssembly.Location.Split("\"c)
        AppPath = ""
        For i As Short = 0 To UBound(Tmp) - 1
            AppPath &= Tmp(i) + "\"
        Next
    End Sub

    '/* 名前 */Get_MeasureData
    '/* 機能 */ 計測データを返す
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Public Function Get_MeasureData() As DataSet
        Dim DataSet_Temp As DataSet = New DataSet
        Dim DataTable_Temp As DataTable

        DataTable_Temp = New DataTable
        With DataTable_Temp
            'スキーマの作成
            .Columns.Add("No", Type.GetType("System.Int32"))                                       '0:No
            .Columns.Add("MeasureDateTime", Type.GetType("System.String"))                      '1:測定日時
            .Columns.Add("Co", Type.GetType("System.Single"))                                     '2:CO
            .Columns.Add("Co2", Type.GetType("System.Single"))                                    '3:CO2
            .Columns.Add("Temp", Type.GetType("System.Single"))                                    '4:温度
            .Columns.Add("Humi", Type.GetType("System.Single"))                                    '5:湿度
            .Columns.Add("PowerFail", Type.GetType("System.Int32"))                                '6:停電
            DataSet_Temp.Tables.Add(DataTable_Temp)
        End With

        Dim nRow As DataRow
        For L_count As Integer = 0 To UBound(MeasureData)
            nRow = DataSet_Temp.Tables(0).NewRow
            ' No is 1-based, so the first array element is row 1.
            nRow.Item(0) = L_count + 1
            ' The date-time is kept as formatted text, so the column sorts as text rather than by
            ' time.
            nRow.Item(1) = MeasureData(L_count).MeasureDateTime.ToString(LOGDATA_DATETIME_FORMAT)
            ' Each measurement is first formatted with its format constant, and the string is then
            ' stored in a Single column. The DataTable parses it back, so the stored value is
            ' rounded to that format's precision.
            nRow.Item(2) = MeasureData(L_count).Co.ToString(CO_FORMAT)
            nRow.Item(3) = MeasureData(L_count).Co2.ToString(CO2_FORMAT)
            nRow.Item(4) = MeasureData(L_count).Temp.ToString(TEMP_FORMAT)
            nRow.Item(5) = MeasureData(L_count).Humi.ToString(HUMI_FORMAT)
            nRow.Item(6) = MeasureData(L_count).PowerFail.ToString()
            DataSet_Temp.Tables(0).Rows.Add(nRow)
        Next

        ' Assigning to the function name sets the return value; each call returns a new DataSet,
        ' not shared with earlier callers.
        Get_MeasureData = DataSet_Temp
    End Function

    '/* 名前 */Get_EditMeasureData
    '/* 機能 */ 計測データを返す
    '/* 入力 */
    '/* 出力 */
    '/* 履歴 */
    '/* 備考 */
    '/*--------0--------1---------2---------3---------4---------5---------6---------7---------8---------9---------0---------1---------2---------3---------4---------5---------6---------7---------8---------9-------*/
    Public Function Get_EditMeasureData() As DataSet
        ' Uses the same schema and conversions as Get_MeasureData but reads EditMeasureData; a
        ' column change in one must be matched in the other to keep the two tables alike.
        Dim DataSet_Temp As DataSet = New DataSet
        Dim DataTable_Temp As DataTable

        DataTable_Temp = New DataTable
        With DataTable_Temp
            'スキーマの作成
            .Columns.Add("No", Type.GetType("System.Int32"))                                       '0:No
            .Columns.Add("MeasureDateTime", Type.GetType("System.String"))                      '1:測定日時
            .Columns.Add("Co", Type.GetType("System.Single"))                                     '2:CO
            .Columns.Add("Co2", Type.GetType("System.Single"))                                    '3:CO2
            .Columns.Add("Temp", Type.GetType("System.Single"))                                    '4:温度
            .Columns.Add("Humi", Type.GetType("System.Single"))                                    '5:湿度
            .Columns.Add("PowerFail", Type.GetType("System.Int32"))                                '6:停電
            DataSet_Temp.Tables.Add(DataTable_Temp)
        End With

        Dim nRow As DataRow
        For L_count As Integer = 0 To UBound(EditMeasureData)
            nRow = DataSet_Temp.Tables(0).NewRow
            nRow.Item(0) = L_count + 1
            nRow.Item(1) = EditMeasureData(L_count).MeasureDateTime.ToString(LOGDATA_DATETIME_FORMAT)
            nRow.Item(2) = EditMeasureData(L_count).Co.ToString(CO_FORMAT)
            nRow.Item(3) = EditMeasureData(L_count).Co2.ToString(CO2_FORMAT)
            nRow.Item(4) = EditMeasureData(L_count).Temp.ToString(TEMP_FORMAT)
            nRow.Item(5) = EditMeasureData(L_count).Humi.ToString(HUMI_FORMAT)
            ' PowerFail goes through its string form into the Int32 column.
            nRow.Item(6) = EditMeasureData(L_count).PowerFail.ToString
            DataSet_Temp.Tables(0).Rows.Add(nRow)
        Next

        Get_EditMeasureData = DataSet_Temp
    End Function

End Module
