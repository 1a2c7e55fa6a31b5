<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuTest
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuTest))
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(387, 12)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "学習の方法は≪日本語の表示≫→≪選択肢の中からタイ語を選択≫になります"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 12)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "実力テストを開始します。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(233, 12)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "次の中から興味の有るジャンルを選択してください"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(432, 336)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(352, 30)
        Me.Button14.TabIndex = 30
        Me.Button14.Text = "政治・経済と社会"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(432, 297)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(352, 30)
        Me.Button13.TabIndex = 29
        Me.Button13.Text = "生き物と自然"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(432, 263)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(352, 30)
        Me.Button12.TabIndex = 28
        Me.Button12.Text = "趣味と娯楽"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(432, 225)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(352, 30)
        Me.Button11.TabIndex = 27
        Me.Button11.Text = "日々の外出"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(432, 187)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(352, 30)
        Me.Button10.TabIndex = 26
        Me.Button10.Text = "観光と宿泊"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(432, 150)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(352, 30)
        Me.Button9.TabIndex = 25
        Me.Button9.Text = "教育と仕事"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(432, 113)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(352, 30)
        Me.Button8.TabIndex = 24
        Me.Button8.Text = "乗り物に関することば"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(32, 336)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(352, 30)
        Me.Button7.TabIndex = 23
        Me.Button7.Text = "衣服とオシャレ・身だしなみに関することば"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(32, 298)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(352, 30)
        Me.Button6.TabIndex = 22
        Me.Button6.Text = "食べるに関することば"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(32, 261)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(352, 30)
        Me.Button5.TabIndex = 21
        Me.Button5.Text = "住まいに関することば"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(32, 224)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(352, 30)
        Me.Button4.TabIndex = 20
        Me.Button4.Text = "人間関係"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(32, 187)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(352, 30)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "心と身体"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(32, 150)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(352, 30)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "数・時・暦"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(32, 113)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(352, 30)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "基本単語"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmMenuTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(817, 400)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmMenuTest"
        Me.Text = "frmMenuTest"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
