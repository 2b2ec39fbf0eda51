''' <summary>
''' Wraps the FTD2XX driver and one shared ClsUsb object behind functions that count devices, read
''' their description and serial strings, open, configure and close a device, and builds a checksum
''' for outgoing text. Each wrapper stores its driver status in the module-level FT_Result and
''' returns it. The open functions chain open, purge and timeout setup, stopping at the first status
''' other than FT_OK. Configure and close pass straight through to the same Usb object the open
''' functions used.
''' </summary>
Module UsbModule

    Public Usb As New ClsUsb

#Region ""
    Public Enum EnumUSB_CONFIG_BAUDRATE As Integer
        BAUD_300 = 300
        BAUD_600 = 600
        BAUD_1200 = 1200
        BAUD_2400 = 2400
        BAUD_4800 = 4800
        BAUD_9600 = 9600
        BAUD_14400 = 14400
        BAUD_19200 = 19200
        BAUD_38400 = 38400
        BAUD_57600 = 57600
        BAUD_115200 = 115200
        BAUD_230400 = 230400
        BAUD_460800 = 460800
        BAUD_921600 = 921600
    End Enum
    Public Enum EnumUSB_CONFIG_DATA_BITS As Integer
        DATA_7 = 7
        DATA_8 = 8
    End Enum
    Public Enum EnumUSB_CONFIG_STOP_BITS As Integer
        STOP_1 = 0
        STOP_2 = 2
    End Enum
    Public Enum EnumUSB_CONFIG_PARITY As Integer
        PARITY_NONE = 0
        PARITY_ODD = 1
        PARITY_EVEN = 2
        PARITY_MARK = 3
        PARITY_SPACE = 4
    End Enum
    Public Enum EnumUSB_CONFIG_FLOW As Integer
        FLOW_NONE = 0
        FLOW_RTS_CTS = &H100
        FLOW_DTR_DSR = &H200
        FLOW_XON_XOFF = &H400
    End Enum
    Public Enum EnumUSB_OPENTYPE As Integer
        USB_OPEN_INDEX = 0
        USB_OPEN_SERIALNO = 1
        USB_OPEN_DESCRIPTION = 2
    End Enum
    ''' <summary>
    ''' Trims a driver-filled buffer: with sz nonzero it keeps the first sz characters, otherwise it
    ''' cuts at the first null character. With sz zero the buffer must hold a null, since InStr then
    ''' returns 0 and Left would get a length of -1 and raise ArgumentException.
    ''' </summary>
    Private Function GetString(ByRef strBuffer As String, ByRef sz As Integer) As String
        If sz <> 0 Then
            GetString = Left(strBuffer, sz)
        Else
            GetString = Left(strBuffer, InStr(strBuffer, vbNullChar) - 1)
        End If
    End Function
#End Region


    ''' <summary>
    ''' Every function here overwrites this, so it reflects only the most recent driver call.
    ''' </summary>
    Private FT_Result As FTD2XX.FT_RESULT_t

    Public Function Usb_GetDeviceCount() As FTD2XX.FT_RESULT_t
        Dim lw_DevCount As Integer
        Dim ls_Dum As String

        ls_Dum = vbNullChar

        FT_Result = FTD2XX.FT_GetNumberOfDevices(lw_DevCount, ls_Dum, &H80000000)

        If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
            Usb_GetDeviceCount = lw_DevCount
        Else
            Usb_GetDeviceCount = FTD2XX.FT_RESULT_t.FT_OK
        End If
    End Function

    Public Function Usb_GetDeviceDescription(ByVal Index As Integer) As String

        Dim ls_GetString As String
        Dim ls_Dum As String

        ' The driver fills this 64-character buffer; GetString with 0 cuts it at the null
        ' terminator, and any failure yields an empty string instead.
        ls_Dum = Space(64)
        FT_Result = FTD2XX.FT_GetDeviceString(Index, ls_Dum, &H40000002)
        If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
            ls_GetString = GetString(ls_Dum, 0)
        Else
            ls_GetString = ""
        End If
        Usb_GetDeviceDescription = ls_GetString

    End Function

    Public Function Usb_GetDeviceSerialNo(ByVal Index As Integer) As String

        Dim ls_GetString As String
        Dim ls_Dum As String

        ls_Dum = Space(16)
        FT_Result = FTD2XX.FT_GetDeviceString(Index, ls_Dum, &H40000001)
        If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
            ls_GetString = GetString(ls_Dum, 0)
        Else
            ls_GetString = ""
        End If
        Usb_GetDeviceSerialNo = ls_GetString

    End Function

    Public Function Usb_DeviceOpen(ByVal mode As EnumUSB_OPENTYPE, ByVal index As Integer) As Integer
        ' This overload accepts only index mode; the serial-number and description modes need a
        ' name, so they are rejected with FT_INVALID_PARAMETER.
        Select Case mode
            Case EnumUSB_OPENTYPE.USB_OPEN_INDEX
                FT_Result = Usb.DeviceOpenByIndex(index)

            Case EnumUSB_OPENTYPE.USB_OPEN_SERIALNO
                FT_Result = FTD2XX.FT_RESULT_t.FT_INVALID_PARAMETER
                Exit Select

            Case EnumUSB_OPENTYPE.USB_OPEN_DESCRIPTION
                FT_Result = FTD2XX.FT_RESULT_t.FT_INVALID_PARAMETER
                Exit Select
        End Select

        ' Each later step runs only if the previous one returned FT_OK, so the caller receives the
        ' first failing status.
        If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
            FT_Result = Usb.Purge
            If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
                FT_Result = Usb.SetTimeout(100, 100)
            End If
        End If
        Usb_DeviceOpen = FT_Result
    End Function

    ''' <summary>
    ''' Index mode is rejected here because a device index goes through the Integer overload.
    ''' </summary>
    Public Function Usb_DeviceOpen(ByVal mode As EnumUSB_OPENTYPE, ByVal name As String) As Integer
        Select Case mode
            Case EnumUSB_OPENTYPE.USB_OPEN_INDEX
                FT_Result = FTD2XX.FT_RESULT_t.FT_INVALID_PARAMETER
                Exit Select

            Case EnumUSB_OPENTYPE.USB_OPEN_SERIALNO
                FT_Result = Usb.DeviceOpenBySerialNumber(name)

            Case EnumUSB_OPENTYPE.USB_OPEN_DESCRIPTION
                FT_Result = Usb.DeviceOpenByDescription(name)
        End Select

        If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
            FT_Result = Usb.Purge
            If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
                FT_Result = Usb.SetTimeout(100, 100)
            End If
        End If
        Usb_DeviceOpen = FT_Result
    End Function

    Public Function Usb_SetConfig(ByVal baud As EnumUSB_CONFIG_BAUDRATE,
                ByVal parity As EnumUSB_CONFIG_PARITY,
                ByVal databits As EnumUSB_CONFIG_DATA_BITS,
                ByVal stopbits As EnumUSB_CONFIG_STOP_BITS) As Integer

        Usb_SetConfig = Usb.SetConfig(baud, parity, databits, stopbits)

    End Function

    Public Function Usb_DeviceClose() As Integer

        Usb_DeviceClose = Usb.DeviceClose

    End Function

    ''' <summary>
    ''' Sums every character except the first and last, then returns two uppercase hex digits that,
    ''' added to the low byte of the sum, give zero. For "X12Y" the sum is 49+50=99, Hex(0-99) is
    ''' "FFFFFF9D", and Right keeps "9D"; 0x63+0x9D=0x100. A sum of 0 gives "000", trimmed to "00".
    ''' </summary>
    Public Function CalcBcc(ByRef dt As String) As String
        Dim i As Short
        Dim sum As Short
        For i = 2 To Len(dt) - 1
            sum = sum + Asc(Mid(dt, i, 1))
        Next i
        CalcBcc = Right("00" & Hex(0 - CInt(sum)), 2)

    End Function

End Module
