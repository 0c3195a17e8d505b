<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 圧縮設定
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Yoko = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Tate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Flsize = New System.Windows.Forms.TextBox()
        Me.Tani = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Zentai_Shinai = New System.Windows.Forms.RadioButton()
        Me.Zentai_Hiritsu = New System.Windows.Forms.RadioButton()
        Me.Zentai_Kyosei = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Kiritori_Shinai = New System.Windows.Forms.RadioButton()
        Me.Kiritori_Hiritsu = New System.Windows.Forms.RadioButton()
        Me.Kiritori_Kyosei = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "加工する画像のサイズ"
        '
        'Yoko
        '
        Me.Yoko.Location = New System.Drawing.Point(200, 24)
        Me.Yoko.Name = "Yoko"
        Me.Yoko.Size = New System.Drawing.Size(60, 19)
        Me.Yoko.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(266, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "×"
        '
        'Tate
        '
        Me.Tate.Location = New System.Drawing.Point(283, 24)
        Me.Tate.Name = "Tate"
        Me.Tate.Size = New System.Drawing.Size(60, 19)
        Me.Tate.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "加工後のファイルサイズ(目安)"
        '
        'Flsize
        '
        Me.Flsize.Location = New System.Drawing.Point(200, 59)
        Me.Flsize.Name = "Flsize"
        Me.Flsize.Size = New System.Drawing.Size(60, 19)
        Me.Flsize.TabIndex = 5
        '
        'Tani
        '
        Me.Tani.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Tani.FormattingEnabled = True
        Me.Tani.Items.AddRange(New Object() {"k", "%"})
        Me.Tani.Location = New System.Drawing.Point(266, 59)
        Me.Tani.Name = "Tani"
        Me.Tani.Size = New System.Drawing.Size(40, 20)
        Me.Tani.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(200, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(245, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "k = 千バイト　% = 縮小した画像のサイズに対する割合"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Zentai_Shinai)
        Me.GroupBox1.Controls.Add(Me.Zentai_Hiritsu)
        Me.GroupBox1.Controls.Add(Me.Zentai_Kyosei)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 112)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 100)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.Text = "画像全体の圧縮方法"
        '
        'Zentai_Shinai
        '
        Me.Zentai_Shinai.AutoSize = True
        Me.Zentai_Shinai.Location = New System.Drawing.Point(16, 20)
        Me.Zentai_Shinai.Name = "Zentai_Shinai"
        Me.Zentai_Shinai.Size = New System.Drawing.Size(190, 16)
        Me.Zentai_Shinai.TabIndex = 0
        Me.Zentai_Shinai.Text = "画像の加工はしない"
        '
        'Zentai_Hiritsu
        '
        Me.Zentai_Hiritsu.AutoSize = True
        Me.Zentai_Hiritsu.Location = New System.Drawing.Point(16, 45)
        Me.Zentai_Hiritsu.Name = "Zentai_Hiritsu"
        Me.Zentai_Hiritsu.Size = New System.Drawing.Size(190, 16)
        Me.Zentai_Hiritsu.TabIndex = 1
        Me.Zentai_Hiritsu.Text = "元画像の縦横比率で圧縮"
        '
        'Zentai_Kyosei
        '
        Me.Zentai_Kyosei.AutoSize = True
        Me.Zentai_Kyosei.Checked = True
        Me.Zentai_Kyosei.Location = New System.Drawing.Point(16, 70)
        Me.Zentai_Kyosei.Name = "Zentai_Kyosei"
        Me.Zentai_Kyosei.Size = New System.Drawing.Size(190, 16)
        Me.Zentai_Kyosei.TabIndex = 2
        Me.Zentai_Kyosei.Text = "指定したサイズに圧縮"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Kiritori_Shinai)
        Me.GroupBox2.Controls.Add(Me.Kiritori_Hiritsu)
        Me.GroupBox2.Controls.Add(Me.Kiritori_Kyosei)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 225)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 100)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.Text = "切取画像の圧縮方法"
        '
        'Kiritori_Shinai
        '
        Me.Kiritori_Shinai.AutoSize = True
        Me.Kiritori_Shinai.Location = New System.Drawing.Point(16, 20)
        Me.Kiritori_Shinai.Name = "Kiritori_Shinai"
        Me.Kiritori_Shinai.Size = New System.Drawing.Size(190, 16)
        Me.Kiritori_Shinai.TabIndex = 0
        Me.Kiritori_Shinai.Text = "画像の加工はしない"
        '
        'Kiritori_Hiritsu
        '
        Me.Kiritori_Hiritsu.AutoSize = True
        Me.Kiritori_Hiritsu.Checked = True
        Me.Kiritori_Hiritsu.Location = New System.Drawing.Point(16, 45)
        Me.Kiritori_Hiritsu.Name = "Kiritori_Hiritsu"
        Me.Kiritori_Hiritsu.Size = New System.Drawing.Size(190, 16)
        Me.Kiritori_Hiritsu.TabIndex = 1
        Me.Kiritori_Hiritsu.Text = "元画像の縦横比率で圧縮"
        '
        'Kiritori_Kyosei
        '
        Me.Kiritori_Kyosei.AutoSize = True
        Me.Kiritori_Kyosei.Location = New System.Drawing.Point(16, 70)
        Me.Kiritori_Kyosei.Name = "Kiritori_Kyosei"
        Me.Kiritori_Kyosei.Size = New System.Drawing.Size(190, 16)
        Me.Kiritori_Kyosei.TabIndex = 2
        Me.Kiritori_Kyosei.Text = "指定したサイズに圧縮"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(350, 340)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 28)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        '圧縮設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 385)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Tani)
        Me.Controls.Add(Me.Flsize)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Tate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Yoko)
        Me.Controls.Add(Me.Label1)
        Me.Name = "圧縮設定"
        Me.Text = "画像の圧縮方法を設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Yoko As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Tate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Flsize As System.Windows.Forms.TextBox
    Friend WithEvents Tani As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Zentai_Shinai As System.Windows.Forms.RadioButton
    Friend WithEvents Zentai_Hiritsu As System.Windows.Forms.RadioButton
    Friend WithEvents Zentai_Kyosei As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Kiritori_Shinai As System.Windows.Forms.RadioButton
    Friend WithEvents Kiritori_Hiritsu As System.Windows.Forms.RadioButton
    Friend WithEvents Kiritori_Kyosei As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
