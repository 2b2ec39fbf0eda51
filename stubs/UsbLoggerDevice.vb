Imports System.Linq

''' <summary>
''' STAND-IN for the USB data logger (model VELRANEX-1 behind an FTDI chip described as COMM-01),
''' reached through the FTD2XX stand-in. Its memory is the text file that the environment variable
''' VALRAVIA_DEVICE names, one key=value a line (# starts a comment): the settings and readings,
''' then each log file as a file= line followed by its rec= lines. The file is read at each open and
''' written back when a command changed it. Requests and replies are the device's frames: STX,
''' the command or the status digit with its comma fields, ETX, the BCC and EOT.
''' </summary>
Module UsbLoggerDevice

    Public Const DESCRIPTION As String = "COMM-01"

    Private Const STATUS_OK As Integer = 0
    Private Const STATUS_FORMAT As Integer = 1
    Private Const STATUS_VALUE As Integer = 2
    Private Const STATUS_LOGGING As Integer = 4
    Private Const STATUS_UNKNOWN As Integer = 9

    ''' <summary>Commands that a logging device refuses with status 4.</summary>
    Private ReadOnly RefusedWhileLogging As String() = {"WCL", "WLG", "WLL", "WAS", "WFN", "ELF", "RLG"}

    Private memory As List(Of String)
    Private changed As Boolean
    Private request As String = ""
    Private reply As String = ""

    Public ReadOnly Property IsOpen As Boolean
        Get
            Return memory IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property IsConnected As Boolean
        Get
            Dim path = Environment.GetEnvironmentVariable("VALRAVIA_DEVICE")
            Return path <> "" AndAlso IO.File.Exists(path)
        End Get
    End Property

    Public Function Open() As Boolean
        If Not IsConnected Then Return False
        memory = New List(Of String)(IO.File.ReadAllLines(Environment.GetEnvironmentVariable("VALRAVIA_DEVICE")))
        changed = False
        Purge()
        Return True
    End Function

    Public Sub Close()
        memory = Nothing
        Purge()
    End Sub

    Public Sub Purge()
        request = ""
        reply = ""
    End Sub

    ''' <summary>Takes bytes from the host; each complete request frame is answered at once.</summary>
    Public Sub Write(ByVal data As String)
        If data = Chr(NAK) Then
            Purge()
            Exit Sub
        End If
        request &= data
        Dim stx = request.IndexOf(BCC_STX)
        Dim eot = request.IndexOf(BCC_EOT, Math.Max(stx, 0))
        If stx < 0 OrElse eot < 0 Then Exit Sub
        Dim frame = request.Substring(stx, eot - stx)
        request = request.Substring(eot + 1)
        Dim etx = frame.LastIndexOf(BCC_ETX)
        If etx < 0 OrElse frame.Substring(etx + 1) <> Bcc(frame.Substring(0, etx + 1)) Then
            Answer(STATUS_FORMAT)
        Else
            Execute(frame.Substring(1, etx - 1))
        End If
        If changed Then
            IO.File.WriteAllLines(Environment.GetEnvironmentVariable("VALRAVIA_DEVICE"), memory)
            changed = False
        End If
    End Sub

    ''' <summary>Hands over at most size characters of the pending reply.</summary>
    Public Function Read(ByVal size As Integer) As String
        Read = Left(reply, size)
        reply = Mid(reply, Read.Length + 1)
    End Function

    Private Sub Answer(ByVal status As Integer, ParamArray fields As String())
        Dim body = BCC_STX & status.ToString()
        For Each field In fields
            body &= "," & field
        Next
        body &= BCC_ETX
        reply &= body & Bcc(body) & BCC_EOT
    End Sub

    ''' <summary>
    ''' The BCC of a frame from STX to ETX: the low byte of the negated sum of the characters
    ''' between them, as two hex digits, for a frame of any length.
    ''' </summary>
    Private Function Bcc(ByVal frame As String) As String
        Dim sum As Integer
        For Each c In frame.Substring(1, frame.Length - 2)
            sum += Asc(c)
        Next
        Return Right("00" & Hex(-sum And &HFF), 2)
    End Function

    Private Sub Execute(ByVal command As String)
        Dim name = Left(command, 3)
        Dim args = Mid(command, 5).Split(","c)
        If Mid(command, 4, 1) <> ":" Then
            Answer(STATUS_UNKNOWN)
        ElseIf Value("logging") = "1" AndAlso Array.IndexOf(RefusedWhileLogging, name) >= 0 Then
            Answer(STATUS_LOGGING)
        Else
            Select Case name
                Case "RID"
                    Answer(STATUS_OK, {Value("version"), LogFiles.Count.ToString()}.Concat(Settings()).Concat({Value("model")}).ToArray())
                Case "RCL"
                    Answer(STATUS_OK, Now.AddSeconds(CDbl(Value("clock"))).ToString("yyyyMMddHHmmss"))
                Case "WCL"
                    Dim clock = Date.ParseExact(args(0), "yyyyMMddHHmmss", Nothing)
                    SetValue("clock", CLng(clock.Subtract(Now).TotalSeconds).ToString())
                    Answer(STATUS_OK)
                Case "RLF", "RLG"
                    Dim number As Integer
                    If Not Integer.TryParse(args(0), number) OrElse number < 1 OrElse number > LogFiles.Count Then
                        Answer(STATUS_VALUE)
                    ElseIf name = "RLF" Then
                        Dim file = LogFiles(number - 1)
                        Dim recs = file.Skip(1).Select(Function(r) Value(r)).ToList()
                        Dim fileSettings = Value(file(0)).Split(","c)
                        Dim first = If(recs.Count > 0, recs.First().Split(","c)(0), fileSettings(3))
                        Dim last = If(recs.Count > 0, recs.Last().Split(","c)(0), fileSettings(3))
                        Answer(STATUS_OK, {args(0), first, last, fileSettings(0), recs.Count.ToString()}.Concat(fileSettings.Skip(1)).Concat({Value("model")}).ToArray())
                    Else
                        Answer(STATUS_OK, LogFiles(number - 1).Skip(1).Select(Function(r) Value(r)).ToArray())
                    End If
                Case "ELF"
                    memory.RemoveAll(Function(l) KeyOf(l) = "file" OrElse KeyOf(l) = "rec")
                    changed = True
                    Answer(STATUS_OK)
                Case "WLG"
                    ' interval, timer, dateenable, start, endselect, end, time
                    Dim keys = {"interval", "timer", "dateenable", "start", "endselect", "end", "time"}
                    For i = 0 To keys.Length - 1
                        SetValue(keys(i), CLng(args(i)).ToString(If(keys(i) = "start" OrElse keys(i) = "end", "000000000000", "0")))
                    Next
                    Answer(STATUS_OK)
                Case "WLL", "WAS", "WFN"
                    SetValue(If(name = "WLL", "led", If(name = "WAS", "asc", "fan")), args(0))
                    Answer(STATUS_OK)
                Case "RMC"
                    Answer(STATUS_OK, Tenths("co").ToString(), CInt(Value("co2")).ToString("0000"))
                Case "WCC"
                    If args(0) <> "2" Then SetValue("co_correction", (CInt(args(1)) / 1000).ToString("0.000"))
                    If args(0) = "0" Then SetValue("co2_reference", CInt(args(2)).ToString())
                    If args(0) = "2" Then SetValue("co2_reference", CInt(args(1)).ToString())
                    Answer(STATUS_OK)
                Case "WCI"
                    SetValue("co_correction", "0.000")
                    Answer(STATUS_OK)
                Case "RMT", "RMH"
                    Answer(STATUS_OK, Tenths(If(name = "RMT", "temp", "humi")).ToString("0000;-000"))
                Case "WTC", "WHC"
                    SetValue(If(name = "WTC", "temp_coefs", "humi_coefs"), Mid(command, 5))
                    Answer(STATUS_OK)
                Case "TCI", "HCI"
                    memory.RemoveAll(Function(l) KeyOf(l) = If(name = "TCI", "temp_coefs", "humi_coefs"))
                    changed = True
                    Answer(STATUS_OK)
                Case "OCT", "OCH"
                    Answer(STATUS_OK)
                Case Else
                    Answer(STATUS_UNKNOWN)
            End Select
        End If
    End Sub

    ''' <summary>The logging settings as RID reports them, after the file count.</summary>
    Private Function Settings() As String()
        Return {"interval", "timer", "dateenable", "start", "endselect", "end", "time", "asc", "fan", "led"}.Select(Function(k) Value(k)).ToArray()
    End Function

    ''' <summary>Each log file: its file= line, then its rec= lines.</summary>
    Private Function LogFiles() As List(Of List(Of String))
        LogFiles = New List(Of List(Of String))
        For Each line In memory
            Select Case KeyOf(line)
                Case "file"
                    LogFiles.Add(New List(Of String) From {line})
                Case "rec"
                    If LogFiles.Count > 0 Then LogFiles.Last().Add(line)
            End Select
        Next
    End Function

    Private Function Tenths(ByVal key As String) As Integer
        Return CInt(Math.Round(Double.Parse(Value(key), Globalization.CultureInfo.InvariantCulture) * 10))
    End Function

    Private Function KeyOf(ByVal line As String) As String
        Dim eq = line.IndexOf("="c)
        If eq < 0 OrElse line.TrimStart().StartsWith("#") Then Return ""
        Return line.Substring(0, eq).Trim()
    End Function

    ''' <summary>The value of a key= line, or of the first line of that key.</summary>
    Private Function Value(ByVal keyOrLine As String) As String
        Dim line = If(keyOrLine.Contains("="), keyOrLine, memory.FirstOrDefault(Function(l) KeyOf(l) = keyOrLine))
        If line Is Nothing Then Return "0"
        Dim text = line.Substring(line.IndexOf("="c) + 1)
        If text.Contains("#") Then text = text.Substring(0, text.IndexOf("#"c))
        Return text.Trim()
    End Function

    Private Sub SetValue(ByVal key As String, ByVal text As String)
        Dim index = memory.FindIndex(Function(l) KeyOf(l) = key)
        If index < 0 Then
            memory.Add(key & "=" & text)
        Else
            memory(index) = key & "=" & text
        End If
        changed = True
    End Sub

End Module
