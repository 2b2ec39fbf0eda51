' Writes measurement logs as Shift-JIS comma-separated text and reads them back. Save_LogData
' writes a signature line, then key/value header and settings lines, a column heading, and one
' seven-field row per record. Get_LogData checks the signature, matches the first field of each
' later line against the same keys, and fills the shared LogFileInfo and MeasureData. Reading
' depends on the writer's order. The data-count line must come before the rows because it sizes
' MeasureData. The date-enable line must come before the start and end lines because it chooses
' how they are parsed.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Globalization
Imports System.Text.RegularExpressions

Module modLogDataFile

    Public Sub Save_LogData(ByVal FileName As String, ByRef LogFileInfo As LogFileInfo_t, ByRef LogData() As MeasureData_t)

        Dim sw As System.IO.StreamWriter
        Dim i As Integer

        ' Only the name, without its directory, is recorded, and Get_LogData ignores this line.
        Dim LogFileName As String = Path.GetFileName(FileName)

        ' Append is False, so an existing file is replaced. The encoding matches the one
        ' Get_LogData reads with.
        sw = My.Computer.FileSystem.OpenTextFileWriter(FileName, False, System.Text.Encoding.GetEncoding("Shift-JIS"))   '書き込む

        'シリアルNO記録
        sw.WriteLine(APP_NAME)

        '//----        ------- STARTヘッダー情報の書き出し ----------
        ''ヘッダー情報として「保存ファイル名」「測定場所」「記載者」「備考」の4つを書く
        sw.WriteLine(TITLE_SAVE_FILE_NAME & "," & LogFileName)
        sw.WriteLine(TITLE_MEASURE_LOCATION & "," & LogFileInfo.MeasureLocation)
        sw.WriteLine(TITLE_PERSON & "," & LogFileInfo.Person)

        sw.Write(TITLE_COMMENT)
        ' The line is the key followed by each element after a comma. An empty array writes the
        ' key alone, which reads back as an empty array. Comment must not be Nothing. An element
        ' that contains a comma reads back as two elements.
        For i = 1 To LogFileInfo.Comment.Length
            sw.Write("," & LogFileInfo.Comment(i - 1))
        Next
        sw.Write(vbCrLf)                        ' 改行コード追加

        sw.WriteLine(TITLE_START_DATETIME & "," & LogFileInfo.LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT))
        sw.WriteLine(TITLE_END_DATETIME & "," & LogFileInfo.LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT))
        sw.WriteLine(TITLE_LOG_INTERVAL & "," & LogFileInfo.LogFileData.LogInterval.ToString)


        sw.WriteLine(TITLE_LOG_DATA_COUNT & "," & CStr(LogFileInfo.LogFileData.LogDataCount))

        '       追加
        If LogFileInfo.LogFileData.LoggingTimerFlag = False Then
            ' Manual mode writes the timer keys with empty values, and the reader skips empty
            ' values for the start, end and time keys.
            sw.WriteLine(TITLE_SET_LOG_MODE & ",手動ロギング")
            sw.WriteLine(TITLE_SET_DATE_ENABLE & ",")
            sw.WriteLine(TITLE_SET_START_DATETIME & ",")
            sw.WriteLine(TITLE_SET_LOG_END_SELECT & ",")
            sw.WriteLine(TITLE_SET_END_DATETIME & ",")
            sw.WriteLine(TITLE_SET_END_TIME & ",")
        Else
            sw.WriteLine(TITLE_SET_LOG_MODE & ",タイマー自動ロギング")

            ' With dates enabled, start and end use the full date-time format; otherwise they use
            ' the time-only format.
            If LogFileInfo.LogFileData.Logging_DateEnable = True Then
                sw.WriteLine(TITLE_SET_DATE_ENABLE & ",有効")

                sw.WriteLine(TITLE_SET_START_DATETIME & "," & LogFileInfo.LogFileData.LoggingStartDateTime.ToString(LOGDATA_DATETIME_FORMAT))

                ' LoggingEndSelect 0 writes the end-date label and any other value writes the
                ' end-time label. Reading maps anything except the end-date label back to 1.
                If LogFileInfo.LogFileData.LoggingEndSelect = 0 Then
                    sw.WriteLine(TITLE_SET_LOG_END_SELECT & ",終了日時")
                Else
                    sw.WriteLine(TITLE_SET_LOG_END_SELECT & ",終了時間")
                End If

                sw.WriteLine(TITLE_SET_END_DATETIME & "," & LogFileInfo.LogFileData.LoggingEndDateTime.ToString(LOGDATA_DATETIME_FORMAT))
            Else
                sw.WriteLine(TITLE_SET_DATE_ENABLE & ",無効")
                sw.WriteLine(TITLE_SET_START_DATETIME & "," & LogFileInfo.LogFileData.LoggingStartDateTime.ToString(LOGDATA_DATETIME_TIMEONLY_FORMAT))

                If LogFileInfo.LogFileData.LoggingEndSelect = 0 Then
                    sw.WriteLine(TITLE_SET_LOG_END_SELECT & ",終了日時")
                Else
                    sw.WriteLine(TITLE_SET_LOG_END_SELECT & ",終了時間")
                End If

                sw.WriteLine(TITLE_SET_END_DATETIME & "," & LogFileInfo.LogFileData.LoggingEndDateTime.ToString(LOGDATA_DATETIME_TIMEONLY_FORMAT))
            End If

            ' The minutes carry a 分 suffix, which the reader removes by keeping only digits.
            sw.WriteLine(TITLE_SET_END_TIME & "," & LogFileInfo.LogFileData.LoggingTime.ToString & "分")
        End If

        '       追加
        If (LogFileInfo.LogFileData.AscMode = 0) Then
            sw.WriteLine(TITLE_SET_CO2_ASC & ",OFF")
        Else
            sw.WriteLine(TITLE_SET_CO2_ASC & ",ON")
        End If

        If (LogFileInfo.LogFileData.FanMode = 0) Then
            sw.WriteLine(TITLE_SET_FAN & ",OFF")
        Else
            sw.WriteLine(TITLE_SET_FAN & ",ON")
        End If

        Select Case LogFileInfo.LogFileData.LogLedMode
            Case 0
                sw.WriteLine(TITLE_SET_LED & ",消灯")
            Case 1
                sw.WriteLine(TITLE_SET_LED & ",点灯")
            Case 2
                sw.WriteLine(TITLE_SET_LED & ",10秒自動消灯")
            ' Any other LED value writes no LED line, so the reader keeps its previous mode.
            Case Else
        End Select

        sw.WriteLine(TITLE_LOG_DATA_ITEM)

        ' Rows are numbered from 1 and take LogDataCount entries of LogData starting at index 0,
        ' so LogData must hold at least that many.
        For i = 1 To CInt(LogFileInfo.LogFileData.LogDataCount)
            sw.WriteLine("{0},{1},{2},{3},{4},{5},{6}", i.ToString, _
                         LogData(i - 1).MeasureDateTime.ToString(LOGDATA_DATETIME_FORMAT), _
                         LogData(i - 1).Co.ToString(CO_FORMAT), _
                         LogData(i - 1).Co2.ToString(CO2_FORMAT), _
                         LogData(i - 1).Temp.ToString(TEMP_FORMAT), _
                         LogData(i - 1).Humi.ToString(HUMI_FORMAT), _
                         LogData(i - 1).PowerFail.ToString)

        Next

        sw.Flush()
        sw.Close()

    End Sub

    ''' <summary>
    ''' ログファイルリード
    ''' </summary>
    ''' <param name="FileName">ログファイル名</param>
    ''' <returns>0 正常 ,1 異常</returns>
    ''' <remarks></remarks>
    Public Function Get_LogData(ByVal FileName As String) As Integer

        Dim strReadBuff As String()

        Dim Buff As String()
        Dim Count As Integer
        Dim FF As Integer
        Dim LoadedDataCount As Integer
        Dim Cal As New CultureInfo("ja-JP")

        ' The result is 0 on success, -1 for a wrong signature, and 1 when any step throws. That
        ' includes an empty file, a missing value, or text that does not parse.
        Get_LogData = 0

        Try

            ' The value -1 marks that the data-count line has not been read yet. A data row that
            ' comes before that line indexes MeasureData at -1, throws, and the load returns 1.
            LoadedDataCount = -1

            '全てのテキストを一度に読み込む
            '要素数は行数
            strReadBuff = System.IO.File.ReadAllLines(FileName, Encoding.GetEncoding("Shift-JIS"))

            ' Double quotes are removed from every line before splitting, so quoted fields still
            ' compare equal to the keys.
            strReadBuff(0) = strReadBuff(0).Replace("""", "")
            ' Only this field is reset. Other fields keep their earlier values when their lines
            ' are missing from the file.
            LogFileInfo.LogFileData.LoggingTimerFlag = False


            Buff = strReadBuff(0).Split(CChar(","))

            ' A missing signature returns -1, not 1.
            If Buff(0) <> APP_NAME Then
                Get_LogData = -1
                Exit Function
            End If

            ' Reading starts at index 1 because element 0 holds the signature.
            For Count = 1 To UBound(strReadBuff)

                strReadBuff(Count) = strReadBuff(Count).Replace("""", "")

                Buff = strReadBuff(Count).Split(CChar(","))

                ' Every key line except 備考 needs a comma. Otherwise reading its value throws and
                ' the whole load returns 1.
                Select Case Buff(0)
                    Case TITLE_SAVE_FILE_NAME           'ファイル名

                    Case TITLE_MEASURE_LOCATION
                        ' The whole rest of the line after the key, commas in the value included.
                        LogFileInfo.MeasureLocation = strReadBuff(Count).Substring(Buff(0).Length + 1)

                    Case TITLE_PERSON
                        LogFileInfo.Person = strReadBuff(Count).Substring(Buff(0).Length + 1)

                    Case TITLE_COMMENT
                        ' A key with no values gives Buff.Length 1, and ReDim to -1 then makes an
                        ' empty array.
                        ReDim LogFileInfo.Comment(Buff.Length - 2)
                        For FF = 1 To Buff.Length - 1
                            LogFileInfo.Comment(FF - 1) = Buff(FF)
                        Next

                    Case TITLE_START_DATETIME
                        LogFileInfo.LogFileData.StartDateTime = DateTime.Parse(Buff(1), Cal, System.Globalization.DateTimeStyles.AssumeLocal)

                        ' The graph start is the start time rounded down to the hour, so 10:47:12
                        ' becomes 10:00:00 on the same day.
                        LogFileInfo.LogFileData.GraphStartDateTime = _
                            New DateTime(LogFileInfo.LogFileData.StartDateTime.Year, LogFileInfo.LogFileData.StartDateTime.Month, _
                            LogFileInfo.LogFileData.StartDateTime.Day, LogFileInfo.LogFileData.StartDateTime.Hour, 0, 0)

                    Case TITLE_END_DATETIME
                        LogFileInfo.LogFileData.EndDateTime = DateTime.Parse(Buff(1), Cal, System.Globalization.DateTimeStyles.AssumeLocal)

                    Case TITLE_LOG_INTERVAL
                        LogFileInfo.LogFileData.LogInterval = CInt(Buff(1))

                    Case TITLE_LOG_DATA_COUNT
                        LogFileInfo.LogFileData.LogDataCount = CLng(Buff(1))
                        LoadedDataCount = 0

                        '                        MeasureData のサイズ定義
                        ReDim MeasureData(CInt(LogFileInfo.LogFileData.LogDataCount - 1&))

                    Case TITLE_SET_LOG_MODE
                        ' Any text other than the manual label counts as timer mode.
                        If Buff(1) = "手動ロギング" Then
                            LogFileInfo.LogFileData.LoggingTimerFlag = False
                        Else
                            LogFileInfo.LogFileData.LoggingTimerFlag = True
                        End If

                    Case TITLE_SET_DATE_ENABLE
                        If Buff(1) = "有効" Then
                            LogFileInfo.LogFileData.Logging_DateEnable = True
                        Else
                            LogFileInfo.LogFileData.Logging_DateEnable = False
                        End If

                    Case TITLE_SET_START_DATETIME
                        ' An empty value leaves the earlier start time unchanged.
                        If Buff(1) = "" Then
                            Continue For
                        End If

                        If LogFileInfo.LogFileData.Logging_DateEnable = True Then
                            LogFileInfo.LogFileData.LoggingStartDateTime = DateTime.ParseExact(Buff(1), LOGDATA_DATETIME_FORMAT, Nothing)
                        Else
                            ' Without a date, the first 11 characters are skipped and the rest is
                            ' parsed as a time, so the value must be longer than 11 characters.
                            LogFileInfo.LogFileData.LoggingStartDateTime = DateTime.ParseExact(Buff(1).Substring(11), LOGDATA_TIME_FORMAT, Nothing)
                        End If

                    Case TITLE_SET_LOG_END_SELECT
                        If Buff(1) = "終了日時" Then
                            LogFileInfo.LogFileData.LoggingEndSelect = 0
                        Else
                            LogFileInfo.LogFileData.LoggingEndSelect = 1
                        End If

                    Case TITLE_SET_END_DATETIME
                        If Buff(1) = "" Then
                            Continue For
                        End If

                        If LogFileInfo.LogFileData.Logging_DateEnable = True Then
                            LogFileInfo.LogFileData.LoggingEndDateTime = DateTime.ParseExact(Buff(1), LOGDATA_DATETIME_FORMAT, Nothing)
                        Else
                            LogFileInfo.LogFileData.LoggingEndDateTime = DateTime.ParseExact(Buff(1).Substring(11), LOGDATA_TIME_FORMAT, Nothing)
                        End If

                    Case TITLE_SET_END_TIME
                        If Buff(1) = "" Then
                            Continue For
                        End If

                        ' Only digits are kept, so "30分" gives 30. A value with no digits throws
                        ' and the load returns 1.
                        LogFileInfo.LogFileData.LoggingTime = CInt(Regex.Replace(Buff(1), "[^0-9]", ""))

                    Case TITLE_SET_CO2_ASC
                        If (Buff(1) = "ON") Then
                            LogFileInfo.LogFileData.AscMode = 1
                        Else
                            LogFileInfo.LogFileData.AscMode = 0
                        End If

                    Case TITLE_SET_FAN
                        If (Buff(1) = "ON") Then
                            LogFileInfo.LogFileData.FanMode = 1
                        Else
                            LogFileInfo.LogFileData.FanMode = 0
                        End If

                    Case TITLE_SET_LED

                        ' Unrecognised text leaves LogLedMode unchanged.
                        Select Case Buff(1)
                            Case "消灯"
                                LogFileInfo.LogFileData.LogLedMode = 0
                            Case "点灯"
                                LogFileInfo.LogFileData.LogLedMode = 1
                            Case "10秒自動消灯"
                                LogFileInfo.LogFileData.LogLedMode = 2

                        End Select

                    Case Else
                        ' Only seven-field lines whose first field is not "No." are data. The row
                        ' number in the first field is ignored, and rows are stored in file order.
                        ' Other unmatched lines are skipped.
                        If Buff.Length = 7 Then

                            If Buff(0) <> "No." Then

                                ' This parse uses the current culture, while the header dates use
                                ' ja-JP.
                                MeasureData(LoadedDataCount).MeasureDateTime = Date.Parse(Buff(1))

                                MeasureData(LoadedDataCount).Co = CSng(Buff(2))                 'CO[ppm]
                                ' CO2 goes through Single first, so decimal text is accepted and
                                ' rounded to a whole number.
                                MeasureData(LoadedDataCount).Co2 = CInt(CSng(Buff(3)))          'CO2[ppm]
                                MeasureData(LoadedDataCount).Temp = CSng(Buff(4))               '温度[℃]
                                MeasureData(LoadedDataCount).Humi = CSng(Buff(5))               '湿度[%RH]
                                MeasureData(LoadedDataCount).PowerFail = CInt(Buff(6))          '停電

                                LoadedDataCount += 1

                            End If

                        End If

                End Select

            Next


        Catch ex As Exception
            ' The exception detail is discarded. MeasureData and LogFileInfo keep whatever was
            ' filled before the failure.
            Get_LogData = 1
        End Try

    End Function


End Module
