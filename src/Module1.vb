Module Module1

    Public TimerIntervalCount As Short      'Test用
    Public TimerTimeoutCount As Short       'Test用
    Public CommTimeoutCount As Short       'Test用

    Dim RegKey As String

    Public Structure St_MeasureData
        Public MeasureDate As String
        Public MeasureTime As String
        Public DataFlag As Short            '0: Standby, 1: troke
        Public Velo_V As Single             '10V
        Public Temp_V As Single             '10V
    End Structure
    Public Sub LoadData()
        ' Person lives under a separate application name and section, apart from the VALRAVIA
        ' settings.
        RegKey = "VELRANEX-DSP"

        SetData.Person = GetSetting(RegKey, "Settings", "Person", "")
    End Sub
    Public Sub SaveData()
        RegKey = "VELRANEX-DSP"

        SaveSetting(RegKey, "Settings", "Person", SetData.Person)
    End Sub

End Module
