<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 開始
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Yomikomi_basho As System.Windows.Forms.MenuItem
    Friend WithEvents Shori_Option_Set As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents mapsize1024768 As System.Windows.Forms.MenuItem
    Friend WithEvents mapsize12801024 As System.Windows.Forms.MenuItem
    Friend WithEvents mapsize1280800 As System.Windows.Forms.MenuItem
    Friend WithEvents mapsize800600 As System.Windows.Forms.MenuItem
    Friend WithEvents mapsizemax As System.Windows.Forms.MenuItem
    Friend WithEvents Rotate90 As System.Windows.Forms.MenuItem
    Friend WithEvents Rotate0 As System.Windows.Forms.MenuItem
    Friend WithEvents RotateM90 As System.Windows.Forms.MenuItem
    Friend WithEvents Rotate180 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents inp_folder As System.Windows.Forms.MenuItem
    Friend WithEvents wrtbef_kakunin_on As System.Windows.Forms.MenuItem
    Friend WithEvents wrtbef_kakunin_off As System.Windows.Forms.MenuItem
    Friend WithEvents get_file As System.Windows.Forms.MenuItem
    Friend WithEvents get_clip As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents RotateAuto As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.Yomikomi_basho = New System.Windows.Forms.MenuItem
        Me.inp_folder = New System.Windows.Forms.MenuItem
        Me.get_file = New System.Windows.Forms.MenuItem
        Me.get_clip = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.Shori_Option_Set = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mapsize12801024 = New System.Windows.Forms.MenuItem
        Me.mapsize1280800 = New System.Windows.Forms.MenuItem
        Me.mapsize1024768 = New System.Windows.Forms.MenuItem
        Me.mapsize800600 = New System.Windows.Forms.MenuItem
        Me.mapsizemax = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.RotateAuto = New System.Windows.Forms.MenuItem
        Me.Rotate0 = New System.Windows.Forms.MenuItem
        Me.Rotate90 = New System.Windows.Forms.MenuItem
        Me.RotateM90 = New System.Windows.Forms.MenuItem
        Me.Rotate180 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.wrtbef_kakunin_on = New System.Windows.Forms.MenuItem
        Me.wrtbef_kakunin_off = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(4, 15)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(460, 374)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Yomikomi_basho, Me.MenuItem4, Me.Shori_Option_Set, Me.MenuItem1, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem24})
        '
        'Yomikomi_basho
        '
        Me.Yomikomi_basho.Index = 0
        Me.Yomikomi_basho.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.inp_folder, Me.get_file, Me.get_clip})
        Me.Yomikomi_basho.Text = "読込み場所設定"
        '
        'inp_folder
        '
        Me.inp_folder.Index = 0
        Me.inp_folder.Text = "読込むフォルダを指定する"
        '
        'get_file
        '
        Me.get_file.Index = 1
        Me.get_file.Text = "指定したフォルダ内の画像を取り込む"
        '
        'get_clip
        '
        Me.get_clip.Index = 2
        Me.get_clip.Text = "クリップボードから取込む"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3})
        Me.MenuItem4.Text = "書込み場所設定"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "新規または既存フォルダを指定する"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "使用中のフォルダを空にする"
        '
        'Shori_Option_Set
        '
        Me.Shori_Option_Set.Index = 2
        Me.Shori_Option_Set.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.MenuItem9, Me.MenuItem23, Me.MenuItem5, Me.MenuItem17, Me.MenuItem6, Me.MenuItem7})
        Me.Shori_Option_Set.Text = "処理オプション"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 0
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mapsize12801024, Me.mapsize1280800, Me.mapsize1024768, Me.mapsize800600, Me.mapsizemax})
        Me.MenuItem8.Text = "画面サイズ"
        '
        'mapsize12801024
        '
        Me.mapsize12801024.Index = 0
        Me.mapsize12801024.Text = "1280　1024"
        '
        'mapsize1280800
        '
        Me.mapsize1280800.Index = 1
        Me.mapsize1280800.Text = "1280　800"
        '
        'mapsize1024768
        '
        Me.mapsize1024768.Checked = True
        Me.mapsize1024768.Index = 2
        Me.mapsize1024768.Text = "1024 768"
        '
        'mapsize800600
        '
        Me.mapsize800600.Index = 3
        Me.mapsize800600.Text = "800　600"
        '
        'mapsizemax
        '
        Me.mapsizemax.Index = 4
        Me.mapsizemax.Text = "現在の画面設定(最大)"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 1
        Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.RotateAuto, Me.Rotate0, Me.Rotate90, Me.RotateM90, Me.Rotate180, Me.MenuItem21})
        Me.MenuItem9.Text = "回転処理"
        '
        'RotateAuto
        '
        Me.RotateAuto.Checked = True
        Me.RotateAuto.Index = 0
        Me.RotateAuto.Text = "自動判定"
        '
        'Rotate0
        '
        Me.Rotate0.Index = 1
        Me.Rotate0.Text = "回転不要"
        '
        'Rotate90
        '
        Me.Rotate90.Index = 2
        Me.Rotate90.Text = "左横を上に"
        '
        'RotateM90
        '
        Me.RotateM90.Index = 3
        Me.RotateM90.Text = "右横を上に"
        '
        'Rotate180
        '
        Me.Rotate180.Index = 4
        Me.Rotate180.Text = "上下を逆転"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 5
        Me.MenuItem21.Text = "Rotate指定通り"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 2
        Me.MenuItem23.Text = "画像の圧縮方法を設定"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "加工した画像名の固定部分を指定"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 4
        Me.MenuItem17.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.wrtbef_kakunin_on, Me.wrtbef_kakunin_off})
        Me.MenuItem17.Text = "加工画像を書き込み前に確認"
        '
        'wrtbef_kakunin_on
        '
        Me.wrtbef_kakunin_on.Checked = True
        Me.wrtbef_kakunin_on.Index = 0
        Me.wrtbef_kakunin_on.Text = "確認する"
        '
        'wrtbef_kakunin_off
        '
        Me.wrtbef_kakunin_off.Index = 1
        Me.wrtbef_kakunin_off.Text = "確認せずに書き込む"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "加工前の名前をそのまま加工後の名前にする"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "画像情報を表示(表示と非表示を切替える)"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Text = "部分切取処理(中央クリック)"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 4
        Me.MenuItem10.Text = "書込んで次(左クリック)"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 5
        Me.MenuItem11.Text = "飛ばす(右クリック)"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 6
        Me.MenuItem12.Text = "前の画像"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 7
        Me.MenuItem13.Text = "終り"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 8
        Me.MenuItem24.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem25, Me.MenuItem26})
        Me.MenuItem24.Text = "Help"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 0
        Me.MenuItem25.Text = "使い方 Webから"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 1
        Me.MenuItem26.Text = "現在の設定状況"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(4, 15)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(133, 62)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        '開始
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1312, 658)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Menu = Me.MainMenu1
        Me.Name = "開始"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "開始"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
