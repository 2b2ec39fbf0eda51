' Wraps one FTD2XX device handle for serial-style exchanges. One of the open methods must succeed
' before SetConfig, SetTimeout or Purge will act, and DeviceClose releases the handle.
' myDeviceOpenFlag gates those configuration calls and blocks a second open. Send and Receive pass
' strings straight to the driver and record its status in SendStatus and ReceiveStatus, which
' callers check after each call. Results are raw driver status codes, with -1 for an open
' attempted while already open.
Option Strict Off
Option Explicit On

Friend Class ClsUsb
	
	''' <summary>
	''' Largest read requested by each Receive call: 65536 characters.
	''' </summary>
	Private Const FT_IN_BUFFER_SZ As Integer = &H10000
	Private Const FT_OUT_BUFFER_SZ As Integer = &H400
	
	Private FT_Result As FTD2XX.FT_RESULT_t
	Private FT_IoStatus As Integer
	
	''' <summary>
	''' Driver handle filled in by whichever open call succeeds and reused by every later call.
	''' </summary>
	Private myHandle As Integer
	Private myDeviceCount As Integer
	''' <summary>
	''' Set only by a successful open, and cleared by a failed open or by DeviceClose.
	''' </summary>
	Private myDeviceOpenFlag As Boolean
	Private mySendStatus As Integer
	Private myReceiveStatus As Integer
	Private myCbusDirection As Integer
	Private myCbusData As Integer
	
	''' <summary>
	''' Driver status of the most recent Send; nonzero means the write failed, and Comm returns it
	''' as the command result.
	''' </summary>
	Public ReadOnly Property SendStatus() As Integer
		Get
			SendStatus = mySendStatus
		End Get
	End Property
	Public ReadOnly Property ReceiveStatus() As Integer
		Get
			ReceiveStatus = myReceiveStatus
		End Get
	End Property
	
	Public Sub New()
		MyBase.New()
		
		myDeviceCount = 0
		myDeviceOpenFlag = False
		mySendStatus = 0
		myReceiveStatus = 0
	End Sub
	Public Function DeviceOpenByIndex(ByVal Index As Integer) As Integer

		' A second open is refused with -1, so the existing handle is not overwritten.
		If myDeviceOpenFlag Then
			FT_Result = -1
			Return CInt(FT_Result)
		End If

		FT_Result = FTD2XX.FT_OpenByIndex(Index, myHandle)

		If FT_Result = 0 Then
			myDeviceOpenFlag = True
		Else
			myDeviceOpenFlag = False
		End If
		DeviceOpenByIndex = FT_Result
	End Function
	Public Function DeviceOpenBySerialNumber(ByVal strSerialNo As String) As Integer
		
		If myDeviceOpenFlag Then
			FT_Result = -1
			Return CInt(FT_Result)
		End If

		FT_Result = FTD2XX.FT_OpenBySerialNumber(strSerialNo, UsbModule.EnumUSB_OPENTYPE.USB_OPEN_SERIALNO, myHandle)
		
		If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
			myDeviceOpenFlag = True
		Else
			myDeviceOpenFlag = False
		End If
		DeviceOpenBySerialNumber = FT_Result
		
	End Function
	Public Function DeviceOpenByDescription(ByVal strDescription As String) As Integer
		
		If myDeviceOpenFlag Then
			FT_Result = -1
			Return CInt(FT_Result)
		End If
		
		FT_Result = FTD2XX.FT_OpenByDescription(strDescription, UsbModule.EnumUSB_OPENTYPE.USB_OPEN_DESCRIPTION, myHandle)
		
		If FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
			myDeviceOpenFlag = True
		Else
			myDeviceOpenFlag = False
		End If
		DeviceOpenByDescription = FT_Result
	End Function
	''' <summary>
	''' The flag is cleared before FT_Close runs, so the object counts as closed whatever status the
	''' driver returns.
	''' </summary>
	Public Function DeviceClose() As Integer
		
		myDeviceOpenFlag = False
		
		DeviceClose = FTD2XX.FT_Close(myHandle)
		
	End Function
	''' <summary>
	''' The baud rate is set first. If that fails, the data characteristics are not attempted and
	''' the first failing status is returned.
	''' </summary>
	Public Function SetConfig(ByVal baud As UsbModule.EnumUSB_CONFIG_BAUDRATE, ByVal parity As UsbModule.EnumUSB_CONFIG_PARITY, ByVal databits As UsbModule.EnumUSB_CONFIG_DATA_BITS, ByVal stopbits As UsbModule.EnumUSB_CONFIG_STOP_BITS) As Integer
		
		If myDeviceOpenFlag Then
			FT_Result = FTD2XX.FT_SetBaudRate(myHandle, baud)
			If Not FT_Result = FTD2XX.FT_RESULT_t.FT_OK Then
				SetConfig = FT_Result
				Exit Function
			End If
			
			FT_Result = FTD2XX.FT_SetDataCharacteristics(myHandle, databits, stopbits, parity)
			
			SetConfig = FT_Result
		Else
			FT_Result = FTD2XX.FT_RESULT_t.FT_DEVICE_NOT_OPENED
			SetConfig = FT_Result
			Exit Function
		End If
	End Function
	Public Function SetTimeout(ByVal ReceiveTimeout As Integer, ByVal SendTimeout As Integer) As Integer
		
		If myDeviceOpenFlag Then
			FT_Result = FTD2XX.FT_SetTimeouts(myHandle, ReceiveTimeout, SendTimeout)
			SetTimeout = FT_Result
		Else
			FT_Result = FTD2XX.FT_RESULT_t.FT_DEVICE_NOT_OPENED
			SetTimeout = FT_Result
			Exit Function
		End If
		
	End Function
	Public Function Purge() As FTD2XX.FT_RESULT_t
		
		If myDeviceOpenFlag Then
			FT_Result = FTD2XX.FT_Purge(myHandle, 3)
		Else
			FT_Result = FTD2XX.FT_RESULT_t.FT_DEVICE_NOT_OPENED
		End If
		
		Purge = FT_Result
	End Function
	Public Function Send(ByVal strSendData As String) As Integer
		
		Dim BytesWritten As Integer
		Dim SendLength As Integer
		
		SendLength = Len(strSendData)
		
		FT_IoStatus = FTD2XX.FT_Write_String(myHandle, strSendData, SendLength, BytesWritten)
		mySendStatus = FT_IoStatus
		
		Send = BytesWritten
	End Function
	''' <summary>
	''' Fills strReceiveData with what one driver read returned and gives back the byte count; zero
	''' bytes yield an empty string.
	''' </summary>
	Public Function Receive(ByRef strReceiveData As String) As Integer
		
		Dim BytesReturned As Integer
		Dim ReceiveBuffer As String
		
		' The space-filled buffer is one character longer than the requested read length. Left
		' then trims it to the characters actually returned, so 12 bytes give the first 12
		' characters.
		ReceiveBuffer = Space(FT_IN_BUFFER_SZ + 1)
		FT_IoStatus = FTD2XX.FT_Read_String(myHandle, ReceiveBuffer, FT_IN_BUFFER_SZ, BytesReturned)
		
		If BytesReturned Then
			strReceiveData = Left(ReceiveBuffer, BytesReturned)
		Else
			strReceiveData = ""
		End If
		
		myReceiveStatus = FT_IoStatus
		
		Receive = BytesReturned
	End Function
End Class
