''' <summary>
''' Holds the program-wide constants: device identity strings, default passwords, data paths, CSV
''' and print labels, editing limits and units for gas, temperature and humidity, number and date
''' format strings, serial control characters with retry and timeout values, and the response and
''' message codes. Because they are Const members of a module, they are visible unqualified across
''' the project and are substituted at each use at compile time. EnumMSGID and the MSG_ strings
''' correspond one for one in the same order, 14 of each.
''' </summary>
Module modConst
    'AP基本設定
    Public Const APP_NAME As String = "VALRAVIA"
    Public Const TARGET_DEVICE_NAME As String = "VELRANEX-1"
    Public Const DEVICE_CHECK_CODE As String = "VELRANEX"
    Public Const USB_DEVICE_NAME As String = "COMM-01"
    Public Const REGISTRY_VERSION As String = "0.01"

    'デフォルトのシステムパスワード
    Public Const SYSTEM_PASSWORD As String = "sst"

    'グラフのX軸を日時タイプにする
    Public Const AXIS_X_TYPE_DATETIME As Boolean = True

    'ガス濃度校正パスワード
    Public Const CAL_PASSWORD As String = "sst"

    '最大登録数
    Public Const MAX_POINT_TEMP As Integer = 6 '温度
    Public Const MAX_POINT_HUMI As Integer = 6 '湿度

    'ボタンタイトル
    Public Const STR_START_BTN As String = "＞開始"
    Public Const STR_STOP_BTN As String = "■停止"

    'フォルダ名と拡張子
    Public Const DATA_SAVE_FOLDER As String = "C:\VALRAVIA\Data"
    ''' <summary>
    ''' The extension includes its leading dot, so it is appended directly to a base name: "Log"
    ''' &amp; DATA_FILE_EXT gives "Log.csv".
    ''' </summary>
    Public Const DATA_FILE_EXT As String = ".csv"
    ''' <summary>
    ''' Uses the file-dialog filter syntax of description, a vertical bar, then the wildcard
    ''' pattern.
    ''' </summary>
    Public Const DATA_FILE_FILTER As String = "カンマ区切りファイル(*.csv)|*.csv"
    ''' <summary>
    ''' This path repeats DATA_SAVE_FOLDER as its own literal, so changing the data folder does not
    ''' move the error log unless both are edited.
    ''' </summary>
    Public Const ERROR_LOG_FILE As String = "C:\VALRAVIA\Data\ErrorLog.txt"

    'ログファイル保存 Titleデータ
    Public Const TITLE_FILE_NAME As String = "ファイル名"
    Public Const TITLE_SAVE_FILE_NAME As String = "保存ファイル名"
    Public Const TITLE_MEASURE_LOCATION As String = "測定場所"
    Public Const TITLE_PERSON As String = "記録者"
    Public Const TITLE_COMMENT As String = "備考"
    Public Const TITLE_START_DATETIME As String = "記録開始日時"
    Public Const TITLE_END_DATETIME As String = "記録終了日時"
    Public Const TITLE_LOG_INTERVAL As String = "記録間隔"
    Public Const TITLE_LOG_DATA_COUNT As String = "データ数"
    Public Const TITLE_SET_LOG_MODE As String = "ロギングモード"
    Public Const TITLE_SET_DATE_ENABLE As String = "日付設定"
    Public Const TITLE_SET_START_DATETIME As String = "開始日時"
    Public Const TITLE_SET_LOG_END_SELECT As String = "ロギング終了条件"
    Public Const TITLE_SET_END_DATETIME As String = "終了日時"
    Public Const TITLE_SET_END_TIME As String = "終了時間"
    Public Const TITLE_SET_CO2_ASC As String = "CO2自動校正機能"
    Public Const TITLE_SET_FAN As String = "吸引FAN"
    Public Const TITLE_SET_LED As String = "ロギング時LED"
    ''' <summary>
    ''' The CSV header has seven comma-separated columns. After No. and the date-time, the five
    ''' value columns follow MeasureData_t's Co, Co2, Temp, Humi and PowerFail order, so adding a
    ''' measured value means changing both.
    ''' </summary>
    Public Const TITLE_LOG_DATA_ITEM As String = "No.,日時,CO[ppm],CO2[ppm],温度[℃],湿度[%RH],停電"

    'ガス濃度　設定上下限/単位
    Public Const EDIT_VALUE_CO_MAX As Single = 99.9
    ''' <summary>
    ''' CO limits are Single with one decimal place, like CO_FORMAT "0.0" and MeasureData_t.Co. CO2
    ''' limits are Integer, like CO2_FORMAT "0" and MeasureData_t.Co2.
    ''' </summary>
    Public Const EDIT_VALUE_CO_MIN As Single = 0.0
    Public Const EDIT_VALUE_CO_UNIT As String = "ppm"
    Public Const EDIT_VALUE_CO2_MAX As Integer = 10000
    Public Const EDIT_VALUE_CO2_MIN As Integer = 0
    Public Const EDIT_VALUE_CO2_UNIT As String = "ppm"

    '温度　設定上下限/単位
    Public Const EDIT_VALUE_TEMP_MIN As Integer = -20
    ''' <summary>
    ''' The range -20 to 100 also fits the Short set-point fields of TempCoefs_t.
    ''' </summary>
    Public Const EDIT_VALUE_TEMP_MAX As Integer = 100
    Public Const EDIT_VALUE_TEMP_UNIT As String = "℃"

    '湿度　設定上下限/単位
    Public Const EDIT_VALUE_HUMI_MIN As Integer = 0
    Public Const EDIT_VALUE_HUMI_MAX As Integer = 100
    Public Const EDIT_VALUE_HUMI_UNIT As String = "%RH"

    '測定場所文字数制限
    Public Const LIMIT_MEASURE_LOCATION_LENGTH As Integer = 46

    '記録者文字数制限
    Public Const LIMIT_PERSON_LENGTH As Integer = 46

    '備考文字数制限
    Public Const LIMIT_COMMENT_LENGTH As Integer = 400

    'Printタイトル
    Public Const PRINT_TITLE_FILENAME As String = "ファイル名　　　："
    Public Const PRINT_TITLE_MEASURE_LOCATION As String = "測定場所　　　　："
    Public Const PRINT_TITLE_PERSON As String = "記録者　　　　　："
    Public Const PRINT_TITLE_COMMENT As String = "備考　　　　　　："
    ''' <summary>
    ''' Made only of full-width spaces with no colon, so it gives a blank prefix of label width for
    ''' text lines below PRINT_TITLE_COMMENT.
    ''' </summary>
    Public Const PRINT_TITLE_COMMENT_SPACE As String = "　　　　　　　　　"
    Public Const PRINT_TITLE_START_DATETIME As String = "記録開始日時　　："
    Public Const PRINT_TITLE_END_DATETIME As String = "記録終了日時　　："
    Public Const PRINT_TITLE_LOG_INTERVAL As String = "記録間隔　　　　："
    Public Const PRINT_TITLE_LOG_DATA_COUNT As String = "データ数　　　　："
    Public Const PRINT_TITLE_SET_LOG_MODE As String = "ロギングモード　："
    Public Const PRINT_TITLE_SET_DATE_ENABLE As String = "日付設定　　　　："
    Public Const PRINT_TITLE_SET_START_DATETIME As String = "開始日時　　　　："
    Public Const PRINT_TITLE_SET_LOG_END_SELECT As String = "ロギング終了条件："
    Public Const PRINT_TITLE_SET_END_DATETIME As String = "終了日時　　　　："
    Public Const PRINT_TITLE_SET_END_TIME As String = "終了時間　　　　："
    Public Const PRINT_TITLE_SET_CO2_ASC As String = "CO2自動校正機能 ："
    Public Const PRINT_TITLE_SET_FAN As String = "吸引ＦＡＮ　　　："
    Public Const PRINT_TITLE_SET_LED As String = "ロギング時LED 　："


    Public Const CO_FORMAT As String = "0.0"
    Public Const CO2_FORMAT As String = "0"
    Public Const TEMP_FORMAT As String = "0.0"
    Public Const HUMI_FORMAT As String = "0.0"
    Public Const K_VALUE_FORMAT As String = "0.00"
    ''' <summary>
    ''' "#0" prints whole numbers with at least one digit: 0 gives "0" and 15 gives "15".
    ''' </summary>
    Public Const LOG_INTERVAL_FORMAT As String = "#0"
    ''' <summary>
    ''' In .NET custom formats, "/" and ":" are replaced by the current culture's date and time
    ''' separators, so output can differ from these literals on other cultures.
    ''' </summary>
    Public Const CLOCK_DATETIME_FORMAT As String = "yyyy/MM/dd HH:mm:ss"
    ''' <summary>
    ''' 年, 月, 日, 時, 分 and 秒 are not format specifiers, so they are copied into the output as they
    ''' are.
    ''' </summary>
    Public Const LOGFILE_DATETIME_FORMAT As String = "yyyy年MM月dd日 HH時mm分ss秒"
    Public Const LOGDATA_DATE_FORMAT As String = "yyyy/MM/dd"
    Public Const LOGDATA_TIME_FORMAT As String = "HH:mm:ss"
    Public Const LOGDATA_DATETIME_FORMAT As String = "yyyy/MM/dd HH:mm:ss"
    ''' <summary>
    ''' The dashes are literal and only the time is filled in: 13:05:09 becomes "----/--/--
    ''' 13:05:09" under a culture whose date separator is "/".
    ''' </summary>
    Public Const LOGDATA_DATETIME_TIMEONLY_FORMAT As String = "----/--/-- HH:mm:ss"
    ''' <summary>
    ''' Year and month are left out, so points from different months with the same day number read
    ''' alike on the graph.
    ''' </summary>
    Public Const GRAPH_DATETIME_FORMAT As String = "dd日HH:mm:ss"

    Public Const LABEL_GET_LOGDATA_START As String = "取得開始"
    Public Const LABEL_GET_LOGDATA_STOP As String = "取得中止"

    '通信制御文字
    Public Const SOH As Short = 1
    Public Const STX As Short = 2
    Public Const ETX As Short = 3
    Public Const EOT As Short = 4
    Public Const ACK As Short = 6
    Public Const NAK As Short = 21

    'コマンドリトライ数
    Public Const RETRY_MAX As Short = 3

    '最大ログデータ数
    Public Const LOG_DATA_MAX As Integer = &H7F000

    '通信レスポンス
    Public Enum EnumCOMM_RESPONSE
        ''' <summary>
        ''' The non-negative codes run from 0 to 5, then 8 and 9. Nothing here uses 6 or 7.
        ''' </summary>
        COMM_RES_OK = 0
        COMM_RES_ERROR_FORMAT = 1
        COMM_RES_ERROR_VALUE = 2
        COMM_RES_ERROR_EEPROM = 3
        COMM_RES_ERROR_NOTACCEPT = 4
        COMM_RES_ERROR_DATA = 5
        COMM_RES_ERROR_CMD_VOID = 8
        COMM_RES_ERROR_CMD = 9
        ''' <summary>
        ''' The negative members sit outside the range of the non-negative codes, so a sign test
        ''' separates the two groups.
        ''' </summary>
        COMM_RES_CANCEL = -1
        COMM_RES_TIMEOUT = -2
        COMM_RES_ERASE_NG = -3
        ''' <summary>
        ''' This alias has the value 4, the same as COMM_RES_ERROR_NOTACCEPT, so no comparison or
        ''' Select Case can tell them apart. ToString on 4 may return either name.
        ''' </summary>
        COMM_RES_IO_ERROR = COMM_RES_ERROR_NOTACCEPT
    End Enum

    'レスポンスタイムアウト時間
    Public Const COMM_RECEIVEDATA_TIMEOUT As Integer = 500
    Public Const COMM_DATASAVE_RESPONSE_TIMEOUT As Integer = 1000 'DataSave用のタイムアウト時間
    Public Const COMM_LOG_ERASE_TIMEOUT As Integer = 10000 'ログ消去用のタイムアウト時間 10秒
    Public Const COMM_LOG_DATA_RECEIVE_TIMEOUT As Integer = 3000 'ログデータ受信用のタイムアウト時間

    'メッセージID
    Public Enum EnumMSGID
        ''' <summary>
        ''' The later members take the implicit values 1 to 13 in declaration order. Inserting one
        ''' shifts every value after it, and the same place must then be kept in the MSG_ list.
        ''' </summary>
        MSGID_BLANK = 0
        MSGID_NO_SAMPLE
        MSGID_NO_FINISH_POINT
        MSGID_EXEC_SAMPLE
        MSGID_STOP_SAMPLE
        MSGID_FINISH_SAMPLE
        MSGID_FINISH_CAL_COEFS
        MSGID_FINISH_TEMP_COEFS
        MSGID_FINISH_HUMI_COEFS
        MSGID_FINISH_CAL_CO2
        MSGID_ERROR_COMM
        MSGID_ERROR_TEMP_COEFS
        MSGID_ERROR_HUMI_COEFS
        MSGID_ERROR_CAL_CO2
    End Enum

    'メッセージ
    Public Const MSG_BLANK As String = ""
    Public Const MSG_NO_SAMPLE As String = "未サンプリング"
    Public Const MSG_NO_FINISH_POINT As String = "未測定のポイントあり"
    Public Const MSG_EXEC_SAMPLE As String = "サンプリング中"
    Public Const MSG_STOP_SAMPLE As String = "サンプリング停止"
    Public Const MSG_FINISH_SAMPLE As String = "サンプリング終了"
    Public Const MSG_FINISH_CAL_COEFS As String = "係数計算完了"
    Public Const MSG_FINISH_TEMP_COEFS As String = "温度補正係数設定完了"
    Public Const MSG_FINISH_HUMI_COEFS As String = "湿度補正係数設定完了"
    Public Const MSG_FINISH_CAL_CO2 As String = "CO2基準ガス濃度設定完了"
    Public Const MSG_ERROR_COMM As String = "通信エラー"
    Public Const MSG_ERROR_TEMP_COEFS As String = "温度補正係数設定エラー"
    Public Const MSG_ERROR_HUMI_COEFS As String = "湿度補正係数設定エラー"
    Public Const MSG_ERROR_CAL_CO2 As String = "CO2基準ガス濃度設定エラー"

End Module
