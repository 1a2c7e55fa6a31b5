<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLearn
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLearn))
        Me.lbThai = New System.Windows.Forms.Label
        Me.lbPhonetic = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbThaiKana = New System.Windows.Forms.Label
        Me.lbJpKana = New System.Windows.Forms.Label
        Me.lbJudge = New System.Windows.Forms.Label
        Me.lbWordCnt = New System.Windows.Forms.Label
        Me.lbCategory = New System.Windows.Forms.Label
        Me.tbJp = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbShowThai = New System.Windows.Forms.CheckBox
        Me.cbShowPhon = New System.Windows.Forms.CheckBox
        Me.cbShowThaiKana = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.btImprove = New System.Windows.Forms.Button
        Me.tbComment = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lbThai
        '
        Me.lbThai.AutoSize = True
        Me.lbThai.Font = New System.Drawing.Font("Tahoma", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbThai.ForeColor = System.Drawing.Color.Blue
        Me.lbThai.Location = New System.Drawing.Point(116, 123)
        Me.lbThai.Name = "lbThai"
        Me.lbThai.Size = New System.Drawing.Size(172, 42)
        Me.lbThai.TabIndex = 1
        Me.lbThai.Text = "タイ語表示"
        '
        'lbPhonetic
        '
        Me.lbPhonetic.AutoSize = True
        Me.lbPhonetic.Font = New System.Drawing.Font("Thai Phonetic YK", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbPhonetic.Location = New System.Drawing.Point(117, 169)
        Me.lbPhonetic.Name = "lbPhonetic"
        Me.lbPhonetic.Size = New System.Drawing.Size(192, 27)
        Me.lbPhonetic.TabIndex = 2
        Me.lbPhonetic.Text = "phonetic symbol"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(245, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "次の語句の意味を入力してください（ローマ字入力）"
        '
        'lbThaiKana
        '
        Me.lbThaiKana.AutoSize = True
        Me.lbThaiKana.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbThaiKana.Location = New System.Drawing.Point(123, 200)
        Me.lbThaiKana.Name = "lbThaiKana"
        Me.lbThaiKana.Size = New System.Drawing.Size(120, 16)
        Me.lbThaiKana.TabIndex = 5
        Me.lbThaiKana.Text = "タイ語カナ表示"
        '
        'lbJpKana
        '
        Me.lbJpKana.AutoSize = True
        Me.lbJpKana.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbJpKana.ForeColor = System.Drawing.Color.Blue
        Me.lbJpKana.Location = New System.Drawing.Point(119, 250)
        Me.lbJpKana.Name = "lbJpKana"
        Me.lbJpKana.Size = New System.Drawing.Size(143, 19)
        Me.lbJpKana.TabIndex = 6
        Me.lbJpKana.Text = "日本語かな表示"
        '
        'lbJudge
        '
        Me.lbJudge.AutoSize = True
        Me.lbJudge.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbJudge.ForeColor = System.Drawing.Color.Red
        Me.lbJudge.Location = New System.Drawing.Point(48, 240)
        Me.lbJudge.Name = "lbJudge"
        Me.lbJudge.Size = New System.Drawing.Size(55, 37)
        Me.lbJudge.TabIndex = 7
        Me.lbJudge.Text = "○"
        '
        'lbWordCnt
        '
        Me.lbWordCnt.AutoSize = True
        Me.lbWordCnt.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbWordCnt.ForeColor = System.Drawing.Color.Blue
        Me.lbWordCnt.Location = New System.Drawing.Point(339, 8)
        Me.lbWordCnt.Name = "lbWordCnt"
        Me.lbWordCnt.Size = New System.Drawing.Size(266, 16)
        Me.lbWordCnt.TabIndex = 10
        Me.lbWordCnt.Text = "インデックス番号/総単語数（サブカテゴリ）"
        '
        'lbCategory
        '
        Me.lbCategory.AutoSize = True
        Me.lbCategory.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbCategory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbCategory.Location = New System.Drawing.Point(11, 11)
        Me.lbCategory.Name = "lbCategory"
        Me.lbCategory.Size = New System.Drawing.Size(235, 16)
        Me.lbCategory.TabIndex = 11
        Me.lbCategory.Text = "カテゴリ表示（大カテゴリ - 中カテゴリ)"
        '
        'tbJp
        '
        Me.tbJp.BackColor = System.Drawing.SystemColors.Control
        Me.tbJp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbJp.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.tbJp.Location = New System.Drawing.Point(123, 290)
        Me.tbJp.Multiline = True
        Me.tbJp.Name = "tbJp"
        Me.tbJp.ReadOnly = True
        Me.tbJp.Size = New System.Drawing.Size(530, 52)
        Me.tbJp.TabIndex = 0
        Me.tbJp.TabStop = False
        Me.tbJp.Text = "日本語表示"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(373, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "複数の意味が存在する場合は、現在のカテゴリに適した意味を入力してくださ" & _
            "い"
        '
        'cbShowThai
        '
        Me.cbShowThai.AutoSize = True
        Me.cbShowThai.Checked = True
        Me.cbShowThai.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowThai.Location = New System.Drawing.Point(21, 141)
        Me.cbShowThai.Name = "cbShowThai"
        Me.cbShowThai.Size = New System.Drawing.Size(67, 16)
        Me.cbShowThai.TabIndex = 13
        Me.cbShowThai.Text = "表示する"
        Me.cbShowThai.UseVisualStyleBackColor = True
        '
        'cbShowPhon
        '
        Me.cbShowPhon.AutoSize = True
        Me.cbShowPhon.Checked = True
        Me.cbShowPhon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowPhon.Location = New System.Drawing.Point(21, 177)
        Me.cbShowPhon.Name = "cbShowPhon"
        Me.cbShowPhon.Size = New System.Drawing.Size(67, 16)
        Me.cbShowPhon.TabIndex = 14
        Me.cbShowPhon.Text = "表示する"
        Me.cbShowPhon.UseVisualStyleBackColor = True
        '
        'cbShowThaiKana
        '
        Me.cbShowThaiKana.AutoSize = True
        Me.cbShowThaiKana.Checked = True
        Me.cbShowThaiKana.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowThaiKana.Location = New System.Drawing.Point(21, 199)
        Me.cbShowThaiKana.Name = "cbShowThaiKana"
        Me.cbShowThaiKana.Size = New System.Drawing.Size(67, 16)
        Me.cbShowThaiKana.TabIndex = 15
        Me.cbShowThaiKana.Text = "表示する"
        Me.cbShowThaiKana.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(237, 12)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "入力された頭の１文字又は２文字で判定されます"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(437, 521)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(184, 12)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "ESCキーで画面を閉じることができます"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(437, 505)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(235, 12)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "答えがわからない時はENTERキーを押してください"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Teal
        Me.Label6.Location = New System.Drawing.Point(17, 521)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(284, 12)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "なるだけ『タイ文字』又は『発音記号』を見るようにしてください"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Teal
        Me.Label7.Location = New System.Drawing.Point(4, 503)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(232, 12)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "※『カタカナ表記』ではタイ語の声調を表せません"
        '
        'btImprove
        '
        Me.btImprove.Location = New System.Drawing.Point(494, 6)
        Me.btImprove.Name = "btImprove"
        Me.btImprove.Size = New System.Drawing.Size(173, 23)
        Me.btImprove.TabIndex = 22
        Me.btImprove.TabStop = False
        Me.btImprove.Text = "この問題の改善に協力する"
        Me.btImprove.UseVisualStyleBackColor = True
        '
        'tbComment
        '
        Me.tbComment.BackColor = System.Drawing.SystemColors.Control
        Me.tbComment.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbComment.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tbComment.Location = New System.Drawing.Point(117, 353)
        Me.tbComment.Multiline = True
        Me.tbComment.Name = "tbComment"
        Me.tbComment.ReadOnly = True
        Me.tbComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbComment.Size = New System.Drawing.Size(530, 116)
        Me.tbComment.TabIndex = 23
        Me.tbComment.TabStop = False
        Me.tbComment.Text = "解説"
        '
        'frmLearn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 539)
        Me.Controls.Add(Me.tbComment)
        Me.Controls.Add(Me.btImprove)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbShowThaiKana)
        Me.Controls.Add(Me.cbShowPhon)
        Me.Controls.Add(Me.cbShowThai)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbJp)
        Me.Controls.Add(Me.lbCategory)
        Me.Controls.Add(Me.lbWordCnt)
        Me.Controls.Add(Me.lbJudge)
        Me.Controls.Add(Me.lbJpKana)
        Me.Controls.Add(Me.lbThaiKana)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbPhonetic)
        Me.Controls.Add(Me.lbThai)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmLearn"
        Me.Text = "タイ語学習ソフト -=タイリンガル【単語編】=-"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbThai As System.Windows.Forms.Label
    Friend WithEvents lbPhonetic As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbThaiKana As System.Windows.Forms.Label
    Friend WithEvents lbJpKana As System.Windows.Forms.Label
    Friend WithEvents lbJudge As System.Windows.Forms.Label
    Friend WithEvents lbWordCnt As System.Windows.Forms.Label
    Friend WithEvents lbCategory As System.Windows.Forms.Label
    Friend WithEvents tbJp As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbShowThai As System.Windows.Forms.CheckBox
    Friend WithEvents cbShowPhon As System.Windows.Forms.CheckBox
    Friend WithEvents cbShowThaiKana As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btImprove As System.Windows.Forms.Button
    Friend WithEvents tbComment As System.Windows.Forms.TextBox

End Class
