''' <summary>
''' Serves as a menu for maker-side setup. Enter and Shift+Enter move focus between controls, and
''' the buttons either open the temperature and humidity calibration dialogs modally or close the
''' form.
''' </summary>
Public Class FrmMakerSetup

#Region "Const宣言"
    Private Structure AwAdjust_t
        Dim Aw As Single
        Dim Adjust As Single
    End Structure

#End Region

#Region "モジュールレベル変数宣言"
    Private myFormLoadFlag As Boolean                                   '0:NOT 1:Loaded
    Private myUsbDeviceCount As Integer                                       'USB接続台数
#End Region

#Region "フォームロード処理"
    Private Sub FrmMakerSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

#End Region

#Region "フォームイベント関連"
    Private Sub FrmMakerSetup_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter acts like Tab and Shift+Enter like Shift+Tab. Marking the key handled stops
        ' further processing of it.
        If e.KeyCode = Keys.Return Then
            Call ProcessTabKey(Not e.Shift)
            e.Handled = True
        End If
    End Sub
#End Region

#Region "ボタン処理関連"


    Private Sub BtnCalTemp_Click(sender As Object, e As EventArgs) Handles BtnCalTemp.Click
        Call FrmCal_Temp.ShowDialog()
        ' Disposing the default instance after the modal dialog returns makes the next click get a
        ' freshly created form.
        FrmCal_Temp.Dispose()
    End Sub

    Private Sub BtnCalHumi_Click(sender As Object, e As EventArgs) Handles BtnCalHumi.Click
        Call FrmCal_Humi.ShowDialog()
        FrmCal_Humi.Dispose()
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub
#End Region
End Class
