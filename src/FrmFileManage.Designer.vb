<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFileManage
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFileManage))
        Me.lstDataFile = New System.Windows.Forms.ListBox()
        Me.grpFileInfo = New System.Windows.Forms.GroupBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.lblPerson = New System.Windows.Forms.Label()
        Me.lblMeasureLocation = New System.Windows.Forms.Label()
        Me.lblPersonTitle = New System.Windows.Forms.Label()
        Me.lblEndDateTime = New System.Windows.Forms.Label()
        Me.lblStartDateTime = New System.Windows.Forms.Label()
        Me.lblCommentTitle = New System.Windows.Forms.Label()
        Me.lblMeasureLocationTitle = New System.Windows.Forms.Label()
        Me.lblEndDateTimeTitle = New System.Windows.Forms.Label()
        Me.lblStartDateTimeTitle = New System.Windows.Forms.Label()
        Me.grpDataFile = New System.Windows.Forms.GroupBox()
        Me.LblExitTitle = New System.Windows.Forms.Label()
        Me.LblPrintTitle = New System.Windows.Forms.Label()
        Me.LblDispGraphTitle = New System.Windows.Forms.Label()
        Me.LblFileDeleteTitle = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnDispGraph = New System.Windows.Forms.Button()
        Me.BtnFileDelete = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnReturn = New System.Windows.Forms.Button()
        Me.dlgCSVFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.prtFileDoc = New System.Drawing.Printing.PrintDocument()
        Me.prtPreView = New System.Windows.Forms.PrintPreviewDialog()
        Me.prtDlg = New System.Windows.Forms.PrintDialog()
        Me.grpFileInfo.SuspendLayout()
        Me.grpDataFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstDataFile
        '
        Me.lstDataFile.FormattingEnabled = True
        Me.lstDataFile.ItemHeight = 12
        Me.lstDataFile.Location = New System.Drawing.Point(6, 18)
        Me.lstDataFile.Name = "lstDataFile"
        Me.lstDataFile.Size = New System.Drawing.Size(212, 328)
        Me.lstDataFile.TabIndex = 0
        Me.lstDataFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.lstDataFile, "保存されているログデータファイルを表示します")
        '
        'grpFileInfo
        '
        Me.grpFileInfo.Controls.Add(Me.lblComment)
        Me.grpFileInfo.Controls.Add(Me.lblPerson)
        Me.grpFileInfo.Controls.Add(Me.lblMeasureLocation)
        Me.grpFileInfo.Controls.Add(Me.lblPersonTitle)
        Me.grpFileInfo.Controls.Add(Me.lblEndDateTime)
        Me.grpFileInfo.Controls.Add(Me.lblStartDateTime)
        Me.grpFileInfo.Controls.Add(Me.lblCommentTitle)
        Me.grpFileInfo.Controls.Add(Me.lblMeasureLocationTitle)
        Me.grpFileInfo.Controls.Add(Me.lblEndDateTimeTitle)
        Me.grpFileInfo.Controls.Add(Me.lblStartDateTimeTitle)
        Me.grpFileInfo.Location = New System.Drawing.Point(264, 120)
        Me.grpFileInfo.Name = "grpFileInfo"
        Me.grpFileInfo.Size = New System.Drawing.Size(328, 254)
        Me.grpFileInfo.TabIndex = 8
        Me.grpFileInfo.TabStop = False
        Me.grpFileInfo.Text = "ファイル情報"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblComment.Location = New System.Drawing.Point(125, 124)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(197, 122)
        Me.lblComment.TabIndex = 26
        '
        'lblPerson
        '
        Me.lblPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPerson.Location = New System.Drawing.Point(125, 96)
        Me.lblPerson.Name = "lblPerson"
        Me.lblPerson.Size = New System.Drawing.Size(197, 18)
        Me.lblPerson.TabIndex = 25
        Me.lblPerson.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMeasureLocation
        '
        Me.lblMeasureLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMeasureLocation.Location = New System.Drawing.Point(125, 69)
        Me.lblMeasureLocation.Name = "lblMeasureLocation"
        Me.lblMeasureLocation.Size = New System.Drawing.Size(197, 18)
        Me.lblMeasureLocation.TabIndex = 23
        Me.lblMeasureLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPersonTitle
        '
        Me.lblPersonTitle.AutoSize = True
        Me.lblPersonTitle.Location = New System.Drawing.Point(20, 99)
        Me.lblPersonTitle.Name = "lblPersonTitle"
        Me.lblPersonTitle.Size = New System.Drawing.Size(41, 12)
        Me.lblPersonTitle.TabIndex = 21
        Me.lblPersonTitle.Text = "記録者"
        '
        'lblEndDateTime
        '
        Me.lblEndDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEndDateTime.Location = New System.Drawing.Point(125, 43)
        Me.lblEndDateTime.Name = "lblEndDateTime"
        Me.lblEndDateTime.Size = New System.Drawing.Size(197, 18)
        Me.lblEndDateTime.TabIndex = 19
        Me.lblEndDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartDateTime
        '
        Me.lblStartDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStartDateTime.Location = New System.Drawing.Point(125, 18)
        Me.lblStartDateTime.Name = "lblStartDateTime"
        Me.lblStartDateTime.Size = New System.Drawing.Size(197, 18)
        Me.lblStartDateTime.TabIndex = 18
        Me.lblStartDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCommentTitle
        '
        Me.lblCommentTitle.AutoSize = True
        Me.lblCommentTitle.Location = New System.Drawing.Point(20, 125)
        Me.lblCommentTitle.Name = "lblCommentTitle"
        Me.lblCommentTitle.Size = New System.Drawing.Size(29, 12)
        Me.lblCommentTitle.TabIndex = 15
        Me.lblCommentTitle.Text = "備考"
        '
        'lblMeasureLocationTitle
        '
        Me.lblMeasureLocationTitle.AutoSize = True
        Me.lblMeasureLocationTitle.Location = New System.Drawing.Point(20, 72)
        Me.lblMeasureLocationTitle.Name = "lblMeasureLocationTitle"
        Me.lblMeasureLocationTitle.Size = New System.Drawing.Size(53, 12)
        Me.lblMeasureLocationTitle.TabIndex = 13
        Me.lblMeasureLocationTitle.Text = "測定場所"
        '
        'lblEndDateTimeTitle
        '
        Me.lblEndDateTimeTitle.AutoSize = True
        Me.lblEndDateTimeTitle.Location = New System.Drawing.Point(20, 46)
        Me.lblEndDateTimeTitle.Name = "lblEndDateTimeTitle"
        Me.lblEndDateTimeTitle.Size = New System.Drawing.Size(77, 12)
        Me.lblEndDateTimeTitle.TabIndex = 7
        Me.lblEndDateTimeTitle.Text = "記録終了日時"
        '
        'lblStartDateTimeTitle
        '
        Me.lblStartDateTimeTitle.AutoSize = True
        Me.lblStartDateTimeTitle.Location = New System.Drawing.Point(20, 21)
        Me.lblStartDateTimeTitle.Name = "lblStartDateTimeTitle"
        Me.lblStartDateTimeTitle.Size = New System.Drawing.Size(77, 12)
        Me.lblStartDateTimeTitle.TabIndex = 6
        Me.lblStartDateTimeTitle.Text = "記録開始日時"
        '
        'grpDataFile
        '
        Me.grpDataFile.Controls.Add(Me.lstDataFile)
        Me.grpDataFile.Location = New System.Drawing.Point(12, 12)
        Me.grpDataFile.Name = "grpDataFile"
        Me.grpDataFile.Size = New System.Drawing.Size(224, 362)
        Me.grpDataFile.TabIndex = 9
        Me.grpDataFile.TabStop = False
        Me.grpDataFile.Text = "データファイル名"
        '
        'LblExitTitle
        '
        Me.LblExitTitle.Location = New System.Drawing.Point(542, 76)
        Me.LblExitTitle.Name = "LblExitTitle"
        Me.LblExitTitle.Size = New System.Drawing.Size(50, 23)
        Me.LblExitTitle.TabIndex = 11
        Me.LblExitTitle.Text = "戻る"
        Me.LblExitTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblPrintTitle
        '
        Me.LblPrintTitle.Location = New System.Drawing.Point(404, 76)
        Me.LblPrintTitle.Name = "LblPrintTitle"
        Me.LblPrintTitle.Size = New System.Drawing.Size(48, 23)
        Me.LblPrintTitle.TabIndex = 13
        Me.LblPrintTitle.Text = "印刷"
        Me.LblPrintTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblDispGraphTitle
        '
        Me.LblDispGraphTitle.Location = New System.Drawing.Point(320, 76)
        Me.LblDispGraphTitle.Name = "LblDispGraphTitle"
        Me.LblDispGraphTitle.Size = New System.Drawing.Size(78, 23)
        Me.LblDispGraphTitle.TabIndex = 15
        Me.LblDispGraphTitle.Text = "グラフ表示"
        Me.LblDispGraphTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblFileDeleteTitle
        '
        Me.LblFileDeleteTitle.Location = New System.Drawing.Point(251, 76)
        Me.LblFileDeleteTitle.Name = "LblFileDeleteTitle"
        Me.LblFileDeleteTitle.Size = New System.Drawing.Size(78, 23)
        Me.LblFileDeleteTitle.TabIndex = 16
        Me.LblFileDeleteTitle.Text = "ファイル削除"
        Me.LblFileDeleteTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnDispGraph
        '
        Me.BtnDispGraph.Image = Global.VALRAVIA.My.Resources.Resources.imgGraph
        Me.BtnDispGraph.Location = New System.Drawing.Point(334, 30)
        Me.BtnDispGraph.Name = "BtnDispGraph"
        Me.BtnDispGraph.Size = New System.Drawing.Size(48, 43)
        Me.BtnDispGraph.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.BtnDispGraph, "選択されているファイルのデータをグラフ表示します")
        Me.BtnDispGraph.UseVisualStyleBackColor = True
        '
        'BtnFileDelete
        '
        Me.BtnFileDelete.Image = Global.VALRAVIA.My.Resources.Resources.imgDelete
        Me.BtnFileDelete.Location = New System.Drawing.Point(264, 30)
        Me.BtnFileDelete.Name = "BtnFileDelete"
        Me.BtnFileDelete.Size = New System.Drawing.Size(48, 43)
        Me.BtnFileDelete.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.BtnFileDelete, "選択されているファイルを削除します")
        Me.BtnFileDelete.UseVisualStyleBackColor = True
        '
        'BtnPrint
        '
        Me.BtnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnPrint.Image = Global.VALRAVIA.My.Resources.Resources.imgPrint
        Me.BtnPrint.Location = New System.Drawing.Point(404, 30)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(48, 43)
        Me.BtnPrint.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.BtnPrint, "選択されているファイルの情報を印刷します")
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnReturn
        '
        Me.BtnReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnReturn.Image = Global.VALRAVIA.My.Resources.Resources.imgBack
        Me.BtnReturn.Location = New System.Drawing.Point(544, 30)
        Me.BtnReturn.Name = "BtnReturn"
        Me.BtnReturn.Size = New System.Drawing.Size(48, 43)
        Me.BtnReturn.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.BtnReturn, "メイン画面に戻ります")
        Me.BtnReturn.UseVisualStyleBackColor = True
        '
        'prtFileDoc
        '
        Me.prtFileDoc.DocumentName = "ファイル情報ドキュメント"
        '
        'prtPreView
        '
        Me.prtPreView.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.prtPreView.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.prtPreView.ClientSize = New System.Drawing.Size(400, 300)
        Me.prtPreView.Enabled = True
        Me.prtPreView.Icon = CType(resources.GetObject("prtPreView.Icon"), System.Drawing.Icon)
        Me.prtPreView.Name = "prtPreView"
        Me.prtPreView.Visible = False
        '
        'prtDlg
        '
        Me.prtDlg.UseEXDialog = True
        '
        'FrmFileManage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 386)
        Me.Controls.Add(Me.LblFileDeleteTitle)
        Me.Controls.Add(Me.BtnDispGraph)
        Me.Controls.Add(Me.BtnFileDelete)
        Me.Controls.Add(Me.LblDispGraphTitle)
        Me.Controls.Add(Me.LblPrintTitle)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.LblExitTitle)
        Me.Controls.Add(Me.BtnReturn)
        Me.Controls.Add(Me.grpDataFile)
        Me.Controls.Add(Me.grpFileInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFileManage"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ファイル管理"
        Me.grpFileInfo.ResumeLayout(False)
        Me.grpFileInfo.PerformLayout()
        Me.grpDataFile.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lstDataFile As ListBox
    Friend WithEvents grpFileInfo As GroupBox
    Friend WithEvents lblCommentTitle As Label
    Friend WithEvents lblMeasureLocationTitle As Label
    Friend WithEvents lblEndDateTimeTitle As Label
    Friend WithEvents lblStartDateTimeTitle As Label
    Friend WithEvents grpDataFile As GroupBox
    Friend WithEvents LblExitTitle As Label
    Friend WithEvents BtnReturn As Button
    Friend WithEvents BtnDispGraph As Button
    Friend WithEvents BtnFileDelete As Button
    Friend WithEvents LblPrintTitle As Label
    Friend WithEvents BtnPrint As Button
    Friend WithEvents LblDispGraphTitle As Label
    Friend WithEvents LblFileDeleteTitle As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lblEndDateTime As Label
    Friend WithEvents lblStartDateTime As Label
    Friend WithEvents lblPersonTitle As Label
    Friend WithEvents dlgCSVFileSave As SaveFileDialog
    Friend WithEvents prtFileDoc As Printing.PrintDocument
    Friend WithEvents prtPreView As PrintPreviewDialog
    Friend WithEvents prtDlg As PrintDialog
    Friend WithEvents lblComment As Label
    Friend WithEvents lblPerson As Label
    Friend WithEvents lblMeasureLocation As Label
End Class
