<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImprove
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
        Me.lbWord = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbImprove = New System.Windows.Forms.TextBox
        Me.btSave = New System.Windows.Forms.Button
        Me.lbMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbWord
        '
        Me.lbWord.AutoSize = True
        Me.lbWord.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbWord.ForeColor = System.Drawing.Color.Blue
        Me.lbWord.Location = New System.Drawing.Point(18, 14)
        Me.lbWord.Name = "lbWord"
        Me.lbWord.Size = New System.Drawing.Size(120, 19)
        Me.lbWord.TabIndex = 0
        Me.lbWord.Text = "単語"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(245, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "この問題の改善案を入力してください"
        '
        'tbImprove
        '
        Me.tbImprove.Location = New System.Drawing.Point(20, 66)
        Me.tbImprove.Name = "tbImprove"
        Me.tbImprove.Size = New System.Drawing.Size(440, 19)
        Me.tbImprove.TabIndex = 2
        '
        'btSave
        '
        Me.btSave.Location = New System.Drawing.Point(360, 96)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(100, 23)
        Me.btSave.TabIndex = 3
        Me.btSave.Text = "送信"
        Me.btSave.UseVisualStyleBackColor = True
        '
        'lbMessage
        '
        Me.lbMessage.AutoSize = True
        Me.lbMessage.ForeColor = System.Drawing.Color.Red
        Me.lbMessage.Location = New System.Drawing.Point(18, 101)
        Me.lbMessage.Name = "lbMessage"
        Me.lbMessage.Size = New System.Drawing.Size(0, 12)
        Me.lbMessage.TabIndex = 4
        '
        'frmImprove
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 132)
        Me.Controls.Add(Me.lbMessage)
        Me.Controls.Add(Me.btSave)
        Me.Controls.Add(Me.tbImprove)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbWord)
        Me.Name = "frmImprove"
        Me.Text = "この問題の改善に協力する"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbWord As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbImprove As System.Windows.Forms.TextBox
    Friend WithEvents btSave As System.Windows.Forms.Button
    Friend WithEvents lbMessage As System.Windows.Forms.Label
End Class
