''' <summary>
''' Lists the data files in DATA_SAVE_FOLDER, shows the header details of the one the user picks,
''' and lets the user delete it, open it in FrmDispGraph or print its details. Disp_DataFileList
''' fills FileList and the list box in the same order, so a list index also indexes FileList.
''' Choosing a file runs Get_LogData and then reads the shared LogFileInfo, which the print-page and
''' print-start code also read. Those actions therefore depend on a successful selection having come
''' first. Each button's EnabledChanged handler keeps its caption label enabled or greyed in step
''' with the button.
''' </summary>
Public Class FrmFileManage
    ''' <summary>
    ''' Full paths from the last Disp_DataFileList call, in the same order as the items in
    ''' lstDataFile, so SelectedIndex can index it directly.
    ''' </summary>
    Private FileList As String()
    ''' <summary>
    ''' True only while the labels are being filled from a loaded file, so
    ''' TxtConstructionName_TextChanged can tell programmatic text changes from user edits.
    ''' </summary>
    Private FileSelectFlag As Boolean
    ''' <summary>
    ''' Cleared on load and set by TxtConstructionName_TextChanged when text changes outside a file
    ''' load.
    ''' </summary>
    Private DataEditFlag As Boolean

    Private Sub FrmFilemanage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataEditFlag = False
        ' データファイルリストを表示する
        Disp_DataFileList()

    End Sub

    Private Sub LstDataFile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDataFile.SelectedIndexChanged

        Dim GetResult As Integer
        Dim I As Integer

        ' Setting SelectedIndex to -1 further down raises this event again, and this guard makes
        ' that second call do nothing.
        If lstDataFile.SelectedIndex <> -1 Then

            ' ボタンを無効にする
            BtnFileDelete.Enabled = False
            BtnDispGraph.Enabled = False
            BtnPrint.Enabled = False
            BtnReturn.Enabled = False

            ' ログファイルから情報を読み出す
            GetResult = Get_LogData(FileList(lstDataFile.SelectedIndex))
            ' Get_LogData returns -1 for a file it refuses and 1 for a log-file error, each with
            ' its own message. Any other non-zero value is handled below like an error but shows
            ' no message.
            If GetResult = -1 Then
                Call DispMessage_Error_NotTargetFile()
            Else
                If GetResult = 1 Then
                    Call DispMessage_Error_LogFile()
                End If
            End If

            ' エラーの場合、ファイル情報を空白にする
            If GetResult <> 0 Then

                ' Blank all fields so no details from a previously selected file stay visible next
                ' to a failed selection.
                lblStartDateTime.Text = ""
                lblEndDateTime.Text = ""
                lblMeasureLocation.Text = ""
                lblPerson.Text = ""
                lblComment.Text = ""

                ' Clearing the selection stops Delete from using an index whose file could not be
                ' read.
                lstDataFile.SelectedIndex = -1

            Else

                ' データを画面に反映する
                FileSelectFlag = True
                ' After a zero result the details come from LogFileInfo rather than from the file
                ' path, so they reflect whatever Get_LogData left there.
                With LogFileInfo
                    ' The bare file name is stored here because Print_Start builds the print job
                    ' name from it.
                    .FileName = System.IO.Path.GetFileName(FileList(lstDataFile.SelectedIndex))

                    lblStartDateTime.Text = .LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT)
                    lblEndDateTime.Text = .LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT)
                    lblMeasureLocation.Text = .MeasureLocation
                    lblPerson.Text = .Person
                    lblComment.Text = ""
                    ' Each comment entry becomes one line ending in CRLF. An empty Comment array
                    ' leaves the label blank.
                    For I = 0 To .Comment.Length - 1
                        lblComment.Text = lblComment.Text & .Comment(I) & vbCrLf
                    Next
                End With
                ' Reset once the labels are filled so later text changes count as user edits
                ' again.
                FileSelectFlag = False

            End If

            ' ボタンを有効にする (a refused or unreadable file leaves only Return enabled)
            BtnFileDelete.Enabled = (GetResult = 0)
            BtnDispGraph.Enabled = (GetResult = 0)
            BtnPrint.Enabled = (GetResult = 0)
            BtnReturn.Enabled = True

        End If

    End Sub

    Private Sub BtnFileDelete_Click(sender As Object, e As EventArgs) Handles BtnFileDelete.Click

        ' Delete is only enabled after a successful selection, so SelectedIndex points at a valid
        ' FileList entry here.
        If DispMessage_Query_DataFileDelete() = MsgBoxResult.Yes Then
            Try
                ' データファイルを削除する
                System.IO.File.Delete(FileList(lstDataFile.SelectedIndex))

                lblStartDateTime.Text = ""
                lblEndDateTime.Text = ""
                lblMeasureLocation.Text = ""
                lblPerson.Text = ""
                lblComment.Text = ""

                ' Rebuilding the list drops the deleted file and clears the selection, which also
                ' disables Delete, Graph and Print again.
                Call Disp_DataFileList()

            Catch ex As Exception
                ' A failed delete shows the exception text and leaves the list and labels
                ' unchanged.
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    Private Sub BtnDispGraph_Click(sender As Object, e As EventArgs) Handles BtnDispGraph.Click
        ' All buttons are greyed while the modal graph form is open and then re-enabled together
        ' when it closes, whatever state they were in before.
        Call Button_Disable()

        ' グラフ表示画面を呼び出し
        GraphParentForm = UserDefine.enumFORM.FORM_FILE_MANAGE
        ' Array Clone makes a new array, so replacing elements of EditMeasureData does not replace
        ' the slots of MeasureData.
        EditMeasureData = CType(MeasureData.Clone, MeasureData_t())
        FrmDispGraph.ShowDialog()
        ' Disposing the default instance after ShowDialog returns means the next graph request
        ' gets a freshly created form.
        FrmDispGraph.Dispose()

        Call Button_Enable()
    End Sub

    Private Sub BtnReturn_Click(sender As Object, e As EventArgs) Handles BtnReturn.Click
        Call Me.Close()
    End Sub

    Private Sub Button_Disable()
        BtnFileDelete.Enabled = False
        BtnDispGraph.Enabled = False
        BtnPrint.Enabled = False
        BtnReturn.Enabled = False
    End Sub

    Private Sub Button_Enable()
        BtnFileDelete.Enabled = True
        BtnDispGraph.Enabled = True
        BtnPrint.Enabled = True
        BtnReturn.Enabled = True
    End Sub

    ' データファイルリストを表示する
    Private Sub Disp_DataFileList()
        Dim FileListText() As String
        Dim I As Integer

        ' An empty folder yields an empty array, UBound gives -1, and ReDim to -1 makes an empty
        ' FileListText, so the loop runs zero times and the list ends up empty.
        FileList = System.IO.Directory.GetFiles(DATA_SAVE_FOLDER, "*" & DATA_FILE_EXT)
        ReDim FileListText(UBound(FileList))
        For I = 0 To UBound(FileList)
            FileListText(I) = System.IO.Path.GetFileName(FileList(I))
        Next
        lstDataFile.Items.Clear()
        lstDataFile.Items.AddRange(FileListText)

        ' Nothing is selected after a refresh, so the file actions are disabled. Return keeps its
        ' current state.
        BtnFileDelete.Enabled = False
        BtnDispGraph.Enabled = False
        BtnPrint.Enabled = False

    End Sub

    Private Sub BtnFileDelete_EnabledChanged(sender As Object, e As EventArgs) Handles BtnFileDelete.EnabledChanged
        ' The four EnabledChanged handlers make every code path that toggles a button also toggle
        ' its caption label.
        LblFileDeleteTitle.Enabled = BtnFileDelete.Enabled
    End Sub

    Private Sub BtnDispGraph_EnabledChanged(sender As Object, e As EventArgs) Handles BtnDispGraph.EnabledChanged
        LblDispGraphTitle.Enabled = BtnDispGraph.Enabled
    End Sub

    Private Sub BtnPrint_EnabledChanged(sender As Object, e As EventArgs) Handles BtnPrint.EnabledChanged
        LblPrintTitle.Enabled = BtnPrint.Enabled
    End Sub

    Private Sub BtnReturn_EnabledChanged(sender As Object, e As EventArgs) Handles BtnReturn.EnabledChanged
        LblExitTitle.Enabled = BtnReturn.Enabled
    End Sub

    Private Sub TxtConstructionName_TextChanged(sender As Object, e As EventArgs)
        ' Text changes made while a selected file's data is being shown are not treated as edits.
        If Not FileSelectFlag Then
            DataEditFlag = True
        End If
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click

        ' The preview dialog calls PrtFileDoc_PrintPage to render the page. Actual printing goes
        ' through Print_Start from the replaced toolbar button.
        prtFileDoc.DefaultPageSettings.Landscape = False
        prtPreView.Document = prtFileDoc
        prtPreView.ShowDialog()
    End Sub

    Private Sub PrtFileDoc_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles prtFileDoc.PrintPage
        Dim StrMessage As String
        Dim PageHeight As Integer
        Dim PageLeft As Integer
        Dim I As Integer
        Dim PrintFont As System.Drawing.Font
        Dim Buf As String
        Dim CommentPrint As String
        Dim TextWidth As Single
        Dim J As Integer

        ' 印刷するフォントを作成
        PrintFont = New Drawing.Font("ＭＳ ゴシック", 12)

        ' 印刷開始位置を設定
        PageLeft = e.MarginBounds.X
        PageHeight = e.MarginBounds.Y

        ' 備考列の印字幅を指定（全角２６字分）
        TextWidth = e.Graphics.MeasureString(PRINT_TITLE_COMMENT & "１２３４５６７８９０１２３４５６７８９０１２３", PrintFont).Width

        ' ログファイル情報の印字
        With LogFileInfo
            StrMessage = PRINT_TITLE_MEASURE_LOCATION & .MeasureLocation
            e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

            ' Each new line moves down by one font height, which is stored in the Integer
            ' PageHeight.
            PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
            StrMessage = PRINT_TITLE_PERSON & .Person
            e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

            ' With no comments, the comment title is still printed once, on a line of its own.
            If .Comment.Length = 0 Then
                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                StrMessage = PRINT_TITLE_COMMENT
                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)
            Else
                For I = 0 To .Comment.Length - 1
                    PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                    ' Only the first comment entry carries the title. Later entries and wrapped
                    ' lines use PRINT_TITLE_COMMENT_SPACE as their indent.
                    If I = 0 Then
                        StrMessage = PRINT_TITLE_COMMENT
                    Else
                        StrMessage = PRINT_TITLE_COMMENT_SPACE
                    End If

                    CommentPrint = ""
                    J = 0
                    Buf = .Comment(I)
                    ' CRLF and lone CR are both turned into LF so one check below catches any line
                    ' break.
                    Buf = Buf.Replace(vbCrLf, vbLf)
                    Buf = Buf.Replace(vbCr, vbLf)
                    Do
                        ' Drawing ends at the end of the string or at its first line break.
                        If (J >= Buf.Length) OrElse (Buf(J) = vbLf) Then
                            e.Graphics.DrawString(StrMessage & CommentPrint, PrintFont, Brushes.Black, PageLeft, PageHeight)
                            Exit Do
                        End If
                        ' Characters are added one at a time, and the line is measured after each
                        ' one.
                        CommentPrint = CommentPrint & Buf(J)
                        J = J + 1
                        ' Example: if the label plus 20 characters fits but 21 does not, the 21st
                        ' character is removed and J steps back to it. The 20 characters are
                        ' drawn, and the next line starts at that character under the indent
                        ' label.
                        If e.Graphics.MeasureString(StrMessage & CommentPrint, PrintFont).Width > TextWidth Then
                            J = J - 1
                            CommentPrint = CommentPrint.Substring(0, CommentPrint.Length - 1)
                            e.Graphics.DrawString(StrMessage & CommentPrint, PrintFont, Brushes.Black, PageLeft, PageHeight)
                            CommentPrint = ""
                            StrMessage = PRINT_TITLE_COMMENT_SPACE
                            PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                        End If
                    Loop

                Next
            End If

            PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
            StrMessage = PRINT_TITLE_START_DATETIME & .LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT)
            e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

            PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
            StrMessage = PRINT_TITLE_END_DATETIME & .LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT)
            e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

            PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
            StrMessage = PRINT_TITLE_LOG_INTERVAL & .LogFileData.LogInterval.ToString & "秒"
            e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

            PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
            StrMessage = PRINT_TITLE_LOG_DATA_COUNT & .LogFileData.LogDataCount.ToString
            e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

            ' In manual mode the timer setting titles are printed with no values, so the layout
            ' keeps the same rows in both modes.
            If Not .LogFileData.LoggingTimerFlag Then
                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                StrMessage = PRINT_TITLE_SET_LOG_MODE & "手動ロギング"
                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                StrMessage = PRINT_TITLE_SET_DATE_ENABLE
                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                StrMessage = PRINT_TITLE_SET_START_DATETIME
                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                StrMessage = PRINT_TITLE_SET_LOG_END_SELECT
                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                StrMessage = PRINT_TITLE_SET_END_DATETIME
                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                StrMessage = PRINT_TITLE_SET_END_TIME
                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)
            Else
                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                StrMessage = PRINT_TITLE_SET_LOG_MODE & "タイマー自動ロギング"
                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                ' When the date is enabled, start and end use the full date-time format. Otherwise
                ' only the time part is printed.
                If .LogFileData.Logging_DateEnable Then
                    StrMessage = PRINT_TITLE_SET_DATE_ENABLE & "有効"
                Else
                    StrMessage = PRINT_TITLE_SET_DATE_ENABLE & "無効"
                End If

                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                If .LogFileData.Logging_DateEnable Then
                    StrMessage = PRINT_TITLE_SET_START_DATETIME & .LogFileData.LoggingStartDateTime.ToString(LOGDATA_DATETIME_FORMAT)
                Else
                    StrMessage = PRINT_TITLE_SET_START_DATETIME & .LogFileData.LoggingStartDateTime.ToString(LOGDATA_DATETIME_TIMEONLY_FORMAT)
                End If
                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                ' LoggingEndSelect 0 prints the end date-time choice, and any other value prints
                ' the duration choice.
                If .LogFileData.LoggingEndSelect = 0 Then
                    StrMessage = PRINT_TITLE_SET_LOG_END_SELECT & "終了日時"
                Else
                    StrMessage = PRINT_TITLE_SET_LOG_END_SELECT & "終了時間"
                End If

                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                If .LogFileData.Logging_DateEnable Then
                    StrMessage = PRINT_TITLE_SET_END_DATETIME & .LogFileData.LoggingEndDateTime.ToString(LOGDATA_DATETIME_FORMAT)
                Else
                    StrMessage = PRINT_TITLE_SET_END_DATETIME & .LogFileData.LoggingEndDateTime.ToString(LOGDATA_DATETIME_TIMEONLY_FORMAT)
                End If
                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

                PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
                StrMessage = PRINT_TITLE_SET_END_TIME & .LogFileData.LoggingTime.ToString & "分"
                e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)
            End If

            PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
            ' AscMode and FanMode print OFF for 0 and ON for any other value.
            If .LogFileData.AscMode = 0 Then
                StrMessage = PRINT_TITLE_SET_CO2_ASC & "ＯＦＦ"
            Else
                StrMessage = PRINT_TITLE_SET_CO2_ASC & "ＯＮ"
            End If
            e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

            PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)
            If .LogFileData.FanMode = 0 Then
                StrMessage = PRINT_TITLE_SET_FAN & "ＯＦＦ"
            Else
                StrMessage = PRINT_TITLE_SET_FAN & "ＯＮ"
            End If
            e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

            PageHeight = PageHeight + PrintFont.GetHeight(e.Graphics)

            ' LED mode 0 prints off, 1 prints on, and 2 prints the 10-second auto-off setting.
            Select Case .LogFileData.LogLedMode
                Case 0
                    StrMessage = PRINT_TITLE_SET_LED & "消灯"

                Case 1
                    StrMessage = PRINT_TITLE_SET_LED & "点灯"

                Case 2
                    StrMessage = PRINT_TITLE_SET_LED & "10秒自動消灯"

            End Select
            e.Graphics.DrawString(StrMessage, PrintFont, Brushes.Black, PageLeft, PageHeight)

        End With

        ' The whole report goes on one page. Anything past the bottom margin is not carried to
        ' another page.
        e.HasMorePages = False
        PrintFont.Dispose()

    End Sub

    Private Sub PrtPreView_Load(sender As Object, e As EventArgs) Handles prtPreView.Load
        ' Where Controls(1) of the preview dialog is its ToolStrip, item 0 is the print button.
        ' Mono's preview holds a ToolBar at Controls(0) instead, whose print button prints nothing;
        ' that button goes through Print_Start.
        Dim toolstrip As ToolStrip = TryCast(prtPreView.Controls(1), ToolStrip)
        ' The Remove-then-Add pair keeps exactly one handler attached even if Load runs more than
        ' once.
        If toolstrip Is Nothing Then
            RemoveHandler DirectCast(prtPreView.Controls(0), ToolBar).ButtonClick, AddressOf PrtPreView_ButtonClick
            AddHandler DirectCast(prtPreView.Controls(0), ToolBar).ButtonClick, AddressOf PrtPreView_ButtonClick
            Exit Sub
        End If
        ' The replacement button reuses the original print button's icon, so the toolbar looks the
        ' same but runs Print_Start.
        Dim img As Image = toolstrip.Items(0).Image

        Dim newItem As New ToolStripButton With {
            .DisplayStyle = ToolStripItemDisplayStyle.Image,
            .Image = img,
            .ImageTransparentColor = Color.Magenta,
            .Name = "ToolStripButton1",
            .Size = New System.Drawing.Size(23, 22),
            .Text = "プリンタ選択"
        }

        ' 印刷ボタンを新しいボタンに置き換える
        toolstrip.Items.RemoveAt(0)
        toolstrip.Items.Insert(0, newItem)
        ' Clicking the new button opens the printer dialog before printing, instead of printing
        ' straight to the default printer.
        AddHandler newItem.Click, AddressOf Print_Start

    End Sub

    Private Sub PrtPreView_ButtonClick(sender As Object, e As ToolBarButtonClickEventArgs)
        ' Only the first toolbar button, the print button, is intercepted. Every other button
        ' keeps its normal behaviour.
        If e.Button Is DirectCast(sender, ToolBar).Buttons(0) Then
            ' Mono's preview leaves its own print controller on the document, which prints nothing.
            ' Mono's PrintDialog wraps the one set here, and Mono's preview keeps such a wrapper,
            ' so the document is left without one for the next preview to set its own.
            prtFileDoc.PrintController = New Printing.StandardPrintController()
            Print_Start(sender, e)
            prtFileDoc.PrintController = Nothing
        End If
    End Sub

    Private Sub Print_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' The dialog is bound to the same document the preview shows, so the chosen printer
        ' settings apply to it.
        prtDlg.Document = prtFileDoc
        If prtDlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' The job name is the stored file name without its extension followed by a fixed
            ' suffix. For example, abc.xyz becomes abc plus the suffix.
            prtFileDoc.DocumentName = System.IO.Path.GetFileNameWithoutExtension(LogFileInfo.FileName) & "のファイル情報"
            ' Print raises PrtFileDoc_PrintPage again, which redraws the page from the current
            ' LogFileInfo.
            prtFileDoc.Print()
        End If
    End Sub
End Class
