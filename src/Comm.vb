' Runs the command/response exchange with the measuring device over USB. Comm_DeviceCheck opens
' and configures the device, after which each Comm_ function sends one command through its Send_
' builder and waits in GetReceiveData for the reply. Every Send_ builder wraps a body such as
' "RID:" between BCC_STX and BCC_ETX. SendCommand then appends the computed check code and
' BCC_EOT, clears the module's receive buffers and writes the frame. GetReceiveData polls the Usb
' object and feeds chunks to CommReceive until a complete STX-to-EOT frame appears,
' CommTimeoutFlag is raised, or the user cancels; these share module-level buffers and flags, so
' exchanges must not overlap.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Module Comm
	
	''' <summary>
	''' Characters received since the last complete frame or send; CommReceive searches it for STX
	''' and EOT.
	''' </summary>
	Private ReceiveData As String
	''' <summary>
	''' Holds the last complete STX-to-EOT frame; GetReceiveData stops waiting as soon as it is
	''' non-empty.
	''' </summary>
	Private ReceiveBuff As String
	''' <summary>
	''' Every chunk received since the last SendCommand, kept whether or not it formed a frame.
	''' </summary>
	Private AllReceiveData As String
	
	Private myUsbDeviceCount As Integer
	
	Public CommPortErrFlag As Boolean
	Public CommErrorFlag As Boolean
	''' <summary>
	''' Cleared whenever the timeout timer is restarted; GetReceiveData stops waiting when it
	''' becomes True.
	''' </summary>
	Public CommTimeoutFlag As Boolean
	''' <summary>
	''' Reset at the start of each GetReceiveData; setting it True during the wait ends the exchange
	''' with COMM_RES_CANCEL.
	''' </summary>
	Public CommCancelFlag As Boolean
	
	'デバイスチェック
	Public Function Comm_DeviceCheck() As FTD2XX.FT_RESULT_t
		
		Dim retSts As FTD2XX.FT_RESULT_t
		
		' Three checks run in order, each showing a message and returning at the first failure. No
		' device at all returns FT_IO_ERROR, and a failed open by USB_DEVICE_NAME returns the
		' driver status. A failed 115200 baud, 8 data bit, no parity, 1 stop bit configuration
		' shows the no-response message instead.
		myUsbDeviceCount = UsbModule.Usb_GetDeviceCount()
		If myUsbDeviceCount = 0 Then
			Call modDispMessage.DispMessage_Error_UsbDeviceNone()
			retSts = FTD2XX.FT_RESULT_t.FT_IO_ERROR
			Comm_DeviceCheck = retSts
			Exit Function
		End If
		
		'デバイスオープン
		retSts = UsbModule.Usb_DeviceOpen(UsbModule.EnumUSB_OPENTYPE.USB_OPEN_DESCRIPTION, USB_DEVICE_NAME)
		If Not retSts = FTD2XX.FT_RESULT_t.FT_OK Then
			Call modDispMessage.DispMessage_Error_UsbDeviceNone()
			Comm_DeviceCheck = retSts
			Exit Function
		End If
		
		'デバイスコンフィグ(通信速度：115200　パリティビットなし)
		retSts = UsbModule.Usb_SetConfig(UsbModule.EnumUSB_CONFIG_BAUDRATE.BAUD_115200, UsbModule.EnumUSB_CONFIG_PARITY.PARITY_NONE, UsbModule.EnumUSB_CONFIG_DATA_BITS.DATA_8, UsbModule.EnumUSB_CONFIG_STOP_BITS.STOP_1)
		If Not retSts = FTD2XX.FT_RESULT_t.FT_OK Then
			Call modDispMessage.DispMessage_Error_NoResponse()
			Comm_DeviceCheck = retSts
			Exit Function
		End If
		Comm_DeviceCheck = retSts
	End Function
	'解析器情報取得
	Public Function Comm_RID(ByRef rdt As String) As EnumCOMM_RESPONSE
		
		' Every Comm_ function has this shape: a send failure is returned without waiting,
		' otherwise the reply frame is read into rdt using a timeout in milliseconds.
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(RID)
		retSts = Send_RID()
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_RID = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_RID = retSts
	End Function
	'実測値取得
	Public Function Comm_RLF(ByVal Index As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(RLF)
		retSts = Send_RLF(Index)
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_RLF = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_RLF = retSts
	End Function
	'全実測値取得
	Public Function Comm_ELF(ByRef rdt As String) As EnumCOMM_RESPONSE
		
		' Waits with COMM_LOG_ERASE_TIMEOUT rather than the general reply timeout.
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(ELF)
		retSts = Send_ELF()
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_ELF = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_LOG_ERASE_TIMEOUT)
		Comm_ELF = retSts
	End Function
	'ログ取得
	Public Function Comm_RLG(ByVal LogFileNo As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
		
		' Waits with COMM_LOG_DATA_RECEIVE_TIMEOUT. Because each received chunk restarts the
		' timer, that value limits the gap between chunks, not the whole transfer.
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(RLG)
		retSts = Send_RLG(LogFileNo)
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_RLG = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_LOG_DATA_RECEIVE_TIMEOUT)
		Comm_RLG = retSts
	End Function
	'計測装置クロック時間読出
	Public Function Comm_RCL(ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(RCL)
		retSts = Send_RCL()
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_RCL = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_RCL = retSts
	End Function
	'計測装置クロック時間設定
	Public Function Comm_WCL(ByRef rdt As String) As EnumCOMM_RESPONSE
		
		' Waits a fixed 10000 ms for the reply to the clock setting.
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(WCL)
		retSts = Send_WCL()
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_WCL = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, 10000)
		Comm_WCL = retSts
		
	End Function
	'計測条件設定
	Public Function Comm_WST(ByRef SetData As ClsSetData, ByRef rdt As String) As EnumCOMM_RESPONSE
		
		' SetData is only read, by Send_WST, to build the command body.
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(WST)
		retSts = Send_WST(SetData)
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_WST = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_WST = retSts
		
	End Function
	'ログ設定
	Public Function Comm_WLG(ByRef SetData As ClsSetData, ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(WLG)
		retSts = Send_WLG(SetData)
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_WLG = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_WLG = retSts
		
	End Function
	'校正定数必要設定
	Public Function Comm_OCT(ByVal mode As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(OCT)
		retSts = Send_OCT(mode)
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_OCT = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_OCT = retSts
	End Function
	'温度校正開始
	Public Function Comm_TCI(ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(TCI)
		retSts = Send_TCI()
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_TCI = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_TCI = retSts
	End Function
	'温度測定
	Public Function Comm_RMT(ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(RMT)
		retSts = Send_RMT()
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_RMT = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_RMT = retSts
	End Function
	'温度校正係数読出
	Public Function Comm_RTC(ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(RTC)
		retSts = Send_RTC()
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_RTC = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_RTC = retSts
	End Function
	'温度校正係数書込
	Public Function Comm_WTC(ByVal type As Integer, ByVal t_coefs() As TempCoefs_t, ByRef rdt As String) As EnumCOMM_RESPONSE
		
		' t_coefs is passed unchanged to Send_WTC, which reads elements 1 to 5.
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(WTC)
		retSts = Send_WTC(type, t_coefs)
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_WTC = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_WTC = retSts
	End Function
	'湿度校正必要設定
	Public Function Comm_OCH(ByVal mode As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(OCH)
		retSts = Send_OCH(mode)
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_OCH = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_OCH = retSts
	End Function
	'湿度校正開始
	Public Function Comm_HCI(ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(HCI)
		retSts = Send_HCI()
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_HCI = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_HCI = retSts
	End Function
	'湿度測定
	Public Function Comm_RMH(ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(RMH)
		retSts = Send_RMH()
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_RMH = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_RMH = retSts
	End Function
	'湿度校正係数読出
	Public Function Comm_RHC(ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(RHC)
		retSts = Send_RHC()
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_RHC = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_RHC = retSts
	End Function
	'湿度校正係数書込
	Public Function Comm_WHC(ByVal type As Integer, ByVal h_coefs() As HumiCoefs_t, ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(WHC)
		retSts = Send_WHC(type, h_coefs)
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_WHC = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_WHC = retSts
	End Function
	'CO2校正モード設定
	Public Function Comm_RMC(ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(RMC)
		retSts = Send_RMC()
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_RMC = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_RMC = retSts
	End Function
	'測定開始
	Public Function Comm_WLL(ByVal mode As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(WLL)
		retSts = Send_WLL(mode)
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_WLL = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_WLL = retSts
	End Function
	'AC校正実施
	Public Function Comm_WAS(ByVal mode As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
		
		' mode is sent as plain decimal text after the command name, as in Comm_WLL and Comm_WFN.
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(WAS)
		retSts = Send_WAS(mode)
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_WAS = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_WAS = retSts
	End Function
	'工場処理実施
	Public Function Comm_WFN(ByVal mode As Integer, ByRef rdt As String) As EnumCOMM_RESPONSE
		
		Dim retSts As EnumCOMM_RESPONSE
		
		'コマンド送信(WFN)
		retSts = Send_WFN(mode)
		'ステータス判定
		If Not retSts = EnumCOMM_RESPONSE.COMM_RES_OK Then
			Comm_WFN = retSts
			Exit Function
		End If
		
		'データの受信
		retSts = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
		Comm_WFN = retSts
	End Function
	'解析器情報読出要求
	Public Function Send_RID() As EnumCOMM_RESPONSE
		
		Dim Temp As String
		Dim strSendData As String
		
		' The body becomes BCC_STX & "RID:" & BCC_ETX here; SendCommand adds the check code and
		' BCC_EOT.
		Temp = "RID:"
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_RID = SendCommand(strSendData)
	End Function
	'計測装置登録実測値読出要求
	Public Function Send_RLF(ByVal No As Integer) As Integer
		
		Dim Temp As String
		Dim strSendData As String

		Temp = "RLF:"

		' The index is zero-padded to at least three digits: 7 becomes "RLF:007", while 1234 stays
		' four digits.
		Temp = Temp & No.ToString("000")
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_RLF = SendCommand(strSendData)
	End Function
	'全実測値読出要求
	Public Function Send_ELF() As Integer
		
		Dim Temp As String
		Dim strSendData As String

		Temp = "ELF:"
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_ELF = SendCommand(strSendData)
	End Function
	'登録ログ読出要求
	Public Function Send_RLG(ByVal No As Integer) As Integer
		
		Dim Temp As String
		Dim strSendData As String

		Temp = "RLG:"
		' The log number uses the same three-digit minimum padding as Send_RLF.
		Temp = Temp & No.ToString("000")
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_RLG = SendCommand(strSendData)
	End Function
	'最古番号読出要求
	Public Function Send_ROC() As Integer
		
		Dim Temp As String
		Dim strSendData As String

		Temp = "ROC:"
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_ROC = SendCommand(strSendData)
	End Function
	'計測装置クロック時間読出要求
	Public Function Send_RCL() As Integer
		
		Dim Temp As String
		Dim strSendData As String

		Temp = "RCL:"
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_RCL = SendCommand(strSendData)
	End Function
	'計測装置クロック時間設定
	Public Function Send_WCL() As Integer
		
		Dim Temp As String
		Dim strSendData As String

		Temp = "WCL:"
		' Local time in 14 digits, four-digit year through seconds on a 24-hour clock, taken when
		' the command is built.
		Temp = Temp & Now.ToString("yyyyMMddHHmmss")
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_WCL = SendCommand(strSendData)
	End Function
	'ログ設定要求
	Public Function Send_WLG(ByRef SetData As ClsSetData) As EnumCOMM_RESPONSE
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = "WLG:"
		' The fields after "WLG:" are, in order: interval (four digits, e.g. 60 becomes "0060"),
		' timer flag, date flag, start time, end selection, end time and data count. With the
		' timer off, fixed placeholder times and a count of 0001 keep the same seven fields.
		Temp = Temp & SetData.LogInterval.ToString("0000")

		'計測タイマー:使用
		If SetData.LoggingTimerFlag Then
			Temp = Temp & ",1"

			'日付包括を使用する場合
			If SetData.LoggingDateEnableFlag = True Then
				Temp = Temp & ",1"
			Else
				Temp = Temp & ",0"
			End If

			'計測開始年月日・時刻、計測終了年月日・時刻、測定データ数
			Temp = Temp & String.Format(",{0}", SetData.LoggingStartTime.ToString("yyMMddHHmmss"))
			Temp = Temp & String.Format(",{0},{1},{2}", SetData.LoggingEndSelect.ToString(), SetData.LoggingEndTime.ToString("yyMMddHHmmss"), SetData.LoggingTime.ToString("0000"))
		Else
			'計測タイマー:未使用
			Temp = Temp & ",0,0,000101000000,0,000101000000,0001"
		End If
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_WLG = SendCommand(strSendData)
	End Function
	'環境温湿度計設定要求
	Public Function Send_WST(ByRef SetData As ClsSetData) As EnumCOMM_RESPONSE
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = "WST:"
		' Same layout as Send_WLG minus the date flag, so six fields; the timer-off branch sends
		' placeholders for the same six.
		Temp = Temp & SetData.LogInterval.ToString("0000")

		'計測タイマー:使用
		If SetData.LoggingTimerFlag Then
			Temp = Temp & ",1"

			'計測開始年月日・時刻、計測終了年月日・時刻、測定データ数
			Temp = Temp & String.Format(",{0}", SetData.LoggingStartTime.ToString("yyMMddHHmmss"))
			Temp = Temp & String.Format(",{0},{1},{2}", SetData.LoggingEndSelect.ToString(), SetData.LoggingEndTime.ToString("yyMMddHHmmss"), SetData.LoggingTime.ToString("0000"))
		Else
			Temp = Temp & ",0,000101000000,0,000101000000,0001"
		End If
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_WST = SendCommand(strSendData)
	End Function
	'校正定数必要設定要求
	Public Function Send_OCT(ByVal mode As Integer) As Integer
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = String.Format("OCT:{0}", mode.ToString)
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_OCT = SendCommand(strSendData)
	End Function
	'温度校正開始要求
	Public Function Send_TCI() As Integer
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = "TCI:"
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_TCI = SendCommand(strSendData)
	End Function
	'温度測定要求
	Public Function Send_RMT() As Integer
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = "RMT:"
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_RMT = SendCommand(strSendData)
	End Function
	'温度校正係数読出要求
	Public Function Send_RTC() As Integer
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = "RTC:"
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_RTC = SendCommand(strSendData)
	End Function
	'温度校正係数書込要求
	Public Function Send_WTC(ByVal type As Integer, ByVal t_coefs() As TempCoefs_t) As Integer
		
		Dim Temp As String
		Dim strSendData As String
		Dim setTemp As Integer
		Dim count As Integer
		
		Temp = "WTC:"
		Temp = Temp & type.ToString
		
		For count = 1 To 5
			' Temperature is scaled by 10 and rounded by CInt, so 25.3 is sent as "0253"; a and b
			' go through GetHexString. Only elements 1 to 5 are sent, so the array needs an upper
			' bound of at least 5.
			setTemp = CInt(t_coefs(count).Temp * 10.0!)
			Temp = Temp & "," & setTemp.ToString("0000")
			Temp = Temp & "," & GetHexString(t_coefs(count).a)
			Temp = Temp & "," & GetHexString(t_coefs(count).b)
		Next 
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_WTC = SendCommand(strSendData)
	End Function
	'湿度校正必要設定要求
	Public Function Send_OCH(ByVal mode As Integer) As Integer
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = String.Format("OCH:{0}", mode.ToString)
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_OCH = SendCommand(strSendData)
	End Function
	'湿度校正開始要求
	Public Function Send_HCI() As Integer
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = "HCI:"
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_HCI = SendCommand(strSendData)
	End Function
	'湿度測定要求
	Public Function Send_RMH() As Integer
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = "RMH:"
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_RMH = SendCommand(strSendData)
	End Function
	'湿度校正係数読出要求
	Public Function Send_RHC() As Integer
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = "RHC:"
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_RHC = SendCommand(strSendData)
	End Function
	'湿度校正係数書込要求
	Public Function Send_WHC(ByVal type As Integer, ByVal h_coefs() As HumiCoefs_t) As Integer
		
		Dim Temp As String
		Dim strSendData As String
		Dim setHumi As Integer
		Dim count As Integer
		
		Temp = "WHC:"
		Temp = Temp & type.ToString
		
		For count = 1 To 5
			' Same encoding as Send_WTC, applied to humidity: 45.5 becomes 455 and is sent as
			' "0455".
			setHumi = CInt(h_coefs(count).Humi * 10.0!)
			Temp = Temp & "," & setHumi.ToString("0000")
			Temp = Temp & "," & GetHexString(h_coefs(count).a)
			Temp = Temp & "," & GetHexString(h_coefs(count).b)
		Next 
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_WHC = SendCommand(strSendData)
	End Function
	'CO2校正モード設定要求
	Public Function Send_RMC() As Integer
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = "RMC:"
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_RMC = SendCommand(strSendData)

	End Function
	'CO2校正用定数読出要求
	Public Function Send_RCC() As Integer

		Dim Temp As String
		Dim strSendData As String

		Temp = "RCC:"

		strSendData = BCC_STX & Temp & BCC_ETX
		Send_RCC = SendCommand(strSendData)

	End Function
	'CO2校正用定数設定要求
	Public Function Send_WCC(ByVal mode As Integer, ByVal AdjCo As Single, ByVal AdjStdCo2 As Integer) As Integer

		Dim Temp As String
		Dim setAdjCo As Integer
		Dim strSendData As String

		Temp = ""

		' The coefficient is scaled by 1000 and rounded, e.g. 1.234 becomes 1234. The format pads
		' positives to five digits and negatives to a minus plus four digits, so 1234 gives
		' "01234" and -500 gives "-0500".
		setAdjCo = CInt(AdjCo * 1000.0!)

		' Mode 0 sends both the coefficient and the standard value, mode 1 only the coefficient,
		' and mode 2 only the four-digit standard value. Any other mode leaves Temp empty, so the
		' frame has no body.
		Select Case mode
			Case 0
				Temp = String.Format("WCC:0,{0:00000;-0000},{1:0000}", setAdjCo, AdjStdCo2)
			Case 1
				Temp = String.Format("WCC:1,{0:00000;-0000}", setAdjCo)
			Case 2
				Temp = String.Format("WCC:2,{0:0000}", AdjStdCo2)
		End Select

		strSendData = BCC_STX & Temp & BCC_ETX
		Send_WCC = SendCommand(strSendData)

	End Function
	'CO2標準ガス充填要求
	Public Function Send_WCI() As Integer

		Dim Temp As String
		Dim strSendData As String

		Temp = "WCI:"

		strSendData = BCC_STX & Temp & BCC_ETX
		Send_WCI = SendCommand(strSendData)

	End Function
	'測定開始要求
	Public Function Send_WLL(ByVal mode As Integer) As EnumCOMM_RESPONSE
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = "WLL:"
		' The mode is appended without padding, so 1 gives "WLL:1".
		Temp = Temp & mode.ToString
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_WLL = SendCommand(strSendData)
	End Function
	'AC校正必要設定要求
	Public Function Send_WAS(ByVal mode As Integer) As EnumCOMM_RESPONSE
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = "WAS:"
		Temp = Temp & mode.ToString
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_WAS = SendCommand(strSendData)
	End Function
	'工場処理実施要求
	Public Function Send_WFN(ByVal mode As Integer) As EnumCOMM_RESPONSE
		
		Dim Temp As String
		Dim strSendData As String
		
		Temp = "WFN:"
		Temp = Temp & mode.ToString
		
		strSendData = BCC_STX & Temp & BCC_ETX
		Send_WFN = SendCommand(strSendData)
	End Function
	''' <summary>
	''' Clearing all three receive buffers first means any reply seen afterwards belongs to this
	''' command. cmd is ByRef, so the caller's string also ends up with UsbModule.CalcBcc's check
	''' code and BCC_EOT appended. Returns the Usb object's send status, which callers compare with
	''' COMM_RES_OK.
	''' </summary>
	Private Function SendCommand(ByRef cmd As String) As Integer
		
		Dim Bcc_Value As String
		
		AllReceiveData = ""
		ReceiveData = ""
		ReceiveBuff = ""
		
		'===付加コード計算===
		Bcc_Value = UsbModule.CalcBcc(cmd)
		
		'コマンド作成(ＢＣＣ部追加)
		cmd = cmd & Bcc_Value & BCC_EOT
		
		'コマンド送信
		Usb.Send(cmd)
		
		SendCommand = Usb.SendStatus
	End Function
	''' <summary>
	''' Hands out and clears the partial, not-yet-framed data; a frame already moved into
	''' ReceiveBuff is not included.
	''' </summary>
	Public Sub ReceiveString(ByRef ReceiveDt As String)
		
		ReceiveDt = ReceiveData
		ReceiveData = ""
	End Sub
	
	''' <summary>
	''' tm is an inactivity limit in milliseconds: each received chunk restarts the timer, so a
	''' reply that keeps arriving keeps the wait alive. DoEvents lets form events run during the
	''' loop, which is how the cancel and timeout flags can change. After the loop, cancel wins over
	''' timeout, and timeout wins over a received frame.
	''' </summary>
	Public Function GetReceiveData(ByRef rdt As String, ByRef tm As Integer) As Integer
		
		Dim flg As Integer
		Dim retSts As EnumCOMM_RESPONSE
		
		CommCancelFlag = False
		
		Call StartCommTimeoutTimer(tm)
		
		Do 
			System.Windows.Forms.Application.DoEvents()
			
			Dim Temp As String
			Temp = ""
			flg = Usb.Receive(Temp)
			
			' A nonzero receive status ends the wait. If a cancel was already requested it is
			' reported as a cancel; otherwise rdt is emptied and COMM_RES_ERROR_NOTACCEPT is
			' returned.
			If Usb.ReceiveStatus Then
				
				'キャンセルボタンが押されたとみなす
				If CommCancelFlag Then Exit Do
				'受信が失敗した場合。
				rdt = ""
				retSts = EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
				GetReceiveData = retSts
				Exit Function
			End If
			
			' flg is the byte count, and any nonzero count is treated as True.
			If flg Then
				Call CommReceive(Temp)
				'受信しているならタイムアウトを更新
				Call StartCommTimeoutTimer(tm)
			End If
			
			'コマンドを受信したか?
			If ReceiveBuff <> "" Then Exit Do 
			'受信がタイムアウトしたか
			If CommTimeoutFlag = True Then Exit Do 
			'受信がキャンセルされたか
			If CommCancelFlag = True Then Exit Do 
		Loop 
		
		'タイムアウトの停止
		Call StopCommTimeoutTimer()
		
		'キャンセルされた?
		If CommCancelFlag = True Then
			
			'受信がキャンセルされたとみなす
			rdt = ""
			retSts = EnumCOMM_RESPONSE.COMM_RES_CANCEL
		Else
			
			'タイムアウトしたか?
			If CommTimeoutFlag = True Then
				
				'受信がタイムアウトしたとみなす
				rdt = ""
				retSts = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
			Else
				
				'正しくコマンドを受信した。
				rdt = ReceiveBuff
				retSts = EnumCOMM_RESPONSE.COMM_RES_OK
			End If
			
			' Cleared only on the timeout and success paths; after a cancel it stays until the
			' next SendCommand clears it.
			ReceiveBuff = ""
		End If
		
		GetReceiveData = retSts
	End Function
	
	''' <summary>
	''' Looks for the first BCC_STX and the first BCC_EOT in the accumulated text; InStr is 1-based
	''' and returns 0 when absent. A frame is taken only when both exist and STX comes first. For
	''' example, sp = 3 and ep = 42 copies 40 characters from position 3 and clears ReceiveData,
	''' including anything after EOT. If the first EOT precedes the first STX, nothing is extracted
	''' and text keeps accumulating.
	''' </summary>
	Public Sub CommReceive(ByRef rdt As String)
		
		Dim sp As Integer
		Dim ep As Integer
		
		AllReceiveData = AllReceiveData & rdt
		ReceiveData = ReceiveData & rdt
		sp = InStr(ReceiveData, BCC_STX)
		ep = InStr(ReceiveData, BCC_EOT)
		
		If sp <> 0 And ep <> 0 And (sp < ep) Then
			ReceiveBuff = Mid(ReceiveData, sp, ep - sp + 1)
			ReceiveData = ""
			
			' Integer division by 35 turns the character count into a whole count, so 70 or 104
			' characters both give 2.
			modData.LogDataGetCount = Len(ReceiveBuff) \ 35
		Else
			modData.LogDataGetCount = Len(ReceiveData) \ 35
		End If
	End Sub
	
	''' <summary>
	''' Disabling the timer before setting Interval and re-enabling it restarts the countdown. tm is
	''' in milliseconds and must be positive for a WinForms Timer. The timeout flag is cleared here
	''' too, so a restart also forgets an earlier timeout.
	''' </summary>
	Private Sub StartCommTimeoutTimer(ByRef tm As Integer)
		
		Dim timer As Timer = FrmMain.TmrCommTimeout
		
		timer.Enabled = False
		CommTimeoutFlag = False
		
		timer.Interval = tm
		timer.Enabled = True
	End Sub
	
	''' <summary>
	''' Only disables the timer; CommTimeoutFlag keeps its value, so GetReceiveData can still read
	''' it afterwards.
	''' </summary>
	Private Sub StopCommTimeoutTimer()
		
		Dim timer As Timer = FrmMain.TmrCommTimeout
		
		timer.Enabled = False
	End Sub
	
End Module
