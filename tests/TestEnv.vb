Imports System.Reflection

''' <summary>
''' Test helpers: a home and working folder of the tests' own, and the answering of the program's
''' message boxes and modal windows while a step runs.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Friend Module TestEnv

    ''' <summary>
    ''' Under Mono the registry lives in $HOME/.mono/registry, and the data folder lands in the
    ''' working folder, which is set to HOME here. tests/run gives HOME a fresh temporary folder;
    ''' any other HOME is refused, so the tests never touch the registry of whoever runs them.
    ''' </summary>
    Public Sub Init()
        Dim home = Environment.GetEnvironmentVariable("HOME")
        If home Is Nothing OrElse Not home.StartsWith(IO.Path.GetTempPath()) Then
            Throw New InvalidOperationException("run the tests through tests/run")
        End If
        IO.Directory.SetCurrentDirectory(home)
    End Sub

    ''' <summary>
    ''' Removes every saved setting and the data folder of the program, and its settings in memory,
    ''' as a new start of the program finds them.
    ''' </summary>
    Public Sub FreshStart()
        Init()
        SetData = New ClsSetData
        If GetAllSettings("VALRAVIA", "SYSTEM") IsNot Nothing Then DeleteSetting("VALRAVIA")
        If IO.Directory.Exists("C:\VALRAVIA\Data") Then IO.Directory.Delete("C:\VALRAVIA\Data", True)
    End Sub

    ''' <summary>
    ''' Connects the USB logger stand-in to a fresh copy of stubs/device.txt, changed by the given
    ''' key=value lines, and returns the path of that memory file.
    ''' </summary>
    Public Function ConnectDevice(ParamArray changes As String()) As String
        Init()
        Dim lines = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "device.txt")).ToList()
        For Each change In changes
            Dim key = change.Split("="c)(0) & "="
            lines(lines.FindIndex(Function(l) l.StartsWith(key))) = change
        Next
        Dim path = IO.Path.GetFullPath("device.txt")
        IO.File.WriteAllLines(path, lines)
        Environment.SetEnvironmentVariable("VALRAVIA_DEVICE", path)
        Return path
    End Function

    ''' <summary>The value of a key in the device memory file.</summary>
    Public Function DeviceValue(key As String) As String
        Dim line = IO.File.ReadAllLines(Environment.GetEnvironmentVariable("VALRAVIA_DEVICE")).FirstOrDefault(Function(l) l.StartsWith(key & "="))
        If line Is Nothing Then Return Nothing
        Return line.Substring(key.Length + 1).Split("#"c)(0).Trim()
    End Function

    ''' <summary>
    ''' Runs an action with the device pulled out once the program has opened it: at the first
    ''' message that the action pumps. It comes back after two seconds, so that a step that would
    ''' wait for it for ever goes on, and at the latest when the action ends.
    ''' </summary>
    Public Sub Unplugged(action As Action)
        Dim path = Environment.GetEnvironmentVariable("VALRAVIA_DEVICE")
        Dim plugIn = Sub()
                         If IO.File.Exists(path & ".out") Then IO.File.Move(path & ".out", path)
                     End Sub
        Dim back As New Timer With {.Interval = 2000}
        AddHandler back.Tick, Sub()
                                  back.Stop()
                                  plugIn()
                              End Sub
        Dim ended = False
        Application.OpenForms.Cast(Of Form).Last().BeginInvoke(Sub()
                                                                   If ended Then Exit Sub
                                                                   IO.File.Move(path, path & ".out")
                                                                   back.Start()
                                                               End Sub)
        Try
            action()
        Finally
            ended = True
            back.Dispose()
            plugIn()
        End Try
    End Sub

    ''' <summary>
    ''' Runs an action and answers each message box it shows with the button named answer (the first
    ''' button where there is none of that name). Each other modal window that it opens is handed
    ''' to onDialog, which must close it. Returns "caption|text" of every message box shown.
    ''' </summary>
    ''' <summary>How many Answering calls are running; only the innermost one answers.</summary>
    Private depth As Integer

    Public Function Answering(action As Action, Optional answer As String = "OK", Optional onDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        ' windows already open belong to an outer call
        Dim handled As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim failure As Exception = Nothing
        depth += 1
        Dim level = depth
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                If level <> depth Then Exit Sub
                For Each f In Application.OpenForms.Cast(Of Form).ToList()
                    If handled.Contains(f) OrElse Not f.Visible Then Continue For
                    If f.GetType().Name = "MessageBoxForm" Then
                        handled.Add(f)
                        Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                        shown.Add(f.Text & "|" & CStr(text))
                        Dim buttons = f.Controls.OfType(Of Button)().ToList()
                        Dim pick = buttons.FirstOrDefault(Function(b) b.Text = answer)
                        If pick Is Nothing Then pick = buttons.First()
                        pick.PerformClick()
                    ElseIf f.Modal AndAlso onDialog IsNot Nothing Then
                        ' Mono fires no tick while one runs, so a handler that opens a message box
                        ' runs from the message loop instead.
                        handled.Add(f)
                        f.BeginInvoke(Sub()
                                          Try
                                              onDialog(f)
                                              If f.IsDisposed Then Throw New InvalidOperationException(f.Name & " disposed itself inside ShowDialog")
                                          Catch ex As Exception
                                              failure = ex
                                              ' Mono ends no modal loop of a window disposed inside
                                              ' it, and closes no window left disabled.
                                              If f.IsDisposed Then
                                                  GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("PostQuitMessage", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {0})
                                              Else
                                                  f.Enabled = True
                                                  f.Close()
                                              End If
                                          End Try
                                      End Sub)
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            depth -= 1
            timer.Stop()
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("in a window", failure)
        Return shown
    End Function

End Module
