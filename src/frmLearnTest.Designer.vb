<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLearnTest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLearnTest))
        Me.lbJp = New System.Windows.Forms.Label
        Me.lbAnsThai1 = New System.Windows.Forms.Label
        Me.lbAnsPhon1 = New System.Windows.Forms.Label
        Me.lbAnsKana1 = New System.Windows.Forms.Label
        Me.lbAnsKana2 = New System.Windows.Forms.Label
        Me.lbAnsPhon2 = New System.Windows.Forms.Label
        Me.lbAnsThai2 = New System.Windows.Forms.Label
        Me.lbAnsKana3 = New System.Windows.Forms.Label
        Me.lbAnsPhon3 = New System.Windows.Forms.Label
        Me.lbAnsThai3 = New System.Windows.Forms.Label
        Me.lbAnsKana4 = New System.Windows.Forms.Label
        Me.lbAnsPhon4 = New System.Windows.Forms.Label
        Me.lbAnsThai4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lbCorrect1 = New System.Windows.Forms.Label
        Me.lbCorrect2 = New System.Windows.Forms.Label
        Me.lbCorrect3 = New System.Windows.Forms.Label
        Me.lbCorrect4 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lbCategory = New System.Windows.Forms.Label
        Me.cbShowThai = New System.Windows.Forms.CheckBox
        Me.cbShowPhon = New System.Windows.Forms.CheckBox
        Me.cbShowThaiKana = New System.Windows.Forms.CheckBox
        Me.lbWordCnt = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbAnsJp1 = New System.Windows.Forms.TextBox
        Me.tbAnsJp2 = New System.Windows.Forms.TextBox
        Me.tbAnsJp4 = New System.Windows.Forms.TextBox
        Me.tbAnsJp3 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbJp
        '
        Me.lbJp.AutoSize = True
        Me.lbJp.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbJp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbJp.Location = New System.Drawing.Point(90, 114)
        Me.lbJp.Name = "lbJp"
        Me.lbJp.Size = New System.Drawing.Size(82, 24)
        Me.lbJp.TabIndex = 0
        Me.lbJp.Text = "日本語"
        '
        'lbAnsThai1
        '
        Me.lbAnsThai1.AutoSize = True
        Me.lbAnsThai1.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAnsThai1.Location = New System.Drawing.Point(89, 215)
        Me.lbAnsThai1.Name = "lbAnsThai1"
        Me.lbAnsThai1.Size = New System.Drawing.Size(132, 29)
        Me.lbAnsThai1.TabIndex = 1
        Me.lbAnsThai1.Text = "タイ語回答1"
        '
        'lbAnsPhon1
        '
        Me.lbAnsPhon1.AutoSize = True
        Me.lbAnsPhon1.Font = New System.Drawing.Font("Thai Phonetic YK", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbAnsPhon1.Location = New System.Drawing.Point(89, 249)
        Me.lbAnsPhon1.Name = "lbAnsPhon1"
        Me.lbAnsPhon1.Size = New System.Drawing.Size(104, 21)
        Me.lbAnsPhon1.TabIndex = 2
        Me.lbAnsPhon1.Text = "pronounce"
        '
        'lbAnsKana1
        '
        Me.lbAnsKana1.AutoSize = True
        Me.lbAnsKana1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbAnsKana1.Location = New System.Drawing.Point(89, 276)
        Me.lbAnsKana1.Name = "lbAnsKana1"
        Me.lbAnsKana1.Size = New System.Drawing.Size(79, 16)
        Me.lbAnsKana1.TabIndex = 3
        Me.lbAnsKana1.Text = "タイ語カナ1"
        '
        'lbAnsKana2
        '
        Me.lbAnsKana2.AutoSize = True
        Me.lbAnsKana2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbAnsKana2.Location = New System.Drawing.Point(464, 276)
        Me.lbAnsKana2.Name = "lbAnsKana2"
        Me.lbAnsKana2.Size = New System.Drawing.Size(79, 16)
        Me.lbAnsKana2.TabIndex = 6
        Me.lbAnsKana2.Text = "タイ語カナ3"
        '
        'lbAnsPhon2
        '
        Me.lbAnsPhon2.AutoSize = True
        Me.lbAnsPhon2.Font = New System.Drawing.Font("Thai Phonetic YK", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbAnsPhon2.Location = New System.Drawing.Point(464, 249)
        Me.lbAnsPhon2.Name = "lbAnsPhon2"
        Me.lbAnsPhon2.Size = New System.Drawing.Size(104, 21)
        Me.lbAnsPhon2.TabIndex = 5
        Me.lbAnsPhon2.Text = "pronounce"
        '
        'lbAnsThai2
        '
        Me.lbAnsThai2.AutoSize = True
        Me.lbAnsThai2.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAnsThai2.Location = New System.Drawing.Point(464, 215)
        Me.lbAnsThai2.Name = "lbAnsThai2"
        Me.lbAnsThai2.Size = New System.Drawing.Size(132, 29)
        Me.lbAnsThai2.TabIndex = 4
        Me.lbAnsThai2.Text = "タイ語回答2"
        '
        'lbAnsKana3
        '
        Me.lbAnsKana3.AutoSize = True
        Me.lbAnsKana3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbAnsKana3.Location = New System.Drawing.Point(89, 444)
        Me.lbAnsKana3.Name = "lbAnsKana3"
        Me.lbAnsKana3.Size = New System.Drawing.Size(79, 16)
        Me.lbAnsKana3.TabIndex = 9
        Me.lbAnsKana3.Text = "タイ語カナ3"
        '
        'lbAnsPhon3
        '
        Me.lbAnsPhon3.AutoSize = True
        Me.lbAnsPhon3.Font = New System.Drawing.Font("Thai Phonetic YK", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbAnsPhon3.Location = New System.Drawing.Point(89, 419)
        Me.lbAnsPhon3.Name = "lbAnsPhon3"
        Me.lbAnsPhon3.Size = New System.Drawing.Size(104, 21)
        Me.lbAnsPhon3.TabIndex = 8
        Me.lbAnsPhon3.Text = "pronounce"
        '
        'lbAnsThai3
        '
        Me.lbAnsThai3.AutoSize = True
        Me.lbAnsThai3.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAnsThai3.Location = New System.Drawing.Point(89, 383)
        Me.lbAnsThai3.Name = "lbAnsThai3"
        Me.lbAnsThai3.Size = New System.Drawing.Size(132, 29)
        Me.lbAnsThai3.TabIndex = 7
        Me.lbAnsThai3.Text = "タイ語回答3"
        '
        'lbAnsKana4
        '
        Me.lbAnsKana4.AutoSize = True
        Me.lbAnsKana4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbAnsKana4.Location = New System.Drawing.Point(465, 443)
        Me.lbAnsKana4.Name = "lbAnsKana4"
        Me.lbAnsKana4.Size = New System.Drawing.Size(79, 16)
        Me.lbAnsKana4.TabIndex = 12
        Me.lbAnsKana4.Text = "タイ語カナ4"
        '
        'lbAnsPhon4
        '
        Me.lbAnsPhon4.AutoSize = True
        Me.lbAnsPhon4.Font = New System.Drawing.Font("Thai Phonetic YK", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbAnsPhon4.Location = New System.Drawing.Point(465, 419)
        Me.lbAnsPhon4.Name = "lbAnsPhon4"
        Me.lbAnsPhon4.Size = New System.Drawing.Size(104, 21)
        Me.lbAnsPhon4.TabIndex = 11
        Me.lbAnsPhon4.Text = "pronounce"
        '
        'lbAnsThai4
        '
        Me.lbAnsThai4.AutoSize = True
        Me.lbAnsThai4.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAnsThai4.Location = New System.Drawing.Point(465, 383)
        Me.lbAnsThai4.Name = "lbAnsThai4"
        Me.lbAnsThai4.Size = New System.Drawing.Size(132, 29)
        Me.lbAnsThai4.TabIndex = 10
        Me.lbAnsThai4.Text = "タイ語回答4"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(36, 210)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 16)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "(１)"
        '
        'lbCorrect1
        '
        Me.lbCorrect1.AutoSize = True
        Me.lbCorrect1.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbCorrect1.ForeColor = System.Drawing.Color.Red
        Me.lbCorrect1.Location = New System.Drawing.Point(27, 238)
        Me.lbCorrect1.Name = "lbCorrect1"
        Me.lbCorrect1.Size = New System.Drawing.Size(67, 37)
        Me.lbCorrect1.TabIndex = 17
        Me.lbCorrect1.Text = "○ "
        '
        'lbCorrect2
        '
        Me.lbCorrect2.AutoSize = True
        Me.lbCorrect2.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbCorrect2.ForeColor = System.Drawing.Color.Red
        Me.lbCorrect2.Location = New System.Drawing.Point(399, 238)
        Me.lbCorrect2.Name = "lbCorrect2"
        Me.lbCorrect2.Size = New System.Drawing.Size(67, 37)
        Me.lbCorrect2.TabIndex = 18
        Me.lbCorrect2.Text = "○ "
        '
        'lbCorrect3
        '
        Me.lbCorrect3.AutoSize = True
        Me.lbCorrect3.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbCorrect3.ForeColor = System.Drawing.Color.Red
        Me.lbCorrect3.Location = New System.Drawing.Point(27, 411)
        Me.lbCorrect3.Name = "lbCorrect3"
        Me.lbCorrect3.Size = New System.Drawing.Size(67, 37)
        Me.lbCorrect3.TabIndex = 19
        Me.lbCorrect3.Text = "○ "
        '
        'lbCorrect4
        '
        Me.lbCorrect4.AutoSize = True
        Me.lbCorrect4.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbCorrect4.ForeColor = System.Drawing.Color.Red
        Me.lbCorrect4.Location = New System.Drawing.Point(399, 411)
        Me.lbCorrect4.Name = "lbCorrect4"
        Me.lbCorrect4.Size = New System.Drawing.Size(67, 37)
        Me.lbCorrect4.TabIndex = 20
        Me.lbCorrect4.Text = "○ "
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(35, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(306, 12)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "以下の日本語に該当するタイ語を下の選択肢から選んでください"
        '
        'lbCategory
        '
        Me.lbCategory.AutoSize = True
        Me.lbCategory.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbCategory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbCategory.Location = New System.Drawing.Point(12, 11)
        Me.lbCategory.Name = "lbCategory"
        Me.lbCategory.Size = New System.Drawing.Size(235, 16)
        Me.lbCategory.TabIndex = 23
        Me.lbCategory.Text = "カテゴリ表示（大カテゴリ - 中カテゴリ)"
        '
        'cbShowThai
        '
        Me.cbShowThai.AutoSize = True
        Me.cbShowThai.Checked = True
        Me.cbShowThai.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowThai.Location = New System.Drawing.Point(451, 31)
        Me.cbShowThai.Name = "cbShowThai"
        Me.cbShowThai.Size = New System.Drawing.Size(87, 16)
        Me.cbShowThai.TabIndex = 24
        Me.cbShowThai.Text = "タイ語の表示"
        Me.cbShowThai.UseVisualStyleBackColor = True
        '
        'cbShowPhon
        '
        Me.cbShowPhon.AutoSize = True
        Me.cbShowPhon.Checked = True
        Me.cbShowPhon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowPhon.Location = New System.Drawing.Point(552, 30)
        Me.cbShowPhon.Name = "cbShowPhon"
        Me.cbShowPhon.Size = New System.Drawing.Size(106, 16)
        Me.cbShowPhon.TabIndex = 25
        Me.cbShowPhon.Text = "発音記号の表示"
        Me.cbShowPhon.UseVisualStyleBackColor = True
        '
        'cbShowThaiKana
        '
        Me.cbShowThaiKana.AutoSize = True
        Me.cbShowThaiKana.Checked = True
        Me.cbShowThaiKana.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowThaiKana.Location = New System.Drawing.Point(664, 30)
        Me.cbShowThaiKana.Name = "cbShowThaiKana"
        Me.cbShowThaiKana.Size = New System.Drawing.Size(77, 16)
        Me.cbShowThaiKana.TabIndex = 26
        Me.cbShowThaiKana.Text = "カナの表示"
        Me.cbShowThaiKana.UseVisualStyleBackColor = True
        '
        'lbWordCnt
        '
        Me.lbWordCnt.AutoSize = True
        Me.lbWordCnt.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbWordCnt.ForeColor = System.Drawing.Color.Blue
        Me.lbWordCnt.Location = New System.Drawing.Point(378, 10)
        Me.lbWordCnt.Name = "lbWordCnt"
        Me.lbWordCnt.Size = New System.Drawing.Size(266, 16)
        Me.lbWordCnt.TabIndex = 27
        Me.lbWordCnt.Text = "インデックス番号/総単語数（サブカテゴリ）"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(409, 214)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "(２)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(38, 389)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "(３)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(409, 389)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "(４)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(254, 12)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "キーボードから正解と思われる番号を入力してください"
        '
        'tbAnsJp1
        '
        Me.tbAnsJp1.BackColor = System.Drawing.SystemColors.Control
        Me.tbAnsJp1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbAnsJp1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbAnsJp1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tbAnsJp1.Location = New System.Drawing.Point(89, 300)
        Me.tbAnsJp1.Multiline = True
        Me.tbAnsJp1.Name = "tbAnsJp1"
        Me.tbAnsJp1.ReadOnly = True
        Me.tbAnsJp1.Size = New System.Drawing.Size(283, 49)
        Me.tbAnsJp1.TabIndex = 32
        Me.tbAnsJp1.TabStop = False
        Me.tbAnsJp1.Text = "日本語表示"
        Me.tbAnsJp1.Visible = False
        '
        'tbAnsJp2
        '
        Me.tbAnsJp2.BackColor = System.Drawing.SystemColors.Control
        Me.tbAnsJp2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbAnsJp2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbAnsJp2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tbAnsJp2.Location = New System.Drawing.Point(467, 300)
        Me.tbAnsJp2.Multiline = True
        Me.tbAnsJp2.Name = "tbAnsJp2"
        Me.tbAnsJp2.ReadOnly = True
        Me.tbAnsJp2.Size = New System.Drawing.Size(283, 49)
        Me.tbAnsJp2.TabIndex = 33
        Me.tbAnsJp2.TabStop = False
        Me.tbAnsJp2.Text = "日本語表示"
        Me.tbAnsJp2.Visible = False
        '
        'tbAnsJp4
        '
        Me.tbAnsJp4.BackColor = System.Drawing.SystemColors.Control
        Me.tbAnsJp4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbAnsJp4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbAnsJp4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tbAnsJp4.Location = New System.Drawing.Point(467, 468)
        Me.tbAnsJp4.Multiline = True
        Me.tbAnsJp4.Name = "tbAnsJp4"
        Me.tbAnsJp4.ReadOnly = True
        Me.tbAnsJp4.Size = New System.Drawing.Size(283, 49)
        Me.tbAnsJp4.TabIndex = 35
        Me.tbAnsJp4.TabStop = False
        Me.tbAnsJp4.Text = "日本語表示"
        Me.tbAnsJp4.Visible = False
        '
        'tbAnsJp3
        '
        Me.tbAnsJp3.BackColor = System.Drawing.SystemColors.Control
        Me.tbAnsJp3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbAnsJp3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbAnsJp3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tbAnsJp3.Location = New System.Drawing.Point(89, 468)
        Me.tbAnsJp3.Multiline = True
        Me.tbAnsJp3.Name = "tbAnsJp3"
        Me.tbAnsJp3.ReadOnly = True
        Me.tbAnsJp3.Size = New System.Drawing.Size(283, 49)
        Me.tbAnsJp3.TabIndex = 34
        Me.tbAnsJp3.TabStop = False
        Me.tbAnsJp3.Text = "日本語表示"
        Me.tbAnsJp3.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(550, 535)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(235, 12)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "答えがわからない時はENTERキーを押してください"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(550, 551)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(184, 12)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "ESCキーで画面を閉じることができます"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Teal
        Me.Label7.Location = New System.Drawing.Point(2, 535)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(232, 12)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "※『カタカナ表記』ではタイ語の声調を表せません"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Teal
        Me.Label8.Location = New System.Drawing.Point(15, 551)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(284, 12)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "なるだけ『タイ文字』又は『発音記号』を見るようにしてください"
        '
        'frmLearnTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbAnsJp4)
        Me.Controls.Add(Me.tbAnsJp3)
        Me.Controls.Add(Me.tbAnsJp2)
        Me.Controls.Add(Me.tbAnsJp1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbWordCnt)
        Me.Controls.Add(Me.cbShowThaiKana)
        Me.Controls.Add(Me.cbShowPhon)
        Me.Controls.Add(Me.cbShowThai)
        Me.Controls.Add(Me.lbCategory)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.lbCorrect4)
        Me.Controls.Add(Me.lbCorrect3)
        Me.Controls.Add(Me.lbCorrect2)
        Me.Controls.Add(Me.lbCorrect1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lbAnsKana4)
        Me.Controls.Add(Me.lbAnsPhon4)
        Me.Controls.Add(Me.lbAnsThai4)
        Me.Controls.Add(Me.lbAnsKana3)
        Me.Controls.Add(Me.lbAnsPhon3)
        Me.Controls.Add(Me.lbAnsThai3)
        Me.Controls.Add(Me.lbAnsKana2)
        Me.Controls.Add(Me.lbAnsPhon2)
        Me.Controls.Add(Me.lbAnsThai2)
        Me.Controls.Add(Me.lbAnsKana1)
        Me.Controls.Add(Me.lbAnsPhon1)
        Me.Controls.Add(Me.lbAnsThai1)
        Me.Controls.Add(Me.lbJp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmLearnTest"
        Me.Text = "タイ語学習ソフト -=タイリンガル【単語編】=-"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbJp As System.Windows.Forms.Label
    Friend WithEvents lbAnsThai1 As System.Windows.Forms.Label
    Friend WithEvents lbAnsPhon1 As System.Windows.Forms.Label
    Friend WithEvents lbAnsKana1 As System.Windows.Forms.Label
    Friend WithEvents lbAnsKana2 As System.Windows.Forms.Label
    Friend WithEvents lbAnsPhon2 As System.Windows.Forms.Label
    Friend WithEvents lbAnsThai2 As System.Windows.Forms.Label
    Friend WithEvents lbAnsKana3 As System.Windows.Forms.Label
    Friend WithEvents lbAnsPhon3 As System.Windows.Forms.Label
    Friend WithEvents lbAnsThai3 As System.Windows.Forms.Label
    Friend WithEvents lbAnsKana4 As System.Windows.Forms.Label
    Friend WithEvents lbAnsPhon4 As System.Windows.Forms.Label
    Friend WithEvents lbAnsThai4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbCorrect1 As System.Windows.Forms.Label
    Friend WithEvents lbCorrect2 As System.Windows.Forms.Label
    Friend WithEvents lbCorrect3 As System.Windows.Forms.Label
    Friend WithEvents lbCorrect4 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lbCategory As System.Windows.Forms.Label
    Friend WithEvents cbShowThai As System.Windows.Forms.CheckBox
    Friend WithEvents cbShowPhon As System.Windows.Forms.CheckBox
    Friend WithEvents cbShowThaiKana As System.Windows.Forms.CheckBox
    Friend WithEvents lbWordCnt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbAnsJp1 As System.Windows.Forms.TextBox
    Friend WithEvents tbAnsJp2 As System.Windows.Forms.TextBox
    Friend WithEvents tbAnsJp4 As System.Windows.Forms.TextBox
    Friend WithEvents tbAnsJp3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
