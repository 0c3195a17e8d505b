<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts as a fresh start of the program would: Module1's fields as at load, the
''' settings the test stores with SaveSetting, and the forms made through My.Forms.
''' </summary>
Public Class アルバム加工Tests
    Implements IDisposable

    ''' <summary>
    ''' A fresh GUID folder for each test instance keeps the input and output folders of different
    ''' tests and runs apart; "N" leaves the GUID as 32 hex digits with no hyphens, so the folder
    ''' name has no punctuation.
    ''' </summary>
    Private ReadOnly Basho As String = Path.Combine(Path.GetTempPath(), "albumkakou-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Nyuryoku As String = Path.Combine(Basho, "in")
    Private ReadOnly Shutsuryoku As String = Path.Combine(Basho, "out")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test: the folders exist
    ''' before any picture is written, and Module1 is reset before any form reads it.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Nyuryoku)
        Directory.CreateDirectory(Shutsuryoku)
        Saikido()
    End Sub

    ''' <summary>
    ''' Setting a My.Forms property to Nothing disposes that form, so the next test's access builds
    ''' a new one; DeleteSetting then clears the stored settings, and the recursive delete removes
    ''' both folders.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        My.Forms.EXIF情報 = Nothing
        My.Forms.状況 = Nothing
        My.Forms.圧縮設定 = Nothing
        My.Forms.切取用画像 = Nothing
        My.Forms.開始 = Nothing
        DeleteSetting(Reg_Appl)
        Directory.Delete(Basho, True)
    End Sub

    ''' <summary>Module1's fields as a new process has them.</summary>
    Private Shared Sub Saikido()
        ' Each public shared field that is not a Const goes back to Nothing, or to the type's
        ' default for value types; literal fields are skipped because SetValue cannot write them.
        For Each Fld As FieldInfo In GetType(Module1).GetFields(BindingFlags.Public Or BindingFlags.Static)
            If Not Fld.IsLiteral Then Fld.SetValue(Nothing, Nothing)
        Next
        ' Running the shared constructor again restores every field that has an initializer;
        ' fields without one keep the default from the loop above, as at a first load.
        GetType(Module1).TypeInitializer.Invoke(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Stores the settings as Put_Output_inf and Put_Input_inf leave them. Hoho is the whole-picture
    ''' mode: "H" 縦横比率, "K" 指定サイズ, "S" 加工しない.
    ''' </summary>
    Private Sub Settei(ByVal Haba As Integer, ByVal Takasa As Integer, ByVal Ookisa As Integer, ByVal Tani As String, ByVal Hoho As String)
        ' Hoho "K" gives "0@1@0", and "H" gives "1@0@0"; any other value, such as "", gives
        ' "0@0@0", so no whole-picture mode is chosen.
        Dim Flags As String = If(Hoho = "H", "1", "0") & "@" & If(Hoho = "K", "1", "0") & "@" & If(Hoho = "S", "1", "0")
        SaveSetting(Reg_Appl, Reg_Key, "output", String.Join("@", Shutsuryoku, "", "0", Ookisa, Tani, "", Haba, Takasa, "0", "1000", "700", "False", Flags, "1@0@0@@@@@@@@@@"))
        SaveSetting(Reg_Appl, Reg_Key, "input", Nyuryoku)
    End Sub

    ''' <summary>Writes a JPEG of coloured 8-pixel blocks, so its size follows the quality.</summary>
    Private Sub Gazou(ByVal Namae As String, ByVal Haba As Integer, ByVal Takasa As Integer)
        ' The seed depends only on the size, so a picture of a given size always gets the same
        ' blocks, and file sizes stay steady between runs.
        Dim Rnd As New Random(Haba * Takasa)
        Using Bmp As New Bitmap(Haba, Takasa), G As Graphics = Graphics.FromImage(Bmp)
            ' The loops run to the edge inclusive; blocks that start at or past the edge are
            ' clipped by the bitmap.
            For x As Integer = 0 To Haba Step 8
                For y As Integer = 0 To Takasa Step 8
                    Using B As New SolidBrush(Color.FromArgb(Rnd.Next(256), Rnd.Next(256), Rnd.Next(256)))
                        G.FillRectangle(B, x, y, 8, 8)
                    End Using
                Next
            Next
            Bmp.Save(Path.Combine(Nyuryoku, Namae), Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>
    ''' Writes 300 x 200 pictures under the given names and starts the program; settings not stored
    ''' by the test are 160 x 120, 10 k, 指定したサイズに圧縮.
    ''' </summary>
    Private Function Kaishi(ByVal ParamArray Namae() As String) As 開始
        ' Each name gets a 300 x 200 picture; call Gazou first for other sizes.
        For Each N As String In Namae
            Gazou(N, 300, 200)
        Next
        ' GetSetting returns "" when nothing is stored, so the defaults apply only when the test
        ' has not called Settei.
        If GetSetting(Reg_Appl, Reg_Key, "output") = "" Then Settei(160, 120, 10, "k", "K")
        ' Show runs the form's Load, where the program reads the settings and the input folder and
        ' shows the first picture.
        My.Forms.開始.Show()
        Return My.Forms.開始
    End Function

    Private Shared Sub Mouse(ByVal Seigyo As Control, ByVal Botan As MouseButtons, Optional ByVal x As Integer = 5, Optional ByVal y As Integer = 5, Optional ByVal Shurui As String = "OnMouseUp")
        ' Calls the protected On... method by reflection, so the control raises its events as for
        ' one real click at (x, y) with no wheel movement.
        GetType(Control).GetMethod(Shurui, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Seigyo, {New MouseEventArgs(Botan, 1, x, y, 0)})
    End Sub

    Private Function Shutsuryoku_Gazou(ByVal Namae As String) As Size
        ' Disposing the image releases the file, which Dispose needs before it can delete the
        ' folder.
        Using Img As Image = Image.FromFile(Path.Combine(Shutsuryoku, Namae))
            Return Img.Size
        End Using
    End Function

    <Fact>
    Public Sub 左クリックで縮小した画像を目安のサイズで書込む()
        Gazou("a.jpg", 800, 600)
        Gazou("b.jpg", 600, 800)
        Gazou("c.jpg", 400, 300)
        Settei(640, 480, 50, "k", "K")
        Dim F As 開始 = Kaishi()
        ' The window title holds the path of the picture shown, so the tests use it to see which
        ' picture is current.
        Assert.Equal(Path.Combine(Nyuryoku, "a.jpg"), F.Text)

        Mouse(F.PictureBox1, MouseButtons.Left)
        Assert.Equal(New Size(640, 480), Shutsuryoku_Gazou("No1.jpg"))
        ' A band around the 50 k target.
        Assert.InRange(New FileInfo(Path.Combine(Shutsuryoku, "No1.jpg")).Length, 35000, 55000)
        Assert.Equal(Path.Combine(Nyuryoku, "b.jpg"), F.Text)

        ' A portrait picture is written with width and height swapped.
        Mouse(F.PictureBox1, MouseButtons.Left)
        Assert.Equal(New Size(480, 640), Shutsuryoku_Gazou("No2.jpg"))
    End Sub

    <Fact>
    Public Sub 圧縮方法と単位で書込む画像が変わる()
        Gazou("a Rotate(90).jpg", 800, 600)
        Gazou("b.jpg", 500, 300)
        Settei(320, 240, 30, "%", "H")
        Dim F As 開始 = Kaishi()
        ' MenuItem21 makes the Rotate(90) in a file name count; Rotate指定通りでファイル名の向きに回す shows the
        ' 300 x 200 picture turned to 200 x 300.
        F.MenuItem21.PerformClick()
        ' 縦横比率: a quarter-turned picture gets the size turned too.
        Mouse(F.PictureBox1, MouseButtons.Left)
        Assert.Equal(New Size(240, 320), Shutsuryoku_Gazou("No1.jpg"))
        ' "%" aims at 30 per cent of the resized picture as first saved (temp.jpg).
        Dim Moto As Long = New FileInfo(Path.Combine(Shutsuryoku, "temp.jpg")).Length
        ' 30 per cent is aimed at, so the check allows 20 to 36 per cent of temp.jpg.
        Assert.InRange(New FileInfo(Path.Combine(Shutsuryoku, "No1.jpg")).Length, Moto * 0.2, Moto * 0.36)

        ' 加工しない: the picture keeps the size it is shown at.
        Zentai_TateYoko_Hiritsu = False
        Zentai_TateYoko_Shinai = True
        Mouse(F.PictureBox1, MouseButtons.Left)
        Assert.Equal(New Size(500, 300), Shutsuryoku_Gazou("No2.jpg"))
    End Sub

    <Fact>
    Public Sub 飛ばすと前の画像()
        Dim F As 開始 = Kaishi("a.jpg", "b.jpg", "c.jpg")
        Mouse(F.PictureBox1, MouseButtons.Right)
        Assert.Equal(Path.Combine(Nyuryoku, "b.jpg"), F.Text)
        F.MenuItem11.PerformClick()
        Assert.Equal(Path.Combine(Nyuryoku, "c.jpg"), F.Text)
        Assert.Empty(Directory.GetFiles(Shutsuryoku, "No*.jpg"))

        F.MenuItem12.PerformClick()
        Assert.Equal(Path.Combine(Nyuryoku, "b.jpg"), F.Text)
        ' A right click beside the picture goes back too, and stops at the first.
        Mouse(F, MouseButtons.Right)
        ' The first click goes from b back to a; the second, already at the first picture, stays
        ' there.
        Mouse(F, MouseButtons.Right)
        Assert.Equal(Path.Combine(Nyuryoku, "a.jpg"), F.Text)
    End Sub

    <Fact>
    Public Sub 終りで保管した設定を次の開始で読む()
        Dim F As 開始 = Kaishi("a.jpg", "b.jpg")
        F.mapsize800600.PerformClick()
        F.wrtbef_kakunin_on.PerformClick()
        ' MenuItem13 ends the run and stores the settings; the temporary file must be gone
        ' afterwards.
        F.MenuItem13.PerformClick()
        Assert.False(File.Exists(Path.Combine(Shutsuryoku, "temporg.jpg")))

        ' Module1 is reset but the stored settings remain, as for a new start of the program.
        Saikido()
        F = Kaishi()
        Assert.Equal(New Size(800, 600), F.Size)
        Assert.True(SwKakouWriteStop)
        Assert.Equal(Nyuryoku, PathnmRD)
        ' With confirmation on, a left click only shows the result; a click on it writes.
        Mouse(F.PictureBox1, MouseButtons.Left)
        Assert.Empty(Directory.GetFiles(Shutsuryoku, "No*.jpg"))
        Mouse(F.PictureBox2, MouseButtons.Left, Shurui:="OnClick")
        Assert.Equal(New Size(160, 120), Shutsuryoku_Gazou("No1.jpg"))
    End Sub

    <Fact>
    Public Sub 圧縮設定のOKで設定を保管して画像を表示する()
        Gazou("a.jpg", 800, 600)
        Gazou("b.jpg", 800, 600)
        ' With size 0 x 0 and all three mode flags "0", the program opens 圧縮設定 on start and
        ' disables the main window until OK.
        Settei(0, 0, 90, "k", "")
        Dim F As 開始 = Kaishi()
        Dim S As 圧縮設定 = My.Forms.圧縮設定
        Assert.True(S.Visible)
        Assert.False(F.Enabled)

        S.Yoko.Text = "320"
        S.Tate.Text = "240"
        S.Flsize.Text = "20"
        S.Zentai_Kyosei.Checked = True
        S.Button1.PerformClick()
        Assert.True(F.Enabled And F.Visible)
        Assert.Equal(Path.Combine(Nyuryoku, "a.jpg"), F.Text)
        ' Checking 指定サイズに圧縮 stores the mode flags as "0@1@0".
        Assert.Contains("@20@k@@320@240@0@1000@700@False@0@1@0@", GetSetting(Reg_Appl, Reg_Key, "output"))

        Mouse(F.PictureBox1, MouseButtons.Left)
        Assert.Equal(New Size(320, 240), Shutsuryoku_Gazou("No1.jpg"))
        Assert.InRange(New FileInfo(Path.Combine(Shutsuryoku, "No1.jpg")).Length, 14000, 22000)

        F.MenuItem26.PerformClick()
        Assert.Equal("320 240", My.Forms.状況.O_sunpo.Text)
        Assert.Equal("20 k", My.Forms.状況.flsize.Text)
        Assert.Equal("指定したサイズに圧縮", My.Forms.状況.zentaikakou.Text)
    End Sub

    <Fact>
    Public Sub 画像情報の表示を切替える()
        ' exif.jpg is copied from the data folder beside the test assembly; its tags give the text
        ' expected below.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "exif.jpg"), Path.Combine(Nyuryoku, "a.jpg"))
        Dim F As 開始 = Kaishi("b.jpg")
        F.MenuItem7.PerformClick()
        Dim E As EXIF情報 = My.Forms.EXIF情報
        Assert.True(E.Visible)
        Assert.Equal(Path.Combine(Nyuryoku, "a.jpg"), E.Label2.Text)
        Assert.Equal(String.Join(vbCrLf, "メーカー:TestMaker", "モデル:TM-1", "撮影日時:2026:12:01 10:20:30", "幅:64   縦:48", "縦向き(左が上)", "レンズF値(絞):  F5.66", "容量　586バイト"), E.Label1.Text)
        ' The first field of "Option" records whether the EXIF window is on.
        Assert.Equal("ON,,,,,", GetSetting(Reg_Appl, Reg_Key, "Option"))

        F.MenuItem7.PerformClick()
        Assert.True(E.IsDisposed)
        Assert.Equal("OFF,,,,,", GetSetting(Reg_Appl, Reg_Key, "Option"))
    End Sub

    <Fact>
    Public Sub 画像情報の表示なしで自動判定はEXIFの向きに回す()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "exif.jpg"), Path.Combine(Nyuryoku, "a.jpg"))
        Dim F As 開始 = Kaishi("b.jpg")
        ' The copied picture is 64 x 48 with a left-is-top orientation, so automatic rotation
        ' shows it as 48 x 64; b.jpg has no such tag and stays 300 x 200.
        F.RotateAuto.PerformClick()
        Assert.Equal(New Size(48, 64), F.PictureBox1.Image.Size)
        Mouse(F.PictureBox1, MouseButtons.Right)
        Assert.Equal(New Size(300, 200), F.PictureBox1.Image.Size)
    End Sub

    <Fact>
    Public Sub Rotate指定通りでファイル名の向きに回す()
        Dim F As 開始 = Kaishi("x Rotate(90).jpg", "y.jpg")
        F.MenuItem21.PerformClick()
        Assert.Equal(New Size(200, 300), F.PictureBox1.Image.Size)

        F.MenuItem1.PerformClick()
        ' The cutting window gets the picture already turned.
        Assert.Equal(New Size(200, 300), My.Forms.切取用画像.PictureBox3.Image.Size)
    End Sub

    <Fact>
    Public Sub 表示中の大きな画像を回転処理で回して書込む()
        Gazou("a.jpg", 900, 1400)
        Gazou("b.jpg", 800, 600)
        Settei(640, 480, 50, "k", "K")
        Dim F As 開始 = Kaishi()
        ' Turned, 900 x 1400 becomes 1400 x 900, which is landscape, so it is written at 640 x 480
        ' and not swapped.
        F.Rotate90.PerformClick()
        Assert.Equal(Path.Combine(Nyuryoku, "a.jpg"), F.Text)
        Mouse(F.PictureBox1, MouseButtons.Left)
        Assert.Equal(New Size(640, 480), Shutsuryoku_Gazou("No1.jpg"))
        Assert.Equal(Path.Combine(Nyuryoku, "b.jpg"), F.Text)
    End Sub

    <Fact>
    Public Sub 空のクリップボードでクリップモードに切替える()
        Dim F As 開始 = Kaishi("a.jpg")
        ' With an empty clipboard the menu only changes its text; the left click on the window
        ' then turns clip mode on.
        F.get_clip.PerformClick()
        Assert.Equal("クリップからの画像を書込む", F.MenuItem10.Text)
        Mouse(F, MouseButtons.Left)
        Assert.True(Sw_ClipMode)
        ' Writing the picture still shown, with no new one on the clipboard, leaves a window that
        ' paints.
        Mouse(F.PictureBox1, MouseButtons.Left)
        Assert.Equal(New Size(160, 120), Shutsuryoku_Gazou("No1.jpg"))
        Using B As New Bitmap(F.Width, F.Height)
            ' Passes if painting the window does not throw.
            F.PictureBox1.DrawToBitmap(B, New Rectangle(0, 0, F.Width, F.Height))
        End Using
    End Sub

    <Fact>
    Public Sub 画面サイズを変えても今の画像()
        Dim F As 開始 = Kaishi("a.jpg", "b.jpg", "c.jpg")
        Mouse(F.PictureBox1, MouseButtons.Right)
        F.mapsize800600.PerformClick()
        Assert.Equal(Path.Combine(Nyuryoku, "b.jpg"), F.Text)
        Assert.Equal(New Size(800, 600), F.Size)
    End Sub

    <Fact>
    Public Sub 自動判定の回転を設定状況に表示する()
        SaveSetting(Reg_Appl, Reg_Key, "Option", "ON,,,,,")
        Dim F As 開始 = Kaishi("a.jpg", "b.jpg")
        F.MenuItem26.PerformClick()
        Assert.Equal("ファイル名のRotateは無視してこの処理で指定したもの　(自動判定)", My.Forms.状況.Rotate.Text)
    End Sub

    <Fact>
    Public Sub サブフォルダの画像も名前順に読む()
        Directory.CreateDirectory(Path.Combine(Nyuryoku, "sub"))
        Gazou(Path.Combine("sub", "b.jpg"), 300, 200)
        File.WriteAllText(Path.Combine(Nyuryoku, "memo.txt"), "")
        Kaishi("a.jpg", "c.jpg")
        Assert.Equal(3L, Istr)
        ' Istr is 3 and the subfolder picture is at index 3, so memo.txt is left out and sub\b.jpg
        ' sorts after c.jpg by full path.
        Assert.Equal(Path.Combine(Nyuryoku, "sub", "b.jpg"), Str_flnm(3))
    End Sub

    <Fact>
    Public Sub 切取った部分を書込んで同じ画像に戻る()
        Dim F As 開始 = Kaishi("a.jpg", "b.jpg")
        ' A middle click opens the cutting window; dragging from (10, 20) to (110, 70) cuts 100 x
        ' 50.
        Mouse(F.PictureBox1, MouseButtons.Middle)
        Dim K As 切取用画像 = My.Forms.切取用画像
        Mouse(K.PictureBox3, MouseButtons.Left, 10, 20, "OnMouseDown")
        Mouse(K.PictureBox3, MouseButtons.Left, 110, 70)
        Assert.Equal(New Size(100, 50), K.PictureBox2.Image.Size)
        K.MenuItem4.PerformClick()
        Assert.True(K.IsDisposed)

        Mouse(F.PictureBox1, MouseButtons.Left)
        Assert.Equal(New Size(160, 120), Shutsuryoku_Gazou("No1.jpg"))
        ' Writing the part does not move on: a.jpg is still shown.
        Assert.Equal(Path.Combine(Nyuryoku, "a.jpg"), F.Text)

        ' A turned picture: zooming out after cutting keeps the part for the main window.
        F.Rotate90.PerformClick()
        Mouse(F.PictureBox1, MouseButtons.Middle)
        K = My.Forms.切取用画像
        Mouse(K.PictureBox3, MouseButtons.Left, 10, 20, "OnMouseDown")
        Mouse(K.PictureBox3, MouseButtons.Left, 110, 70)
        ' MenuItem2 zooms out; the part cut before it must still reach the main window after
        ' MenuItem4.
        K.MenuItem2.PerformClick()
        K.MenuItem4.PerformClick()
        Assert.Equal(New Size(100, 50), F.PictureBox1.Image.Size)
    End Sub

    <Fact>
    Public Sub 元の名前のまま書込む()
        Dim F As 開始 = Kaishi("a.jpg", "b.jpg")
        ' The output then keeps the input name instead of No1.jpg.
        Sw_Name_Sonomama = True
        Mouse(F.PictureBox1, MouseButtons.Left)
        Assert.Equal(New Size(160, 120), Shutsuryoku_Gazou("a.jpg"))
    End Sub
End Class
