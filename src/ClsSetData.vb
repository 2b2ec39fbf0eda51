''' <summary>
''' Holds calibration reference points, gas standards, logging schedule, device modes and graph
''' ranges as public fields. The constructor fills every field with a starting value, and callers
''' read or overwrite the fields directly, with no checks.
''' </summary>
Class ClsSetData
    Public AdjustDate As String

    Public Person As String

    Public Temp_LineType As Integer

    Public Temp_SampleTime As Integer

    ''' <summary>
    ''' Indices 0 to 6 exist, but the constructor only fills 1 to 6, so index 0 keeps its default of
    ''' zero.
    ''' </summary>
    Public StdTemp(6) As Single


    Public Humi_LineType As Integer

    Public Humi_SampleTime As Integer

    Public StdHumi(6) As Single

    Public CoStdGas As Single

    Public Co2StdGas As Integer


    Public LogInterval As Integer

    Public LoggingTimerFlag As Boolean

    Public LoggingDateEnableFlag As Boolean

    Public LoggingStartTime As System.DateTime

    Public LoggingEndTime As System.DateTime

    Public LoggingTime As Integer

    Public LoggingEndSelect As Integer

    Public AscMode As Integer

    Public FanMode As Integer

    Public LedMode As Integer

    Public Graph_CoRange As Integer


    Public Graph_Co2Range As Integer

    Public Sub New()
        ' The Date from Today is converted implicitly to text, so its format follows the current
        ' culture.
        Me.AdjustDate = Today
        Me.Person = ""

        Me.Temp_LineType = 1
        Me.Temp_SampleTime = 10
        For i = 1 To 6
            Me.StdTemp(i) = 0
        Next
        ' After the loop zeroes all six points, the first two become 0 and 50.
        Me.StdTemp(1) = 0
        Me.StdTemp(2) = 50

        Me.Humi_LineType = 1
        Me.Humi_SampleTime = 10
        For i = 1 To 6
            Me.StdHumi(i) = 0
        Next
        Me.StdHumi(1) = 0
        Me.StdHumi(2) = 60

        Me.CoStdGas = 10.0
        Me.Co2StdGas = 400

        Me.LogInterval = 1
        Me.LoggingTimerFlag = False
        ' Rebuilding from Now's parts drops the fraction of a second, so start and end begin equal
        ' to the second.
        Me.LoggingStartTime = New DateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
        Me.LoggingEndTime = New DateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
        Me.LoggingTime = 1
        Me.LoggingEndSelect = 0

        Me.AscMode = 0
        Me.FanMode = 0
        Me.LedMode = 1
        Me.Graph_Co2Range = 2
        Me.Graph_CoRange = 2
    End Sub
End Class
