''' <summary>
''' Declares the shared record shapes: device and logging settings, per-file log headers, one
''' measurement row, the operator list, a parsed frame's control-character positions and check
''' value, and temperature and humidity correction coefficients. DeviceInfo_t holds an array of
''' LogFileInfo_t, and each of those embeds a LogFileDataInfo_t that repeats the logging settings
''' per file. All are value types, but their array and Collection fields are references, so copying
''' a structure shares those contents instead of duplicating them.
''' </summary>
Module modUserType
    'UserTypeの宣言をここで行う

    '累計の管理値
    Public Structure DeviceInfo_t
        '装置名
        Public Version As String
        'ログファイル数
        Public LogFileCount As Integer
        'ログ間隔時間　測定間隔だからスターと直前の時間から算出するもの
        Public LogInterval As Integer
        ''' <summary>
        ''' These logging fields mirror LogFileDataInfo_t's, where the start and end are named
        ''' LoggingStartDateTime and LoggingEndDateTime instead, so copying between the two must map
        ''' the names by hand.
        ''' </summary>
        Public LoggingTimerFlag As Boolean
        Public Logging_DateEnable As Boolean
        Public LoggingStartTime As DateTime 'タイマー起動時に利用
        Public LoggingEndTime As DateTime   'タイマー起動時に利用
        Public LoggingTime As Integer       'タイマー起動時に利用

        ''' <summary>
        ''' These are plain Integer codes with no enum behind them.
        ''' </summary>
        Public LoggingEndSelect As Integer
        Public LogLedMode As Integer
        Public AscMode As Integer
        Public FanMode As Integer

        '時刻情報（注意　装置上では年は**にしておく）
        Public Clock As String
        '計測器のログファイル領域
        Public LogFileInfo() As LogFileInfo_t
    End Structure

    'サンプリング状態
    Public Enum EnumSampleStatus
        mcSAMPLE_NONE = 0
        mcSAMPLE_BUSY
        mcSAMPLE_STOP
        mcSAMPLE_FINISH
        mcSAMPLE_ERROR_STOP
    End Enum

    '測定データ
    Public Structure MeasureData_t
        '測定時刻情報(pc情報たぶん)
        Public MeasureDateTime As DateTime
        '計測データ情報
        Public Co As Single
        Public Co2 As Integer
        Public Temp As Single
        Public Humi As Single
        ''' <summary>
        ''' Fills the 停電 column of TITLE_LOG_DATA_ITEM.
        ''' </summary>
        Public PowerFail As Integer
    End Structure

    Public Structure OperatorInfo_t
        ''' <summary>
        ''' A VB Collection is indexed from 1 and is Nothing until created with New.
        ''' OperatorRegCount is a separate Short and is not taken from the Collection's Count.
        ''' </summary>
        Public OperatorNames As Collection '記録者
        Public OperatorRegCount As Short
        Public LastOperator As String
    End Structure

    'フォーマットの定義
    Public Structure CommFormat_t
        Public OKFlag As Boolean
        Public CtrlPos As CtrlPos_t
        Public Bcc As Short
    End Structure

    '制御文字定義
    Public Structure CtrlPos_t
        ''' <summary>
        ''' These share names with modConst's STX, ETX and EOT constants, but they hold positions
        ''' within a frame rather than character codes.
        ''' </summary>
        Public STX As Short '制御文字の位置
        Public ETX As Short '制御文字の位置
        Public EOT As Short '制御文字の位置
    End Structure

    'ログファイル全体の情報
    Friend Structure LogFileInfo_t
        Public FileName As String 'ファイル名
        Public MeasureLocation As String '記録場所
        Public LogFileData As LogFileDataInfo_t
        Public Person As String '記録者
        ''' <summary>
        ''' The array is Nothing until it is assigned or ReDim'd.
        ''' </summary>
        Public Comment() As String '備考
    End Structure

    'ログファイルデータ情報
    Friend Structure LogFileDataInfo_t
        Public StartDateTime As DateTime '記録開始日時
        Public EndDateTime As DateTime '記録終了日時
        ''' <summary>
        ''' A Long, wider than the Integer LOG_DATA_MAX.
        ''' </summary>
        Public LogDataCount As Long 'データ数
        Public LogInterval As Integer 'ログ間隔時間　測定間隔だからスターと直前の時間から算出するもの

        Public LoggingTimerFlag As Boolean
        Public Logging_DateEnable As Boolean
        Public LoggingStartDateTime As DateTime 'タイマー起動時に利用
        Public LoggingEndDateTime As DateTime '終了日時　タイマー起動時に利用
        Public LoggingTime As Integer       'タイマー起動時に利用

        Public LoggingEndSelect As Integer
        Public LogLedMode As Integer
        Public AscMode As Integer
        Public FanMode As Integer

        Public GraphStartDateTime As DateTime 'printで利用

    End Structure

    '温度補正係数
    Public Structure TempCoefs_t
        ''' <summary>
        ''' A Short set point, which covers the -20 to 100 range allowed by EDIT_VALUE_TEMP_MIN and
        ''' EDIT_VALUE_TEMP_MAX.
        ''' </summary>
        Public Temp As Short '温度設定点
        Public a As Single '切片
        Public b As Single '傾き
    End Structure

    '湿度補正係数
    Public Structure HumiCoefs_t
        Public Humi As Short '湿度設定点
        Public a As Single '切片
        Public b As Single '傾き
    End Structure

End Module
