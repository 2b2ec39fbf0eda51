Imports System.Drawing.Printing
Imports System.Reflection
Imports VALRAVIA.My

''' <summary>
''' The graph window (11), its printing (12), file management and its print (13, 14) and the
''' editing of readings (15), on a log of four hours downloaded from the device stand-in.
''' </summary>
Public Class GraphTests
    Implements IDisposable

    Private ReadOnly main As FrmMain

    ''' <summary>
    ''' Each test starts from a fresh environment with the device connected and three logs on it.
    ''' The main window reads the device's file list, and the third row is then clicked, so every
    ''' test begins with that log selected.
    ''' </summary>
    Public Sub New()
        TestEnv.FreshStart()
        ' ConnectDevice returns a file path, and the lines appended to it below add the log that
        ' the tests draw and save.
        Dim device = TestEnv.ConnectDevice()
        ' a third log file, from 09:30 to 12:10, with a power fail at 11:30
        IO.File.AppendAllLines(device, {"file=600,0,0,261214093000,0,261214121000,60,0,0,1",
                                        "rec=261214093000,50,500,200,400,0",
                                        "rec=261214103000,60,600,210,410,0",
                                        "rec=261214113000,70,700,220,420,1",
                                        "rec=261214121000,80,800,230,430,0"})
        ' Each step that may raise a message runs inside TestEnv.Answering, which returns the
        ' messages it met as "caption|text" strings.
        TestEnv.Answering(Sub() MyProject.Forms.FrmMain.Show())
        main = MyProject.Forms.FrmMain
        ' After BtnGetInfo lists the device's logs in DgvLogFile, row 2 is the appended log.
        TestEnv.Answering(Sub() main.BtnGetInfo.PerformClick())
        main.DgvLogFile.CurrentCell = main.DgvLogFile.Rows(2).Cells(0)
        ' Setting CurrentCell does not raise CellClick, so the protected OnCellClick is invoked
        ' through reflection to make the form act on the selection as it would on a real click.
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.DgvLogFile, {New DataGridViewCellEventArgs(0, 2)})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Answering "Yes" lets any question raised while closing be answered, so closing can
        ' finish.
        TestEnv.Answering(Sub() main.Close(), "Yes")
    End Sub

    ''' <summary>Downloads the log and opens its graph from the log data window.</summary>
    Private Sub WithGraph(inspect As Action(Of FrmDispGraph))
        ' The callback gets each window in the order they open. FrmLogData comes first, and its
        ' graph button opens FrmDispGraph, which lands in the Else branch while that click is
        ' still running. Only after the graph returns is the log data window closed.
        TestEnv.Answering(Sub() main.BtnGetLogData.PerformClick(), "Yes",
                          Sub(f)
                              If TypeOf f Is FrmLogData Then
                                  DirectCast(f, FrmLogData).btnDispGraph.PerformClick()
                                  f.Close()
                              Else
                                  inspect(DirectCast(f, FrmDispGraph))
                                  DirectCast(f, FrmDispGraph).btnReturn.PerformClick()
                              End If
                          End Sub)
    End Sub

    Private Shared Function Values(g As FrmDispGraph, series As String) As Double()
        ' Gives the first Y value of every point of the named series, in point order.
        Return g.Chart1.Series(series).Points.Select(Function(p) p.YValues(0)).ToArray()
    End Function

    Private Shared Function Window(g As FrmDispGraph) As String
        ' ChartAreas(1) is the second pane. Its X limits are OLE Automation dates, so the result
        ' reads like "09:00:00-10:00:00".
        With g.Chart1.ChartAreas(1).AxisX
            Return Date.FromOADate(.Minimum).ToString("HH:mm:ss") & "-" & Date.FromOADate(.Maximum).ToString("HH:mm:ss")
        End With
    End Function

    <Fact>
    Public Sub GraphDrawsEachReadingAndPagesThroughTheLog()
        Dim seen As New List(Of String)
        WithGraph(Sub(g)
                      ' Only three of the four records are drawn: the 11:30 record, marked 1 in
                      ' its last field, is missing. CO shows a tenth of the logged field (50 gives
                      ' 5.0), while CO2 shows it unchanged.
                      Assert.Equal({5.0, 6.0, 8.0}, Values(g, "CO"))
                      Assert.Equal({500.0, 600.0, 800.0}, Values(g, "CO2"))
                      Assert.Equal(3, Values(g, "温度").Length)
                      Assert.Equal(3, Values(g, "湿度").Length)
                      ' With hour pages, a log from 09:30 to 12:10 spans 09:00 to 13:00, which is
                      ' four pages, and page 1 covers 09:00-10:00.
                      seen.Add(g.lblPage.Text & " " & Window(g))
                      ' the chart paints the new page by itself
                      Dim painted As String = Nothing
                      ' Window is read inside the Paint handler, so painted holds the limits the
                      ' chart actually drew after the Last click. DoEvents lets that queued paint
                      ' run; without it, painted would still be Nothing.
                      AddHandler g.Chart1.Paint, Sub() painted = Window(g)
                      g.BtnPage_Last.PerformClick()
                      Application.DoEvents()
                      seen.Add(g.lblPage.Text & " " & painted)
                      ' Going back from page 4 lands on page 3, 11:00-12:00.
                      g.BtnPage_Prev.PerformClick()
                      seen.Add(g.lblPage.Text & " " & Window(g))
                      ' Time axis index 1 puts the whole log on one page, "1 / 1
                      ' 09:00:00-13:00:00".
                      g.CboTimeAxis.SelectedIndex = 1
                      seen.Add(g.lblPage.Text & " " & Window(g))
                      ' These two boxes set the maxima of both Y axes of pane 0; the assertion
                      ' expects 5 for index 4 and 10000 for index 0.
                      g.CboCoAxis.SelectedIndex = 4
                      g.CboCo2Axis.SelectedIndex = 0
                      seen.Add(g.Chart1.ChartAreas(0).AxisY.Maximum & " " & g.Chart1.ChartAreas(0).AxisY2.Maximum)
                  End Sub)
        Assert.Equal({"1 / 4 09:00:00-10:00:00", "4 / 4 12:00:00-13:00:00", "3 / 4 11:00:00-12:00:00",
                      "1 / 1 09:00:00-13:00:00", "5 10000"}, seen)
        ' The chosen indices, not the maxima, are what is kept in the registry.
        Assert.Equal({"4", "0"}, {GetSetting("VALRAVIA", "SYSTEM", "Graph_CoRange"), GetSetting("VALRAVIA", "SYSTEM", "Graph_Co2Range")})
    End Sub

    <Fact>
    Public Sub BothPanesShareOneTimeScale()
        Dim firstX As New List(Of Integer)
        WithGraph(Sub(g)
                      ' On one page, both the CO2 start and the temperature start at 09:30 fall in
                      ' the same rendering.
                      g.CboTimeAxis.SelectedIndex = 1
                      Using sheet As New Bitmap(1000, 800), canvas = Graphics.FromImage(sheet)
                          ' PrintPaint renders the whole chart into the bitmap, both panes
                          ' included, without needing a window on screen.
                          g.Chart1.Printing.PrintPaint(canvas, New Rectangle(0, 0, 1000, 800))
                          ' where the CO2 line and the temperature line start, both at 09:30
                          For Each line In {Color.Green, Color.Red}
                              ' For each colour, this finds the leftmost column holding a pixel of
                              ' exactly that colour. First throws if the colour never appears.
                              firstX.Add(Enumerable.Range(0, 1000).First(Function(x) Enumerable.Range(0, 800).Any(Function(y) sheet.GetPixel(x, y).ToArgb() = line.ToArgb())))
                          Next
                      End Using
                  End Sub)
        ' The two lines must start within one pixel of each other, which only holds if both panes
        ' map 09:30 to the same X.
        Assert.InRange(firstX(1), firstX(0) - 1, firstX(0) + 1)
    End Sub

    ''' <summary>
    ''' Presses the preview's print button, confirms the printer dialog, and closes the preview.
    ''' </summary>
    Private Shared Sub PrintFromPreview(preview As Form)
        ' the preview draws its pages at its first paint, which a loaded machine may not have reached
        DirectCast(preview, PrintPreviewDialog).PrintPreviewControl.Refresh()
        ' Single requires the preview to hold exactly one ToolBar; its button 0 is the print
        ' button that gets pressed.
        Dim bar = preview.Controls.OfType(Of ToolBar)().Single()
        ' ToolBar raises ButtonClick only through its protected OnButtonClick, so reflection fires
        ' it; the printer dialog that follows is confirmed with its OK button.
        TestEnv.Answering(Sub() GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(0))}),
                          onDialog:=Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick())
        preview.Close()
    End Sub

    <Fact>
    Public Sub GraphPrintRunsOnePagePerGraphPageAndRestoresThePageShown()
        ' One entry per printed page, True when the page went to a preview, so the list shows both
        ' the order and the count of passes.
        Dim pages As New List(Of Boolean)
        Dim firstSheets As New List(Of String)
        Dim after As String = Nothing
        Dim shown As List(Of String) = Nothing
        WithGraph(Sub(g)
                      ' Moving to page 2 first lets the test check that printing starts from page
                      ' 1 and that page 2 is shown again afterwards.
                      g.BtnPage_Next.PerformClick()
                      ' the preview that the print button opens runs the document's pages
                      AddHandler g.prtDocChart.PrintPage, Sub(d, e) pages.Add(DirectCast(d, PrintDocument).PrintController.IsPreview)
                      ' BeginPrint runs once per pass, so each entry is the window the pass starts
                      ' drawing from.
                      AddHandler g.prtDocChart.BeginPrint, Sub(d, e) firstSheets.Add(Window(g))
                      shown = TestEnv.Answering(Sub() g.btnPrint.PerformClick(), onDialog:=AddressOf PrintFromPreview)
                      ' Read after the preview and the print have both finished, to show that the
                      ' page shown was put back.
                      after = g.lblPage.Text & " " & Window(g)
                      ' a second preview in the same window prints nothing by itself
                      shown.AddRange(TestEnv.Answering(Sub() g.btnPrint.PerformClick(), onDialog:=Sub(p) p.Close()))
                  End Sub)
        ' No message box appears in either pass.
        Assert.Empty(shown)
        ' four pages in the preview, four to the printer, four in the second preview
        Assert.Equal({True, True, True, True, False, False, False, False, True, True, True, True}, pages)
        ' every pass starts at page 1, also the print from the preview while page 2 is shown
        Assert.Equal({"09:00:00-10:00:00", "09:00:00-10:00:00", "09:00:00-10:00:00"}, firstSheets)
        ' Page 2 is shown again, as it was before the print.
        Assert.Equal("2 / 4 10:00:00-11:00:00", after)
    End Sub

    ''' <summary>Downloads the log and saves it as a CSV with the given comment, as FrmLogData does.</summary>
    Private Sub SaveLog(ParamArray comment As String())
        ' The download's window is closed at once; Save_LogData then writes the LogFileInfo and
        ' MeasureData that the download left.
        TestEnv.Answering(Sub() main.BtnGetLogData.PerformClick(), "Yes", Sub(f) f.Close())
        ' With no arguments, comment is an empty array, so the saved file carries no comment
        ' lines.
        LogFileInfo.Comment = comment
        Save_LogData(IO.Path.Combine("C:\VALRAVIA\Data", "log3.csv"), LogFileInfo, MeasureData)
    End Sub

    ''' <summary>Opens file management with the saved file selected.</summary>
    Private Sub WithFile(use As Action(Of FrmFileManage), Optional onDialog As Action(Of Form) = Nothing)
        ' File management opens first and gets index 0, which is the saved file when it is the
        ' only one listed. Any further window, such as a graph opened by use, goes to onDialog.
        ' Since onDialog defaults to Nothing, a call without it must open no other window.
        TestEnv.Answering(Sub() main.BtnFileManage.PerformClick(), "Yes",
                          Sub(f)
                              If TypeOf f Is FrmFileManage Then
                                  Dim m = DirectCast(f, FrmFileManage)
                                  m.lstDataFile.SelectedIndex = 0
                                  use(m)
                                  m.BtnReturn.PerformClick()
                              Else
                                  onDialog(f)
                              End If
                          End Sub)
    End Sub

    <Fact>
    Public Sub AForeignFileLeavesOnlyReturnEnabled()
        SaveLog()
        ' This file does not follow the log layout, so selecting it should disable everything but
        ' return.
        IO.File.WriteAllText(IO.Path.Combine("C:\VALRAVIA\Data", "other.csv"), "OTHER,1,2")
        Dim enabled As New List(Of String)
        Dim shown = TestEnv.Answering(Sub() main.BtnFileManage.PerformClick(), "Yes",
                                      Sub(f)
                                          Dim m = DirectCast(f, FrmFileManage)
                                          For Each name In {"other.csv", "log3.csv"}
                                              m.lstDataFile.SelectedItem = name
                                              ' Records Enabled for delete, graph, print and
                                              ' return, in that order.
                                              enabled.Add(String.Join(" ", {m.BtnFileDelete, m.BtnDispGraph, m.BtnPrint, m.BtnReturn}.Select(Function(b) b.Enabled)))
                                          Next
                                          m.BtnReturn.PerformClick()
                                      End Sub)
        Assert.Equal({"False False False True", "True True True True"}, enabled)
        ' Exactly one message appears over the whole visit, including the question answered "Yes".
        Assert.Single(shown)
    End Sub

    ''' <summary>The rows of a printed page that hold any ink.</summary>
    Private Shared Function PrintedLines(document As PrintDocument) As Integer
        Using sheet As New Bitmap(850, 1100), g = Graphics.FromImage(sheet)
            g.Clear(Color.White)
            ' The print handler is called directly through the protected OnPrintPage, with the
            ' margins as the drawing area, so no printer or print controller takes part.
            Dim e As New PrintPageEventArgs(g, New Rectangle(50, 50, 750, 1000), New Rectangle(0, 0, 850, 1100), New PageSettings())
            GetType(PrintDocument).GetMethod("OnPrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(document, {e})
            ' A row counts as inked when any pixel in it is dark, with red below 128.
            Dim inked = Enumerable.Range(0, sheet.Height).Select(Function(y) Enumerable.Range(0, sheet.Width).Any(Function(x) sheet.GetPixel(x, y).R < 128)).ToList()
            ' Counts each inked row that follows a blank one, which is one per separate band of
            ' text; a band touching row 0 would not be counted.
            Return Enumerable.Range(1, inked.Count - 1).Count(Function(y) inked(y) AndAlso Not inked(y - 1))
        End Using
    End Function

    <Fact>
    Public Sub FileInfoPrintShowsOnePagePrintsItOnceAndWrapsALongComment()
        SaveLog("short")
        Dim pages As New List(Of Boolean)
        Dim lines As New List(Of Integer)
        WithFile(Sub(m)
                     AddHandler m.prtFileDoc.PrintPage, Sub(d, e) pages.Add(DirectCast(d, PrintDocument).PrintController.IsPreview)
                     TestEnv.Answering(Sub() m.BtnPrint.PerformClick(), onDialog:=AddressOf PrintFromPreview)
                     ' This second preview is closed unprinted, so it adds one preview page and
                     ' nothing else.
                     TestEnv.Answering(Sub() m.BtnPrint.PerformClick(), onDialog:=Sub(p) p.Close())
                     lines.Add(pages.Where(Function(preview) preview).Count())
                     lines.Add(pages.Where(Function(preview) Not preview).Count())
                     lines.Add(PrintedLines(m.prtFileDoc))
                     ' An 80-character comment wraps onto a second line, so the bands go from 16
                     ' to 17.
                     LogFileInfo.Comment = {New String("x"c, 80)}
                     lines.Add(PrintedLines(m.prtFileDoc))
                 End Sub)
        ' one page in each of two previews, one to the printer; each label of the manual-logging
        ' file once
        Assert.Equal({2, 1, 16, 17}, lines)
    End Sub

    <Fact>
    Public Sub EditedReadingsShowInTheGraphAndOutOfRangeIsRefused()
        SaveLog()
        Dim drawn As New List(Of Double)
        Dim shown As List(Of String) = Nothing
        ' The graph opened from file management is not FrmFileManage, so it reaches the second
        ' callback.
        WithFile(Sub(m) m.BtnDispGraph.PerformClick(),
                 Sub(f)
                     Dim g = DirectCast(f, FrmDispGraph)
                     ' The data info button shows when the graph comes from a saved file.
                     Assert.True(g.btnDataInfo.Visible)
                     g.btnDataInfo.PerformClick()
                     ' FrmDataInfo is reached through its My.Forms default instance, which is the
                     ' one the button opened.
                     Dim grid = MyProject.Forms.FrmDataInfo.dgvMeasureData
                     shown = TestEnv.Answering(
                         Sub()
                             ' "5.5" is accepted. "120" is refused, so both the edit data and the
                             ' graph point keep 5.5, and the refusal is the single message.
                             For Each value In {"5.5", "120"}
                                 ' Column 2 holds CO, the value read back through
                                 ' EditMeasureData(0).Co.
                                 grid.CurrentCell = grid.Rows(0).Cells(2)
                                 grid.BeginEdit(True)
                                 grid.EditingControl.Text = value
                                 grid.EndEdit()
                                 drawn.Add(EditMeasureData(0).Co)
                                 drawn.Add(g.Chart1.Series("CO").Points(0).YValues(0))
                             Next
                         End Sub)
                     ' CancelEdit drops what the refused edit left in the cell before the graph is
                     ' closed.
                     grid.CancelEdit()
                     g.btnReturn.PerformClick()
                 End Sub)
        Assert.Equal({5.5, 5.5, 5.5, 5.5}, drawn)
        Assert.Single(shown)
    End Sub

End Class
