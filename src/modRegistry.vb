''' <summary>
''' Persists application settings in the per-user VB settings store under APP_NAME, section SYSTEM,
''' moving them between the store and the globals SetData, OperatorInfo, DataSaveFolder and
''' SystemPassword. Load_Registry is the entry point. It compares the stored Version with
''' REGISTRY_VERSION, rebuilds the store through Init_Registry when that is missing or different,
''' then loads every group. Most groups have a Load/Save pair plus an Init that loads then saves,
''' which keeps each existing value and writes defaults only for absent keys. Values come back as
''' strings and are converted implicitly into the typed fields.
''' </summary>
Module modRegistry

    Public Sub Load_Registry()
        ' A matching version skips initialization. An empty result means no Version key exists
        ' yet, and any other value is treated as an older layout; both of these run Init_Registry
        ' between their start and finish messages.
        Select Case GetSetting(APP_NAME, "SYSTEM", "Version", "")
            Case REGISTRY_VERSION

            Case ""                                             '初回起動
                DispMessage_Registry_NewMake()
                Init_Registry()
                DispMessage_Registry_NewMake_Finish()

            Case Else
                DispMessage_Registry_Update()
                Init_Registry()
                DispMessage_Registry_Update_Finish()
        End Select

        ' Loading runs on every start, after any initialization, so the globals always come from
        ' the store; SystemPassword has no Init step and stays empty when its key is absent.
        Reg_Load_SystemPassword()
        Reg_Load_OperatorInfo()

        Reg_Load_DataSaveFolder()
        Reg_Load_Setup()

        Reg_Load_StdTemp()
        Reg_Load_Temp_LineType()
        Reg_Load_TempSampleTime()

        Reg_Load_StdHumi()
        Reg_Load_Humi_LineType()
        Reg_Load_HumiSampleTime()
        Reg_Load_CoCo2StdGas()
    End Sub
    Public Sub Init_Registry()
        ' Version is written first. Each Init that follows loads then saves one group, so stored
        ' values survive a version change and only missing keys receive defaults.
        SaveSetting(APP_NAME, "SYSTEM", "Version", REGISTRY_VERSION)

        Reg_Init_OperatorInfo()

        Reg_Init_SaveFolder()
        Reg_Init_Setup()

        Reg_Init_StdTemp()
        Reg_Init_TempLineType()
        Reg_Init_TempSampleTime()

        Reg_Init_StdHumi()
        Reg_Init_HumiLineType()
        Reg_Init_HumiSampleTime()
        Reg_Init_CoCo2StdGas()
    End Sub
    Public Sub Reg_Load_SystemPassword()
        SystemPassword = GetSetting(APP_NAME, "SYSTEM", "Pwd", "")
    End Sub
    Public Sub Reg_Init_OperatorInfo()
        Reg_Load_OperatorInfo()
        Reg_Save_OperatorInfo()
    End Sub
    Public Sub Reg_Load_OperatorInfo()
        With OperatorInfo
            ' The stored count is converted implicitly to a number, so a non-numeric value makes
            ' the conversion throw. A value of 0 skips the loop and leaves an empty Collection.
            .OperatorRegCount = GetSetting(APP_NAME, "SYSTEM", "OperatorRegCount", "0")
            .OperatorNames = New Collection

            Dim Num As Short
            Dim KeyName As String
            Dim KeyBuf As String

            For Num = 1 To .OperatorRegCount
                KeyName = "Operator" & CStr(Num)
                KeyBuf = GetSetting(APP_NAME, "SYSTEM", KeyName, "")

                ' Reading stops at the first empty name, so the Collection can end up shorter than
                ' OperatorRegCount: a count of 3 with Operator2 blank yields one name.
                If KeyBuf = "" Then Exit For

                .OperatorNames.Add(KeyBuf)
            Next Num

            .LastOperator = GetSetting(APP_NAME, "SYSTEM", "LastOperator", "")
        End With
    End Sub
    Public Sub Reg_Save_OperatorInfo()
        With OperatorInfo
            ' The count is taken from the Collection, not from the old stored value, so removing
            ' names shrinks it. Keys beyond the new count stay in the store, but Load never reads
            ' past OperatorRegCount.
            .OperatorRegCount = CShort(.OperatorNames.Count)

            Dim Num As Short
            Dim KeyName As String

            For Num = 1 To CShort(.OperatorNames.Count)
                KeyName = "Operator" & CStr(Num)

                ' The Collection is 1-based, so Num lines up with the OperatorN key suffix.
                SaveSetting(APP_NAME, "SYSTEM", KeyName, CStr(.OperatorNames(Num)))
            Next Num

            SaveSetting(APP_NAME, "SYSTEM", "OperatorRegCount", .OperatorRegCount.ToString)
            SaveSetting(APP_NAME, "SYSTEM", "LastOperator", .LastOperator.ToString)
        End With
    End Sub
    Public Sub Reg_Init_SaveFolder()
        Reg_Load_DataSaveFolder()
        Reg_Save_DataSaveFolder()
    End Sub
    Public Sub Reg_Load_DataSaveFolder()
        ' DATA_SAVE_FOLDER is used only when the key is missing.
        DataSaveFolder = GetSetting(APP_NAME, "SYSTEM", "DataSaveFolder", DATA_SAVE_FOLDER)
    End Sub
    Public Sub Reg_Save_DataSaveFolder()
        SaveSetting(APP_NAME, "SYSTEM", "DataSaveFolder", DataSaveFolder)
    End Sub
    Public Sub Reg_Init_Setup()
        Reg_Load_Setup()
        Reg_Save_Setup()
    End Sub
    Public Sub Reg_Load_Setup()    'データ
        SetData.LogInterval = GetSetting(APP_NAME, "SYSTEM", "LogInterval", "1")
        SetData.LoggingTimerFlag = GetSetting(APP_NAME, "SYSTEM", "LoggingTimerFlag", "False")
        SetData.LoggingDateEnableFlag = GetSetting(APP_NAME, "SYSTEM", "LoggingDateEnable", "False")

        Dim DateString As String
        DateString = GetSetting(APP_NAME, "SYSTEM", "LoggingStartDateTime", "20240101000000")
        ' Dates are stored as 14-digit yyyyMMddHHmmss strings, the same format Reg_Save_Setup
        ' writes, so they round-trip. A stored string in any other shape makes ParseExact throw
        ' FormatException.
        SetData.LoggingStartTime = System.DateTime.ParseExact(DateString, "yyyyMMddHHmmss", Nothing)

        DateString = GetSetting(APP_NAME, "SYSTEM", "LoggingEndDateTime", "20240101000000")
        SetData.LoggingEndTime = System.DateTime.ParseExact(DateString, "yyyyMMddHHmmss", Nothing)
        SetData.LoggingTime = GetSetting(APP_NAME, "SYSTEM", "LoggingTime", "1")
        SetData.LoggingEndSelect = GetSetting(APP_NAME, "SYSTEM", "LoggingEndSelect", "0")
        SetData.LedMode = GetSetting(APP_NAME, "SYSTEM", "LedMode", "1")
        SetData.AscMode = GetSetting(APP_NAME, "SYSTEM", "AscMode", "0")
        SetData.FanMode = GetSetting(APP_NAME, "SYSTEM", "FanMode", "0")

        SetData.Graph_CoRange = GetSetting(APP_NAME, "SYSTEM", "Graph_CoRange", "2")
        SetData.Graph_Co2Range = GetSetting(APP_NAME, "SYSTEM", "Graph_Co2Range", "2")
    End Sub
    Public Sub Reg_Save_Setup()    'データ
        SaveSetting(APP_NAME, "SYSTEM", "LogInterval", SetData.LogInterval.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "LoggingTimerFlag", SetData.LoggingTimerFlag.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "LoggingDateEnable", SetData.LoggingDateEnableFlag.ToString)

        SaveSetting(APP_NAME, "SYSTEM", "LoggingStartDateTime", SetData.LoggingStartTime.ToString("yyyyMMddHHmmss"))
        SaveSetting(APP_NAME, "SYSTEM", "LoggingEndDateTime", SetData.LoggingEndTime.ToString("yyyyMMddHHmmss"))

        SaveSetting(APP_NAME, "SYSTEM", "LoggingTime", SetData.LoggingTime.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "LoggingEndSelect", SetData.LoggingEndSelect.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "LedMode", SetData.LedMode.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "AscMode", SetData.AscMode.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "FanMode", SetData.FanMode.ToString)

        SaveSetting(APP_NAME, "SYSTEM", "Graph_CoRange", SetData.Graph_CoRange.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "Graph_Co2Range", SetData.Graph_Co2Range.ToString)
    End Sub
    Public Sub Reg_Init_StdTemp()
        Reg_Load_StdTemp()
        Reg_Save_StdTemp()
    End Sub
    Public Sub Reg_Load_StdTemp()
        ' Indices run from 1 to MAX_POINT_TEMP, so SetData.StdTemp must be sized for that upper
        ' bound. The default for a missing key is the array's current value, so whatever SetData
        ' holds before this call becomes the stored value when Reg_Init_StdTemp saves it.
        For i As Short = 1 To MAX_POINT_TEMP
            Dim KeyName As String = "StdTemp" & i.ToString

            SetData.StdTemp(i) = GetSetting(APP_NAME, "SYSTEM", KeyName, SetData.StdTemp(i).ToString)
        Next
    End Sub
    Public Sub Reg_Save_StdTemp()
        For i As Short = 1 To MAX_POINT_TEMP
            Dim KeyName As String = "StdTemp" & i.ToString

            SaveSetting(APP_NAME, "SYSTEM", KeyName, SetData.StdTemp(i).ToString)
        Next
    End Sub
    Public Sub Reg_Init_TempLineType()
        Reg_Load_Temp_LineType()
        Reg_Save_Temp_LineType()
    End Sub
    Public Sub Reg_Load_Temp_LineType()
        ' The temperature line type uses the unprefixed key LineType, while humidity uses
        ' Humi_LineType; renaming either key would leave existing stored values unread.
        Const KeyName As String = "LineType"

        SetData.Temp_LineType = GetSetting(APP_NAME, "SYSTEM", KeyName, "0")
    End Sub
    Public Sub Reg_Save_Temp_LineType()
        Const KeyName As String = "LineType"

        SaveSetting(APP_NAME, "SYSTEM", KeyName, SetData.Temp_LineType.ToString)
    End Sub
    Public Sub Reg_Init_TempSampleTime()
        Reg_Load_TempSampleTime()
        Reg_Save_TempSampleTime()
    End Sub
    Public Sub Reg_Load_TempSampleTime()
        Const KeyName As String = "TempSampleTime"

        SetData.Temp_SampleTime = GetSetting(APP_NAME, "SYSTEM", KeyName, "10")
    End Sub
    Public Sub Reg_Save_TempSampleTime()
        Const KeyName As String = "TempSampleTime"

        SaveSetting(APP_NAME, "SYSTEM", KeyName, SetData.Temp_SampleTime.ToString)
    End Sub
    Public Sub Reg_Init_StdHumi()
        Reg_Load_StdHumi()
        Reg_Save_StdHumi()
    End Sub
    Public Sub Reg_Load_StdHumi()
        ' Follows the same scheme as Reg_Load_StdTemp: keys StdHumi1 through StdHumiN up to
        ' MAX_POINT_HUMI, with the in-memory value as the default.
        For i As Short = 1 To MAX_POINT_HUMI
            Dim KeyName As String = "StdHumi" & i.ToString

            SetData.StdHumi(i) = GetSetting(APP_NAME, "SYSTEM", KeyName, SetData.StdHumi(i).ToString)
        Next
    End Sub
    Public Sub Reg_Save_StdHumi()
        For i As Short = 1 To MAX_POINT_HUMI
            Dim KeyName As String = "StdHumi" & i.ToString

            SaveSetting(APP_NAME, "SYSTEM", KeyName, SetData.StdHumi(i).ToString)
        Next
    End Sub
    Public Sub Reg_Init_HumiLineType()
        Reg_Load_Humi_LineType()
        Reg_Save_Humi_LineType()
    End Sub
    Public Sub Reg_Load_Humi_LineType()
        Const KeyName As String = "Humi_LineType"

        SetData.Humi_LineType = GetSetting(APP_NAME, "SYSTEM", KeyName, "0")
    End Sub
    Public Sub Reg_Save_Humi_LineType()
        Const KeyName As String = "Humi_LineType"

        SaveSetting(APP_NAME, "SYSTEM", KeyName, SetData.Humi_LineType.ToString)
    End Sub
    Public Sub Reg_Init_HumiSampleTime()
        Reg_Load_HumiSampleTime()
        Reg_Save_HumiSampleTime()
    End Sub
    Public Sub Reg_Load_HumiSampleTime()
        Const KeyName As String = "HumiSampleTime"

        SetData.Humi_SampleTime = GetSetting(APP_NAME, "SYSTEM", KeyName, "10")
    End Sub
    Public Sub Reg_Save_HumiSampleTime()
        Const KeyName As String = "HumiSampleTime"

        SaveSetting(APP_NAME, "SYSTEM", KeyName, SetData.Humi_SampleTime.ToString)
    End Sub
    Public Sub Reg_Init_CoCo2StdGas()
        Reg_Load_CoCo2StdGas()
        Reg_Save_CoCo2StdGas()
    End Sub
    Public Sub Reg_Load_CoCo2StdGas()
        ' Like the standard points, the gas values default to what SetData already holds, so a
        ' missing key leaves the in-memory value unchanged.
        SetData.CoStdGas = GetSetting(APP_NAME, "SYSTEM", "CoStdGas", SetData.CoStdGas.ToString)
        SetData.Co2StdGas = GetSetting(APP_NAME, "SYSTEM", "Co2StdGas", SetData.Co2StdGas.ToString)
    End Sub
    Public Sub Reg_Save_CoCo2StdGas()
        SaveSetting(APP_NAME, "SYSTEM", "CoStdGas", SetData.CoStdGas.ToString)
        SaveSetting(APP_NAME, "SYSTEM", "Co2StdGas", SetData.Co2StdGas.ToString)
    End Sub

End Module
