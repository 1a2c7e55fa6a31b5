<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubMenuTest
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSubMenuTest))
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbSubCt = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(277, 12)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "最後に≪再チャレンジ≫でもう一度全問に挑戦してください"
        '
        'lbSubCt
        '
        Me.lbSubCt.AutoSize = True
        Me.lbSubCt.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbSubCt.ForeColor = System.Drawing.Color.Blue
        Me.lbSubCt.Location = New System.Drawing.Point(18, 82)
        Me.lbSubCt.Name = "lbSubCt"
        Me.lbSubCt.Size = New System.Drawing.Size(97, 16)
        Me.lbSubCt.TabIndex = 23
        Me.lbSubCt.Text = "大カテゴリー名"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(21, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(516, 12)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "正解できなかった問題は≪チェック≫で復習、さらに正解できなかった問題は≪再チェック≫で再復習ができます"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(235, 12)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "学習したいジャンルの≪スタート≫を押してください"
        '
        'frmSubMenuTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 539)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbSubCt)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSubMenuTest"
        Me.Text = "タイ語学習ソフト -=タイリンガル【単語編】=-"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbSubCt As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
