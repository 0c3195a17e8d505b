<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommandMenu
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label1a = New System.Windows.Forms.Label
        Me.Label1b = New System.Windows.Forms.Label
        Me.Label1c = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(48, 73)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 26)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "書込んで次に"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(48, 164)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(102, 26)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "飛ばして次に"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(48, 196)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(102, 26)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "最初に戻る"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(48, 260)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(155, 26)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "再描画(切取りのやり直し)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(48, 292)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(155, 26)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "クリップボートから取込む"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(48, 324)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(102, 26)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "おわり"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(48, 356)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(102, 26)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "マニュアル"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(48, 228)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(102, 26)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "一画面戻る"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label1a
        '
        Me.Label1a.AutoSize = True
        Me.Label1a.Location = New System.Drawing.Point(91, 102)
        Me.Label1a.Name = "Label1a"
        Me.Label1a.Size = New System.Drawing.Size(112, 12)
        Me.Label1a.TabIndex = 8
        Me.Label1a.Text = "加工した画像(左上)を"
        '
        'Label1b
        '
        Me.Label1b.AutoSize = True
        Me.Label1b.Location = New System.Drawing.Point(91, 114)
        Me.Label1b.Name = "Label1b"
        Me.Label1b.Size = New System.Drawing.Size(97, 12)
        Me.Label1b.TabIndex = 9
        Me.Label1b.Text = "クリックすると書込み"
        '
        'Label1c
        '
        Me.Label1c.AutoSize = True
        Me.Label1c.Location = New System.Drawing.Point(91, 126)
        Me.Label1c.Name = "Label1c"
        Me.Label1c.Size = New System.Drawing.Size(100, 12)
        Me.Label1c.TabIndex = 10
        Me.Label1c.Text = "×で閉じるとスキップ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(61, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 24)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "コマンド"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(200, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Version"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(199, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "最後"
        '
        'CommandMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(264, 412)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1c)
        Me.Controls.Add(Me.Label1b)
        Me.Controls.Add(Me.Label1a)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "CommandMenu"
        Me.Text = "CommandMenu"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label1a As System.Windows.Forms.Label
    Friend WithEvents Label1b As System.Windows.Forms.Label
    Friend WithEvents Label1c As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
