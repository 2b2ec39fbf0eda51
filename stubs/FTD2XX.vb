''' <summary>
''' STAND-IN for the FTDI D2XX driver (a Windows DLL that cannot be had here): the functions that
''' ClsUsb and UsbModule call, with the D2XX status numbering. No device is connected.
''' </summary>
Module FTD2XX

    Public Enum FT_RESULT_t
        FT_OK = 0
        FT_DEVICE_NOT_FOUND = 2
        FT_DEVICE_NOT_OPENED = 3
        FT_IO_ERROR = 4
        FT_INVALID_PARAMETER = 6
    End Enum

    Public Function FT_GetNumberOfDevices(ByRef count As Integer, ByRef buffer As String, ByVal flags As Integer) As FT_RESULT_t
        count = 0
        Return FT_RESULT_t.FT_OK
    End Function

    Public Function FT_GetDeviceString(ByVal index As Integer, ByRef buffer As String, ByVal flags As Integer) As FT_RESULT_t
        Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
    End Function

    Public Function FT_OpenByIndex(ByVal index As Integer, ByRef handle As Integer) As FT_RESULT_t
        Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
    End Function

    Public Function FT_OpenBySerialNumber(ByVal serialNumber As String, ByVal flags As Integer, ByRef handle As Integer) As FT_RESULT_t
        Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
    End Function

    Public Function FT_OpenByDescription(ByVal description As String, ByVal flags As Integer, ByRef handle As Integer) As FT_RESULT_t
        Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
    End Function

    Public Function FT_Close(ByVal handle As Integer) As FT_RESULT_t
        Return FT_RESULT_t.FT_DEVICE_NOT_OPENED
    End Function

    Public Function FT_Purge(ByVal handle As Integer, ByVal mask As Integer) As FT_RESULT_t
        Return FT_RESULT_t.FT_DEVICE_NOT_OPENED
    End Function

    Public Function FT_SetBaudRate(ByVal handle As Integer, ByVal baudRate As Integer) As FT_RESULT_t
        Return FT_RESULT_t.FT_DEVICE_NOT_OPENED
    End Function

    Public Function FT_SetDataCharacteristics(ByVal handle As Integer, ByVal wordLength As Integer, ByVal stopBits As Integer, ByVal parity As Integer) As FT_RESULT_t
        Return FT_RESULT_t.FT_DEVICE_NOT_OPENED
    End Function

    Public Function FT_SetTimeouts(ByVal handle As Integer, ByVal readTimeout As Integer, ByVal writeTimeout As Integer) As FT_RESULT_t
        Return FT_RESULT_t.FT_DEVICE_NOT_OPENED
    End Function

    Public Function FT_Write_String(ByVal handle As Integer, ByVal data As String, ByVal size As Integer, ByRef written As Integer) As FT_RESULT_t
        written = 0
        Return FT_RESULT_t.FT_DEVICE_NOT_OPENED
    End Function

    Public Function FT_Read_String(ByVal handle As Integer, ByRef buffer As String, ByVal size As Integer, ByRef returned As Integer) As FT_RESULT_t
        returned = 0
        Return FT_RESULT_t.FT_DEVICE_NOT_OPENED
    End Function

End Module
