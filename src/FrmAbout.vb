Public NotInheritable Class FrmAbout

    '　フォームロード
    Private Sub FrmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'フォームのタイトルの設定
        Me.Text = "バージョン情報"

        '製品名
        lblProductName.Text = My.Application.Info.ProductName

        'バージョン
        Dim iMajor As Integer = My.Application.Info.Version.Major
        Dim iMinor As Integer = My.Application.Info.Version.Minor
        Dim iBuild As Integer = My.Application.Info.Version.Build
        Dim sVersion As String
        ' Build is shown only when nonzero, and the minor part is padded to two digits; the
        ' revision is never used, e.g. 1.2.0 gives "1.02" and 1.2.3 gives "1.02.3".
        If iBuild = 0 Then
            sVersion = iMajor.ToString & "." & iMinor.ToString("00")
        Else
            sVersion = iMajor.ToString & "." & iMinor.ToString("00") & "." & iBuild.ToString
        End If
        Me.lblVersion.Text = "Version " & sVersion

        '商標
        Me.lblCopyright.Text = My.Application.Info.Copyright

        '会社名
        Me.lblCompanyName.Text = My.Application.Info.CompanyName

    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Close()
    End Sub
End Class
