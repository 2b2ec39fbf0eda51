' Shows the application's message boxes, one MsgBox call per function, so captions and Japanese
' texts sit in one place. Each function sets a caption and a message, sometimes choosing or
' appending text from an integer argument, and returns the pressed button as a MsgBoxResult. The
' functions share no state and need no call order; what happens next depends entirely on how the
' caller branches on the returned value. Option Strict is off, so the style flags summed with +
' (an Integer) can be passed where MsgBox expects a MsgBoxStyle.
Option Strict Off
Option Explicit On

''' <summary>
''' Being a Module, its functions are shared and callable from anywhere in the project without
''' qualification.
''' </summary>
Module modDispMessage
	
	''' <summary>
	''' Information + OkOnly + DefaultButton1 adds 64 + 0 + 0 = 64, giving an information icon and
	''' one OK button. With OK as the only button, dismissing the box in any way returns
	''' MsgBoxResult.Ok. Most functions below with the same style behave the same way.
	''' </summary>
	Public Function DispMessage_Info_LogGetStop() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "VELRANEX-DSP"
		message = "取り込みを中止しました。"
		' Assigning to the function name sets the return value, so the caller receives exactly
		' what MsgBox returned.
		DispMessage_Info_LogGetStop = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Only tells the user that the CO correction is being clamped to its lower bound; no value is
	''' changed here. It differs from the MaxLimit version only in the bound named in the text.
	''' </summary>
	Public Function DispMessage_Info_CoAdjust_MinLimit() As MsgBoxResult
		Dim caption As String
		
		caption = "CO補正値範囲エラー"
		' Or gives the same flags as + here because OkOnly (0) and Information (64) share no bits;
		' the style is 64 either way.
		DispMessage_Info_CoAdjust_MinLimit = MsgBox("COの補正値が設定範囲外です。" & vbCrLf & _
		"補正値の最小値である-9.999として補正します。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, caption)
	End Function
	
	Public Function DispMessage_Info_CoAdjust_MaxLimit() As MsgBoxResult
		Dim caption As String
		
		caption = "CO補正値範囲エラー"
		DispMessage_Info_CoAdjust_MaxLimit = MsgBox("COの補正値が設定範囲外です。" & vbCrLf & _
		"補正値の最大値である9.999として補正します。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, caption)
	End Function
	
	''' <summary>
	''' Only informs the user that a default registry will be created; the function itself reads and
	''' writes no registry data.
	''' </summary>
	Public Function DispMessage_Registry_NewMake() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		message = "レジストリがありません。" & vbCrLf & vbCrLf & _
		"レジストリを既定値で新たに作成します。"
		caption = "レジストリ作成"
		DispMessage_Registry_NewMake = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' The text tells the user to check settings such as reference values after defaults were
	''' written. Like the other Finish dialogs, it only informs.
	''' </summary>
	Public Function DispMessage_Registry_NewMake_Finish() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		message = "レジストリを既定値で作成しました。" & vbCrLf & vbCrLf & _
		"この後、基準値などの設定を必ず確認して、必要であれば変更して下さい。"
		caption = "レジストリ作成完了"
		DispMessage_Registry_NewMake_Finish = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' The text says the existing registry does not suit this build and will be overwritten with
	''' defaults. Like NewMake, it only informs and touches no registry data.
	''' </summary>
	Public Function DispMessage_Registry_Update() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		message = "既存のレジストリはこのバージョンに適していません。" & vbCrLf & vbCrLf & _
		"レジストリを既定値で更新します。"
		caption = "レジストリ更新"
		DispMessage_Registry_Update = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Registry_Update_Finish() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		message = "レジストリを既定値で更新しました。" & vbCrLf & vbCrLf & _
		"この後、基準値などの設定を必ず確認して、必要であれば変更して下さい。"
		caption = "レジストリ更新完了"
		DispMessage_Registry_Update_Finish = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Finish_SetClock() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "時刻合わせ"
		message = "時刻を合わせました。"
		DispMessage_Finish_SetClock = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Finish_SetLogging() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "設定"
		message = "設定しました。"
		DispMessage_Finish_SetLogging = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Mode chooses one of three texts: 0 for LED off, 1 for LED on and 2 for LED auto-off after 10
	''' seconds. Any other value matches no Case, so an OK box showing only the caption and an empty
	''' prompt appears.
	''' </summary>
	Public Function DispMessage_Finish_SetLed(ByVal Mode As Integer) As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "ロギング時LED設定"
		' Gives the no-match case a defined empty prompt instead of an unassigned variable.
		message = ""
		Select Case Mode
			Case 0
				message = "ロギング時LEDを消灯にしました。"
				
			Case 1
				message = "ロギング時LEDを点灯にしました。"
				
			Case 2
				message = "ロギング時LEDを10秒自動消灯にしました。"
				
		End Select
		DispMessage_Finish_SetLed = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' result is passed ByRef but only read, never changed. 1 appends "OK" and 0 appends "NG"; any
	''' other value leaves the "設定結果：" label with no verdict. Example: result = 1 gives
	''' "温度補正係数を設定しました。" + CRLF + CRLF + "設定結果：OK" + CRLF.
	''' </summary>
	Public Function DispMessage_Finish_TempCoefsSet(ByRef result As Integer) As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "温度補正係数設定"
		' The label starts after one blank line.
		message = "温度補正係数を設定しました。" & vbCrLf & vbCrLf & "設定結果："
		Select Case result
			Case 0
				message = message & "NG" & vbCrLf
			Case 1
				message = message & "OK" & vbCrLf
		End Select
		DispMessage_Finish_TempCoefsSet = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Same 0 → NG, 1 → OK mapping as the temperature version; other values leave the result label
	''' empty.
	''' </summary>
	Public Function DispMessage_Finish_HumiCoefsSet(ByRef result As Integer) As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "湿度補正係数設定"
		message = "湿度補正係数を設定しました。" & vbCrLf & vbCrLf & "設定結果："
		Select Case result
			Case 0
				message = message & "NG" & vbCrLf
			Case 1
				message = message & "OK" & vbCrLf
		End Select
		DispMessage_Finish_HumiCoefsSet = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Finish_CalData_FileSave() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "ファイル保存"
		message = "校正データを保存しました。"
		DispMessage_Finish_CalData_FileSave = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Any non-zero Mode reports ON. For example, 1 and -1 both show the ON text, and only 0 shows
	''' OFF.
	''' </summary>
	Public Function DispMessage_Finish_SetAsc(ByVal Mode As Integer) As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "自動校正機能設定"
		If Mode = 0 Then
			message = "自動校正機能をOFFにしました。"
		Else
			message = "自動校正機能をONにしました。"
		End If
		DispMessage_Finish_SetAsc = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Uses the same zero versus non-zero split as SetAsc, here for the suction fan.
	''' </summary>
	Public Function DispMessage_Finish_SetFan(ByVal Mode As Integer) As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "吸引FAN設定"
		If Mode = 0 Then
			message = "吸引FANをOFFにしました。"
		Else
			message = "吸引FANをONにしました。"
		End If
		DispMessage_Finish_SetFan = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Finish_LogFileErase() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "ログファイル消去"
		message = "ログファイルを消去しました。"
		DispMessage_Finish_LogFileErase = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Finish_TempCoefsReset() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "温度補正係数"
		message = "温度補正係数の初期化が終了しました。"
		DispMessage_Finish_TempCoefsReset = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Finish_HumiCoefsReset() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "湿度補正係数"
		message = "湿度補正係数の初期化が終了しました。"
		DispMessage_Finish_HumiCoefsReset = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Maps result the same way as TempCoefsSet: 0 → NG, 1 → OK, anything else gives no verdict.
	''' result is read, not written.
	''' </summary>
	Public Function DispMessage_Finish_CoSpan_Init(ByRef result As Integer) As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "CO補正値初期化"
		message = "CO補正値を初期化しました。" & vbCrLf & vbCrLf & "設定結果："
		Select Case result
			Case 0
				message = message & "NG" & vbCrLf
			Case 1
				message = message & "OK" & vbCrLf
		End Select
		DispMessage_Finish_CoSpan_Init = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Reports the outcome of setting the reference gas concentration, using the same 0/1 → NG/OK
	''' mapping; other values give no verdict.
	''' </summary>
	Public Function DispMessage_Finish_Co2StdGasSet(ByRef result As Integer) As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "基準ガス濃度設定"
		message = "基準ガス濃度を設定しました。" & vbCrLf & vbCrLf & "設定結果："
		Select Case result
			Case 0
				message = message & "NG" & vbCrLf
			Case 1
				message = message & "OK" & vbCrLf
		End Select
		DispMessage_Finish_Co2StdGasSet = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Shares the "ファイル保存" caption with the calibration and log save dialogs; only the saved data
	''' kind in the text differs.
	''' </summary>
	Public Function DispMessage_Finish_AdjustData_FileSave() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "ファイル保存"
		message = "補正データを保存しました。"
		DispMessage_Finish_AdjustData_FileSave = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Finish_LogData_FileSave() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "ファイル保存"
		message = "ログデータを保存しました。"
		DispMessage_Finish_LogData_FileSave = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Finish_CSVFileSave() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "CSVファイル変換"
		message = "CSVファイルへの変換が終了しました。"
		DispMessage_Finish_CSVFileSave = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Plain information box; returns Ok once the user dismisses it.
	''' </summary>
	Public Function DispMessage_Stop_Sample() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "サンプリング"
		message = "サンプリングを停止しました。"
		DispMessage_Stop_Sample = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Question (32) + YesNo (4) + Critical (16) sums to 52. Since 32 + 16 = 48 is the Exclamation
	''' value, the box shows that icon. The function returns Yes or No, and Yes means agreeing to go
	''' back to the main screen without saving.
	''' </summary>
	Public Function DispMessage_Query_DataNotSave() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "データ未保存"
		message = "読み込んだデータをファイルに保存していません。" & vbCrLf & "データを保存せずにメイン画面に戻ってもよろしいですか？"
		DispMessage_Query_DataNotSave = MsgBox(message, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, caption)
		
	End Function
	
	''' <summary>
	''' Same style value 52 as DataNotSave; Yes confirms deleting the selected data file.
	''' </summary>
	Public Function DispMessage_Query_DataFileDelete() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "データファイル削除"
		message = "選択されているデータファイルを削除します。" & vbCrLf & "よろしいですか？"
		DispMessage_Query_DataFileDelete = MsgBox(message, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, caption)
		
	End Function
	
	''' <summary>
	''' Asks for confirmation before erasing all log files on the connected unit. It returns Yes or
	''' No and erases nothing itself.
	''' </summary>
	Public Function DispMessage_Query_LogFileErase() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "ログファイル消去"
		' The model name is passed as a format argument, giving "VELRANEX-1本体の…". Renaming the model
		' means editing every call that passes "VELRANEX-1".
		message = String.Format("{0}本体のログファイルを全て消去します。", "VELRANEX-1") & vbCrLf & "よろしいですか？"
		DispMessage_Query_LogFileErase = MsgBox(message, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, caption)
		
	End Function
	
	''' <summary>
	''' DefaultButton1 adds 0, so Yes, the first button, stays the default and pressing Enter agrees
	''' to abandon temperature calibration.
	''' </summary>
	Public Function DispMessage_Query_CalcTemp_Cancel() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "温度校正キャンセル"
		message = "温度校正を中止してメイン画面へ戻ります。" & vbCrLf & "よろしいですか？"
		DispMessage_Query_CalcTemp_Cancel = MsgBox(message, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Same 52 + 0 style and Yes default as the temperature cancel query, for humidity calibration.
	''' </summary>
	Public Function DispMessage_Query_CalcHumi_Cancel() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "湿度校正キャンセル"
		message = "湿度校正を中止してメイン画面へ戻ります。" & vbCrLf & "よろしいですか？"
		DispMessage_Query_CalcHumi_Cancel = MsgBox(message, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Same confirmation pattern for abandoning the CO/CO2 correction; Yes is the default button.
	''' </summary>
	Public Function DispMessage_Query_AdjustCoCo2_Cancel() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "CO/CO2補正キャンセル"
		message = "CO/CO2補正を中止してメイン画面へ戻ります。" & vbCrLf & "よろしいですか？"
		DispMessage_Query_AdjustCoCo2_Cancel = MsgBox(message, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Information + YesNo = 68: an information icon with Yes and No buttons. Yes asks to sample
	''' again although sampling has already finished.
	''' </summary>
	Public Function DispMessage_Query_ReSampling() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "再サンプリングの確認"
		message = "既にサンプリングが終了しています。" & vbCrLf & "再度、サンプリングを実施しますか？"
		DispMessage_Query_ReSampling = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.YesNo, caption)
		
	End Function
	
	Public Function DispMessage_Query_TempCoefsReset() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "温度補正係数初期化"
		message = "温度補正係数の初期化を行います。" & vbCrLf & vbCrLf & "よろしいですか？"
		DispMessage_Query_TempCoefsReset = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.YesNo, caption)
		
	End Function
	
	''' <summary>
	''' AbortRetryIgnore (2) + OkCancel (1) sums to 3, the YesNoCancel value, so the buttons are
	''' Yes, No and Cancel, matching the three lines of the text. Adding Critical (16) makes the
	''' style 19. The caller gets Yes (run initialisation), No (take samples anyway) or Cancel.
	''' </summary>
	Public Function DispMessage_Query_TempCoefsReset_NoExecute() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "温度補正係数初期化未実行"
		message = "温度補正係数の初期化を行っておりません。" & vbCrLf & "温度補正係数の初期化を実行しますか？" & vbCrLf & vbCrLf & "[はい]－－－温度補正係数の初期化を実行" & vbCrLf & "[いいえ]－－無視してサンプル取得を強行" & vbCrLf & "[ｷｬﾝｾﾙ] －－キャンセル"
		DispMessage_Query_TempCoefsReset_NoExecute = MsgBox(message, MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, caption)
		
	End Function
	
	Public Function DispMessage_Query_HumiCoefsReset() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "湿度補正係数初期化"
		message = "湿度補正係数の初期化を行います。" & vbCrLf & vbCrLf & "よろしいですか？"
		DispMessage_Query_HumiCoefsReset = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.YesNo, caption)
		
	End Function
	
	''' <summary>
	''' Builds its button set the same way, 2 + 1 + 16 = 19 (Yes, No, Cancel), for humidity
	''' coefficients; the return values mean the same as in the temperature version.
	''' </summary>
	Public Function DispMessage_Query_HumiCoefsReset_NoExecute() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "湿度補正係数初期化未実行"
		message = "湿度補正係数の初期化を行っておりません。" & vbCrLf & "湿度補正係数の初期化を実行しますか？" & vbCrLf & vbCrLf & "[はい]－－－湿度補正係数の初期化を実行" & vbCrLf & "[いいえ]－－無視してサンプル取得を強行" & vbCrLf & "[ｷｬﾝｾﾙ] －－キャンセル"
		DispMessage_Query_HumiCoefsReset_NoExecute = MsgBox(message, MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, caption)
		
	End Function
	
	''' <summary>
	''' Yes agrees to reset the measured values of all sampling points to the unsampled state. This
	''' function only asks and clears nothing itself.
	''' </summary>
	Public Function DispMessage_Query_NewSampling() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "新規サンプリング"
		message = "新規にサンプリングを行なうため、全てのサンプリングポイントの" & vbCrLf & "測定値を初期化し、未サンプリング状態にします。" & vbCrLf & vbCrLf & "よろしいですか？"
		DispMessage_Query_NewSampling = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.YesNo, caption)
		
	End Function
	
	''' <summary>
	''' Style 68 (information icon, Yes/No); Yes confirms quitting the application.
	''' </summary>
	Public Function DispMessage_Query_ApplicationExit() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "アプリケーションの終了"
		message = "アプリケーションを終了します。" & vbCrLf & "よろしいですか？"
		DispMessage_Query_ApplicationExit = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.YesNo, caption)
		
	End Function
	
	''' <summary>
	''' Style 52 like the other warnings. The text says this is a maker-side calibration function;
	''' Yes continues.
	''' </summary>
	Public Function DispMessage_Query_Calib() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "校正作業の確認"
		message = "これは製造元で校正作業を行うための機能です。" & vbCrLf & "作業を続けますか？"
		DispMessage_Query_Calib = MsgBox(message, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, caption)
		
	End Function
	
	''' <summary>
	''' Same style as the calibration query; Yes continues with correcting measured values against
	''' reference values.
	''' </summary>
	Public Function DispMessage_Query_Adjust() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "補正作業の確認"
		message = "これは基準値に対して測定値のズレを修正する機能です。" & vbCrLf & "作業を続けますか？"
		DispMessage_Query_Adjust = MsgBox(message, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, caption)
		
	End Function
	
	''' <summary>
	''' Information box telling the user the file save was cancelled; returns Ok.
	''' </summary>
	Public Function DispMessage_Cancel_FileSave() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "ファイル保存"
		message = "ファイル保存をキャンセルしました。"
		DispMessage_Cancel_FileSave = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Critical + OkOnly + DefaultButton1 = 16: an error icon and one OK button. The model name is
	''' inserted twice through two String.Format calls.
	''' </summary>
	Public Function DispMessage_Error_Info() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "対象外モデル接続エラー"
		message = String.Format("通信相手が{0}ではありません。", "VELRANEX-1") & vbCrLf & String.Format("{0}を接続して下さい。", "VELRANEX-1")
		DispMessage_Error_Info = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Error box asking the user to check the USB cable when no device is connected; returns Ok.
	''' </summary>
	Public Function DispMessage_Error_UsbDeviceNone() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "デバイス接続無し"
		message = String.Format("{0}が接続されていません。", "VELRANEX-1") & vbCrLf & "USBケーブルが接続されているか確認して下さい。"
		
		DispMessage_Error_UsbDeviceNone = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Shares the "設定不可" caption with the SetClock error; both refuse the action because logging is
	''' running.
	''' </summary>
	Public Function DispMessage_Error_SetLogging() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "設定不可"
		message = "ロギング中のため、設定できません。" & vbCrLf & "ロギング終了後に再度実行して下さい。"
		DispMessage_Error_SetLogging = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Only shows the message; it performs no date or time check itself. The text asks for a start
	''' time at least one minute ahead.
	''' </summary>
	Public Function DispMessage_Error_StartDateTime() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "開始日時設定エラー"
		message = "開始日時までに余裕がないか、開始日時を過ぎています。" & vbCrLf & "開始日時に1分以上の余裕を見て下さい。"
		DispMessage_Error_StartDateTime = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Refuses log erasure while logging is running; same style 16 as the other error boxes.
	''' </summary>
	Public Function DispMessage_Error_LogFileErase() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "消去不可"
		message = "ロギング中のため、消去できません。" & vbCrLf & "ロギング終了後に再度実行して下さい。"
		DispMessage_Error_LogFileErase = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Error_SetClock() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "設定不可"
		message = "ロギング中のため、時刻設定できません。" & vbCrLf & "ロギング終了後に再度実行して下さい。"
		DispMessage_Error_SetClock = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Error_GetLog() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "取得不可"
		message = "ロギング中のため、ログデータを取得できません。" & vbCrLf & "ロギング終了後に再度実行して下さい。"
		DispMessage_Error_GetLog = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' The text asks the user to check power and whether another application is using the device,
	''' then retry.
	''' </summary>
	Public Function DispMessage_Error_NoResponse() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "通信エラー"
		message = "応答がありませんでした。" & vbCrLf & String.Format("{0}の電源が入っているか、他のアプリケーションで", "VELRANEX-1") & vbCrLf & "使用中でないかを確認し、再度試して下さい。"
		DispMessage_Error_NoResponse = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Doubled quotes inside the literal produce single quote characters, so the text shows
	''' "データ受信待ち" in quotation marks.
	''' </summary>
	Public Function DispMessage_Error_CommTimeout() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "通信エラー"
		message = """データ受信待ち""をしていましたが、受信できませんでした。" & vbCrLf & "通信を中止します。"
		DispMessage_Error_CommTimeout = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Error_CommIo() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "通信エラー"
		message = "通信中にエラーが発生しました" & vbCrLf & "通信を中止します。"
		DispMessage_Error_CommIo = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' NotTargetFile, LogFile and LogData share this caption. The two file checks end with stopping
	''' the read, while LogData ends with stopping communication.
	''' </summary>
	Public Function DispMessage_Error_NotTargetFile() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "VELRANEX-DSP"
		message = "VELRANEX-DSPのファイルではありません。" & vbCrLf & "読み込みを中止します。"
		DispMessage_Error_NotTargetFile = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Error_LogFile() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "VELRANEX-DSP"
		message = "ファイルデータに無効な値が含まれています。" & vbCrLf & "読み込みを中止します。"
		DispMessage_Error_LogFile = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Error_LogData() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "VELRANEX-DSP"
		message = "データに無効な値が含まれています。" & vbCrLf & "通信を中止します。"
		DispMessage_Error_LogData = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Error_FileSave() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "ファイル保存"
		message = "ファイル保存中にエラーが発生しました。"
		DispMessage_Error_FileSave = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' String.Format fills {0}, {1} and {2} with 0.0F, 99.9F and "ppm", and {2} is used twice. The
	''' result starts "0ppm～99.9ppm", because 0.0F formats as "0". The range here is only text; no
	''' input is checked in this function.
	''' </summary>
	Public Function DispMessage_Error_Co_DataValue() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "データエラー"
		message = String.Format("{0}{2}～{1}{2}の範囲外の数値は入力出来ません。", 0.0F, 99.9F, "ppm")
		
		DispMessage_Error_Co_DataValue = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' The integers 0 and 10000 format as "0ppm～10000ppm"; default formatting adds no group
	''' separator.
	''' </summary>
	Public Function DispMessage_Error_Co2_DataValue() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "データエラー"
		message = String.Format("{0}{2}～{1}{2}の範囲外の数値は入力出来ません。", 0, 10000, "ppm")
		
		DispMessage_Error_Co2_DataValue = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Shown for non-numeric input; the text says only numbers are accepted.
	''' </summary>
	Public Function DispMessage_Error_Data() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "データエラー"
		message = "データに無効な値が含まれています。" & vbCrLf & "入力可能な値は数値のみです。"
		DispMessage_Error_Data = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' The two trailing line breaks leave blank lines under the sentence in the box.
	''' </summary>
	Public Function DispMessage_Error_MultiPoint_StdTemp_Setting() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "設定エラー(基準温度)"
		message = "基準温度が正順に設定されていません。" & vbCrLf & vbCrLf
		DispMessage_Error_MultiPoint_StdTemp_Setting = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Reports that temperature coefficients could not be saved and asks the user to check the
	''' unit.
	''' </summary>
	Public Function DispMessage_Error_TempCoefsSet() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "保存エラー"
		message = "温度補正係数を保存できませんでした。" & vbCrLf & "本体に問題が発生している可能性がありますので、" & vbCrLf & "確認して下さい。"
		DispMessage_Error_TempCoefsSet = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Same layout as the temperature version, including the trailing blank lines.
	''' </summary>
	Public Function DispMessage_Error_MultiPoint_StdHumi_Setting() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "設定エラー(基準湿度)"
		message = "基準湿度が正順に設定されていません。" & vbCrLf & vbCrLf
		DispMessage_Error_MultiPoint_StdHumi_Setting = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	Public Function DispMessage_Error_HumiCoefsSet() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "保存エラー"
		message = "湿度補正係数を保存できませんでした。" & vbCrLf & "本体に問題が発生している可能性がありますので、" & vbCrLf & "確認して下さい。"
		DispMessage_Error_HumiCoefsSet = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Error box reporting that some points have not been sampled yet; returns Ok.
	''' </summary>
	Public Function DispMessage_Error_NoSamplePoint() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "ポイントエラー"
		message = "サンプリングを行なっていないポイントがあります。"
		DispMessage_Error_NoSamplePoint = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Style 16 error box; the text says calibration will stop after a wrong password.
	''' </summary>
	Public Function DispMessage_Error_Password() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "パスワードエラー"
		message = "パスワードが間違っています。" & vbCrLf & "校正処理を中止します。"
		DispMessage_Error_Password = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
	''' <summary>
	''' Critical + YesNo + DefaultButton1 = 20: an error icon with Yes and No, and Yes as the
	''' default. Yes accepts using 1.0 as the CO correction value, because a measured CO of 0.0
	''' gives no value to compute from.
	''' </summary>
	Public Function DispMessage_Error_Co_AdjustValue() As MsgBoxResult
		Dim caption As String
		Dim message As String
		
		caption = "補正エラー"
		message = "COの測定値が0.0のため、補正値を計算できません。" & vbCrLf & "COの補正値を1.0として補正を行いますか？"
		DispMessage_Error_Co_AdjustValue = MsgBox(message, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, caption)
		
	End Function
	
End Module
