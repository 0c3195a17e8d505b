''' <summary>
''' Dialog that shows the current conversion settings read from shared variables, with one button to
''' close it and one that, after OK confirmation, deletes the stored settings.
''' </summary>
Public Class 状況


    ''' <summary>
    ''' Parsed from the product version string, but only Major, Minor and Build are shown in the
    ''' label.
    ''' </summary>
    Public VerNo As System.Version = New System.Version(Application.ProductVersion)
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Dispose()
    End Sub

    Private Sub 状況_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ver.Text = "V" & VerNo.Major & "." & VerNo.Minor & "." & VerNo.Build
        out.Text = PathnmWd
        inp.Text = PathnmRD
        ' The "#####" pattern prints the number with no padding or separators, so 1920 becomes
        ' "1920"; a zero value yields an empty string.
        I_sunpo.Text = Format$(FormWidO, "#####") & "  " & Format$(FormHigO, "#####")
        O_sunpo.Text = Format$(ImgWid, "#####") & " " & Format$(ImgHig, "#####")
        flsize.Text = Imgcnd & " " & Imgtype
        fixnm.Text = OutFlPre
        If SwRotateOk Then
            Rotate.Text = "ファイル名にRotateがあればそれに従う"
        Else
            ' A RotateNo of 10 shows the automatic-detection text; any other value is used as an
            ' index into RotateKubun.
            Rotate.Text = "ファイル名のRotateは無視してこの処理で指定したもの　(" & If(RotateNo = 10, "自動判定", RotateKubun(RotateNo)) & ")"
        End If
        ' The three checks are independent: if several flags are set, the last true one decides
        ' the text, and if none are set, the label keeps its designer text.
        If Zentai_TateYoko_Shinai Then zentaikakou.Text = "画像の加工はしない"
        If Zentai_TateYoko_Hiritsu Then zentaikakou.Text = "元画像の縦横比率で圧縮"
        If Zentai_TateYoko_Kyosei Then zentaikakou.Text = "指定したサイズに圧縮"
        If Kiritori_TateYoko_Shinai Then kiritorikakou.Text = "画像の加工はしない"
        If Kiritori_TateYoko_Hiritsu Then kiritorikakou.Text = "元画像の縦横比率で圧縮"
        If Kiritori_TateYoko_Kyosei Then kiritorikakou.Text = "指定したサイズに圧縮"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show("利用環境の保持情報を削除します　よいですか?　再設定は個々設定した値を終了時に保管します", "確認", _
                    MessageBoxButtons.OKCancel) = DialogResult.OK Then
            ' [OK]ボタンがクリックされた時の処理
            DeleteSetting(Reg_Appl, Reg_Key)
        End If
    End Sub
End Class
