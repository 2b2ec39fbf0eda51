''' <summary>
''' STAND-IN for the FTDI D2XX driver (a Windows DLL that cannot be had here): the functions that
''' ClsUsb and UsbModule call, with the D2XX status numbering. Behind it is at most one device, the
''' USB logger stand-in of UsbLoggerDevice.vb, whose description is COMM-01. An open device that
''' has been pulled out since (its memory file gone) answers reads and writes with FT_IO_ERROR.
''' </summary>
Module FTD2XX

    Public Enum FT_RESULT_t
        FT_OK = 0
        FT_INVALID_HANDLE = 1
        FT_DEVICE_NOT_FOUND = 2
        FT_DEVICE_NOT_OPENED = 3
        FT_IO_ERROR = 4
        FT_INVALID_PARAMETER = 6
    End Enum

    Private Const DEVICE_HANDLE As Integer = 1
    Private Const FT_OPEN_BY_DESCRIPTION As Integer = 2

    Private Function Opened(ByVal handle As Integer) As FT_RESULT_t
        If handle <> DEVICE_HANDLE OrElse Not UsbLoggerDevice.IsOpen Then Return FT_RESULT_t.FT_INVALID_HANDLE
        If Not UsbLoggerDevice.IsConnected Then Return FT_RESULT_t.FT_IO_ERROR
        Return FT_RESULT_t.FT_OK
    End Function

    Private Function Open(ByRef handle As Integer) As FT_RESULT_t
        If Not UsbLoggerDevice.Open() Then Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
        handle = DEVICE_HANDLE
        Return FT_RESULT_t.FT_OK
    End Function

    Public Function FT_GetNumberOfDevices(ByRef count As Integer, ByRef buffer As String, ByVal flags As Integer) As FT_RESULT_t
        count = If(UsbLoggerDevice.IsConnected, 1, 0)
        Return FT_RESULT_t.FT_OK
    End Function

    Public Function FT_GetDeviceString(ByVal index As Integer, ByRef buffer As String, ByVal flags As Integer) As FT_RESULT_t
        If index <> 0 OrElse Not UsbLoggerDevice.IsConnected Then Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
        If (flags And FT_OPEN_BY_DESCRIPTION) = 0 Then Return FT_RESULT_t.FT_INVALID_PARAMETER
        buffer = UsbLoggerDevice.DESCRIPTION & vbNullChar
        Return FT_RESULT_t.FT_OK
    End Function

    Public Function FT_OpenByIndex(ByVal index As Integer, ByRef handle As Integer) As FT_RESULT_t
        If index <> 0 Then Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
        Return Open(handle)
    End Function

    Public Function FT_OpenBySerialNumber(ByVal serialNumber As String, ByVal flags As Integer, ByRef handle As Integer) As FT_RESULT_t
        Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
    End Function

    Public Function FT_OpenByDescription(ByVal description As String, ByVal flags As Integer, ByRef handle As Integer) As FT_RESULT_t
        If description <> UsbLoggerDevice.DESCRIPTION Then Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
        Return Open(handle)
    End Function

    Public Function FT_Close(ByVal handle As Integer) As FT_RESULT_t
        FT_Close = Opened(handle)
        If FT_Close <> FT_RESULT_t.FT_INVALID_HANDLE Then UsbLoggerDevice.Close()
    End Function

    Public Function FT_Purge(ByVal handle As Integer, ByVal mask As Integer) As FT_RESULT_t
        FT_Purge = Opened(handle)
        If FT_Purge = FT_RESULT_t.FT_OK Then UsbLoggerDevice.Purge()
    End Function

    ''' <summary>
    ''' Baud rate, data characteristics and timeouts are ignored here and only the handle is
    ''' checked, whereas the real driver applies them to the chip.
    ''' </summary>
    Public Function FT_SetBaudRate(ByVal handle As Integer, ByVal baudRate As Integer) As FT_RESULT_t
        Return Opened(handle)
    End Function

    Public Function FT_SetDataCharacteristics(ByVal handle As Integer, ByVal wordLength As Integer, ByVal stopBits As Integer, ByVal parity As Integer) As FT_RESULT_t
        Return Opened(handle)
    End Function

    Public Function FT_SetTimeouts(ByVal handle As Integer, ByVal readTimeout As Integer, ByVal writeTimeout As Integer) As FT_RESULT_t
        Return Opened(handle)
    End Function

    Public Function FT_Write_String(ByVal handle As Integer, ByVal data As String, ByVal size As Integer, ByRef written As Integer) As FT_RESULT_t
        written = 0
        FT_Write_String = Opened(handle)
        If FT_Write_String <> FT_RESULT_t.FT_OK Then Exit Function
        UsbLoggerDevice.Write(Left(data, size))
        written = size
    End Function

    Public Function FT_Read_String(ByVal handle As Integer, ByRef buffer As String, ByVal size As Integer, ByRef returned As Integer) As FT_RESULT_t
        returned = 0
        FT_Read_String = Opened(handle)
        If FT_Read_String <> FT_RESULT_t.FT_OK Then Exit Function
        buffer = UsbLoggerDevice.Read(size)
        returned = buffer.Length
    End Function

End Module
