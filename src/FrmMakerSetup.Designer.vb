<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMakerSetup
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMakerSetup))
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.DlgFileLoad = New System.Windows.Forms.OpenFileDialog()
        Me.DlgFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.BtnCalTemp = New System.Windows.Forms.Button()
        Me.BtnCalHumi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BtnBack
        '
        resources.ApplyResources(Me.BtnBack, "BtnBack")
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'DlgFileLoad
        '
        Me.DlgFileLoad.FileName = "OpenFileDialog1"
        '
        'BtnCalTemp
        '
        resources.ApplyResources(Me.BtnCalTemp, "BtnCalTemp")
        Me.BtnCalTemp.Name = "BtnCalTemp"
        Me.BtnCalTemp.UseVisualStyleBackColor = True
        '
        'BtnCalHumi
        '
        resources.ApplyResources(Me.BtnCalHumi, "BtnCalHumi")
        Me.BtnCalHumi.Name = "BtnCalHumi"
        Me.BtnCalHumi.UseVisualStyleBackColor = True
        '
        'FrmMakerSetup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnCalHumi)
        Me.Controls.Add(Me.BtnCalTemp)
        Me.Controls.Add(Me.BtnBack)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMakerSetup"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnBack As Button
    Friend WithEvents DlgFileLoad As OpenFileDialog
    Friend WithEvents DlgFileSave As SaveFileDialog
    Friend WithEvents BtnCalTemp As Button
    Friend WithEvents BtnCalHumi As Button
End Class
