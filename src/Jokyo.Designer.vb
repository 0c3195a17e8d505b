<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 状況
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ver = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.inp = New System.Windows.Forms.Label()
        Me.out = New System.Windows.Forms.Label()
        Me.I_sunpo = New System.Windows.Forms.Label()
        Me.O_sunpo = New System.Windows.Forms.Label()
        Me.flsize = New System.Windows.Forms.Label()
        Me.fixnm = New System.Windows.Forms.Label()
        Me.Rotate = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.zentaikakou = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.kiritorikakou = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(437, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(82, 28)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "閉じる"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(91, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(317, 21)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "アルバム加工　利用環境設定状況"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(105, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "バージョン"
        '
        'ver
        '
        Me.ver.AutoSize = True
        Me.ver.Location = New System.Drawing.Point(335, 77)
        Me.ver.Name = "ver"
        Me.ver.Size = New System.Drawing.Size(21, 12)
        Me.ver.TabIndex = 3
        Me.ver.Text = "ver"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(105, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "画像を取り込みフォルダ　入力"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(105, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(139, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "画像を書込むフォルダ　出力"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(105, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "画面のサイズ　表示画面"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(105, 217)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "加工する画像のサイズ"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(105, 254)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(146, 12)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "加工後のファイルサイズ(目安)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(105, 295)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(190, 12)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "加工した画像につける名前の固定部分"
        '
        'inp
        '
        Me.inp.AutoSize = True
        Me.inp.Location = New System.Drawing.Point(335, 112)
        Me.inp.Name = "inp"
        Me.inp.Size = New System.Drawing.Size(20, 12)
        Me.inp.TabIndex = 10
        Me.inp.Text = "inp"
        '
        'out
        '
        Me.out.AutoSize = True
        Me.out.Location = New System.Drawing.Point(335, 144)
        Me.out.Name = "out"
        Me.out.Size = New System.Drawing.Size(21, 12)
        Me.out.TabIndex = 11
        Me.out.Text = "out"
        '
        'I_sunpo
        '
        Me.I_sunpo.AutoSize = True
        Me.I_sunpo.Location = New System.Drawing.Point(335, 180)
        Me.I_sunpo.Name = "I_sunpo"
        Me.I_sunpo.Size = New System.Drawing.Size(42, 12)
        Me.I_sunpo.TabIndex = 12
        Me.I_sunpo.Text = "I_sunpo"
        '
        'O_sunpo
        '
        Me.O_sunpo.AutoSize = True
        Me.O_sunpo.Location = New System.Drawing.Point(335, 217)
        Me.O_sunpo.Name = "O_sunpo"
        Me.O_sunpo.Size = New System.Drawing.Size(47, 12)
        Me.O_sunpo.TabIndex = 13
        Me.O_sunpo.Text = "O_sunpo"
        '
        'flsize
        '
        Me.flsize.AutoSize = True
        Me.flsize.Location = New System.Drawing.Point(335, 254)
        Me.flsize.Name = "flsize"
        Me.flsize.Size = New System.Drawing.Size(32, 12)
        Me.flsize.TabIndex = 14
        Me.flsize.Text = "flsize"
        '
        'fixnm
        '
        Me.fixnm.AutoSize = True
        Me.fixnm.Location = New System.Drawing.Point(335, 295)
        Me.fixnm.Name = "fixnm"
        Me.fixnm.Size = New System.Drawing.Size(33, 12)
        Me.fixnm.TabIndex = 15
        Me.fixnm.Text = "fixnm"
        '
        'Rotate
        '
        Me.Rotate.AutoSize = True
        Me.Rotate.Location = New System.Drawing.Point(335, 333)
        Me.Rotate.Name = "Rotate"
        Me.Rotate.Size = New System.Drawing.Size(39, 12)
        Me.Rotate.TabIndex = 16
        Me.Rotate.Text = "Rotate"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(105, 333)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 12)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "画像の回転処理"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(105, 370)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 12)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "画像全体の圧縮方法"
        '
        'zentaikakou
        '
        Me.zentaikakou.AutoSize = True
        Me.zentaikakou.Location = New System.Drawing.Point(335, 370)
        Me.zentaikakou.Name = "zentaikakou"
        Me.zentaikakou.Size = New System.Drawing.Size(65, 12)
        Me.zentaikakou.TabIndex = 19
        Me.zentaikakou.Text = "zentaikakou"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(566, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 28)
        Me.Button2.TabIndex = 20
        Me.Button2.Text = "再設定"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(105, 405)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(111, 12)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "切取画像の圧縮方法"
        '
        'kiritorikakou
        '
        Me.kiritorikakou.AutoSize = True
        Me.kiritorikakou.Location = New System.Drawing.Point(333, 405)
        Me.kiritorikakou.Name = "kiritorikakou"
        Me.kiritorikakou.Size = New System.Drawing.Size(68, 12)
        Me.kiritorikakou.TabIndex = 22
        Me.kiritorikakou.Text = "kiritorikakou"
        '
        '状況
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(695, 490)
        Me.Controls.Add(Me.kiritorikakou)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.zentaikakou)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Rotate)
        Me.Controls.Add(Me.fixnm)
        Me.Controls.Add(Me.flsize)
        Me.Controls.Add(Me.O_sunpo)
        Me.Controls.Add(Me.I_sunpo)
        Me.Controls.Add(Me.out)
        Me.Controls.Add(Me.inp)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ver)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "状況"
        Me.Text = "状況"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ver As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents inp As System.Windows.Forms.Label
    Friend WithEvents out As System.Windows.Forms.Label
    Friend WithEvents I_sunpo As System.Windows.Forms.Label
    Friend WithEvents O_sunpo As System.Windows.Forms.Label
    Friend WithEvents flsize As System.Windows.Forms.Label
    Friend WithEvents fixnm As System.Windows.Forms.Label
    Friend WithEvents Rotate As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents zentaikakou As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents kiritorikakou As System.Windows.Forms.Label
End Class
