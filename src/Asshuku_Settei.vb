Public Class 圧縮設定

    Private Sub 圧縮設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Yoko.Text = ImgWidO
        Tate.Text = ImgHigO
        Flsize.Text = Imgcnd
        Tani.SelectedItem = Imgtype
        ' No flag is set on a first run; the designer's choice is then shown.
        If Zentai_TateYoko_Shinai Then Zentai_Shinai.Checked = True
        If Zentai_TateYoko_Hiritsu Then Zentai_Hiritsu.Checked = True
        If Zentai_TateYoko_Kyosei Then Zentai_Kyosei.Checked = True
        If Kiritori_TateYoko_Shinai Then Kiritori_Shinai.Checked = True
        If Kiritori_TateYoko_Hiritsu Then Kiritori_Hiritsu.Checked = True
        If Kiritori_TateYoko_Kyosei Then Kiritori_Kyosei.Checked = True
    End Sub

    ''' <summary>
    ''' Stores the settings, brings the hidden main form back at its window size and shows the
    ''' current picture again (the first one on a first run).
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not (IsNumeric(Yoko.Text) And IsNumeric(Tate.Text) And IsNumeric(Flsize.Text)) Then
            MessageBox.Show("画像の幅と高さ、ファイルサイズを数字で指定してください", "圧縮設定")
            Exit Sub
        End If
        ImgWidO = Yoko.Text
        ImgWid = ImgWidO
        ImgHigO = Tate.Text
        ImgHig = ImgHigO
        Imgcnd = Flsize.Text
        Imgtype = Tani.Text
        Zentai_TateYoko_Shinai = Zentai_Shinai.Checked
        Zentai_TateYoko_Hiritsu = Zentai_Hiritsu.Checked
        Zentai_TateYoko_Kyosei = Zentai_Kyosei.Checked
        Kiritori_TateYoko_Shinai = Kiritori_Shinai.Checked
        Kiritori_TateYoko_Hiritsu = Kiritori_Hiritsu.Checked
        Kiritori_TateYoko_Kyosei = Kiritori_Kyosei.Checked
        Put_Output_inf()

        開始.Enabled = True
        開始.Width = FormWidO
        開始.Height = FormHigO
        開始.Visible = True
        Jstr = Jstr - 1
        開始.Load_Image()
        Me.Close()
    End Sub
End Class
