<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectLevel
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbLevel1 = New System.Windows.Forms.RadioButton
        Me.rbLevel2 = New System.Windows.Forms.RadioButton
        Me.btLearn = New System.Windows.Forms.Button
        Me.btTest = New System.Windows.Forms.Button
        Me.btMic = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(233, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "学習レベルを選択してください"
        '
        'rbLevel1
        '
        Me.rbLevel1.AutoSize = True
        Me.rbLevel1.Checked = True
        Me.rbLevel1.Location = New System.Drawing.Point(35, 55)
        Me.rbLevel1.Name = "rbLevel1"
        Me.rbLevel1.Size = New System.Drawing.Size(120, 16)
        Me.rbLevel1.TabIndex = 1
        Me.rbLevel1.TabStop = True
        Me.rbLevel1.Text = "レベル1（平常）"
        Me.rbLevel1.UseVisualStyleBackColor = True
        '
        'rbLevel2
        '
        Me.rbLevel2.AutoSize = True
        Me.rbLevel2.Location = New System.Drawing.Point(35, 80)
        Me.rbLevel2.Name = "rbLevel2"
        Me.rbLevel2.Size = New System.Drawing.Size(120, 16)
        Me.rbLevel2.TabIndex = 2
        Me.rbLevel2.Text = "レベル2（重要）"
        Me.rbLevel2.UseVisualStyleBackColor = True
        '
        'btLearn
        '
        Me.btLearn.Location = New System.Drawing.Point(30, 115)
        Me.btLearn.Name = "btLearn"
        Me.btLearn.Size = New System.Drawing.Size(260, 30)
        Me.btLearn.TabIndex = 3
        Me.btLearn.Text = "単語の学習"
        Me.btLearn.UseVisualStyleBackColor = True
        '
        'btTest
        '
        Me.btTest.Location = New System.Drawing.Point(30, 152)
        Me.btTest.Name = "btTest"
        Me.btTest.Size = New System.Drawing.Size(260, 30)
        Me.btTest.TabIndex = 4
        Me.btTest.Text = "単語のテスト"
        Me.btTest.UseVisualStyleBackColor = True
        '
        'btMic
        '
        Me.btMic.Location = New System.Drawing.Point(30, 189)
        Me.btMic.Name = "btMic"
        Me.btMic.Size = New System.Drawing.Size(260, 30)
        Me.btMic.TabIndex = 5
        Me.btMic.Text = "マイクテスト"
        Me.btMic.UseVisualStyleBackColor = True
        '
        'frmSelectLevel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 240)
        Me.Controls.Add(Me.btMic)
        Me.Controls.Add(Me.btTest)
        Me.Controls.Add(Me.btLearn)
        Me.Controls.Add(Me.rbLevel2)
        Me.Controls.Add(Me.rbLevel1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmSelectLevel"
        Me.Text = "学習レベルの選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbLevel1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbLevel2 As System.Windows.Forms.RadioButton
    Friend WithEvents btLearn As System.Windows.Forms.Button
    Friend WithEvents btTest As System.Windows.Forms.Button
    Friend WithEvents btMic As System.Windows.Forms.Button
End Class
