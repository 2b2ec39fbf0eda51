''' <summary>
''' Frame characters, device status codes and the form that opened the graph.
''' </summary>
Module UserDefine

    '通信フレーム文字
    Public Const BCC_STX As String = Chr(STX)
    Public Const BCC_ETX As String = Chr(ETX)
    Public Const BCC_EOT As String = Chr(EOT)

    '装置ステータス
    Public Enum EnumDEVICE_STATUS_CODE
        DEVICE_STATUS_OK = 0
        DEVICE_STATUS_ERROR = 4
    End Enum

    'グラフ表示の呼出元
    Public Enum enumFORM
        FORM_MAIN
        FORM_FILE_MANAGE
    End Enum

End Module
