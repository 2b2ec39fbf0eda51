''' <summary>
''' Lists the attached USB devices in the text box when the form loads, or shows an error message
''' when none is found; OK closes the form.
''' </summary>
Public Class FrmUsbConnect

    Private Sub FrmUsbConnect_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim myUsbDeviceCount As Integer
        '/* 名前 */ usb_connect
        '/* 機能 */ USB接続状況を表示する。       
        '/* 入力 */
        '/* 出力 */
        '/* 履歴 */
        '/* 備考 */ なし
        '/*----------------------------------------------------------------------*/
        txtUsb.Text = ""

        myUsbDeviceCount = UsbModule.Usb_GetDeviceCount()
        ' With no device, the box keeps only the error text and the loop is skipped.
        If myUsbDeviceCount = 0 Then                                           'USB接続台数のチェック
            txtUsb.Text = "ｴﾗｰ! (ｺｰﾄﾞ=2)" & vbCrLf & """DEVICE NOT FOUND"""
            Exit Sub
        End If

        ' Devices are numbered from 1 for display, while the description lookup takes the
        ' zero-based index.
        For myLoop = 0 To myUsbDeviceCount - 1
            txtUsb.Text = txtUsb.Text & (myLoop + 1) & "：" & UsbModule.Usb_GetDeviceDescription(myLoop) & vbCrLf
        Next
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
