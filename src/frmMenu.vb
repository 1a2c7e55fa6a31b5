''' <summary>
''' Top menu form: fourteen buttons each pass a fixed category code, "1" through "14" matching the
''' button number, to showFrm. showFrm builds a sub-menu form for that code and hides this menu
''' while the sub-menu runs modally. It disposes the sub-menu when it closes and shows the menu
''' again. Pressing Esc on the menu closes it.
''' </summary>
Public Class frmMenu
    ''' <summary>
    ''' 「心と身体」ボタン
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'サブメニュー処理
        showFrm("3")
    End Sub
    ''' <summary>
    ''' 「基本単語」ボタン
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'サブメニュー処理
        showFrm("1")
    End Sub
    ''' <summary>
    ''' 「数・時・暦」ボタン
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'サブメニュー処理
        showFrm("2")
    End Sub
    ''' <summary>
    ''' 「人間関係」ボタン
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'サブメニュー処理
        showFrm("4")
    End Sub
    ''' <summary>
    ''' 「住まいに関することば」ボタン
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'サブメニュー処理
        showFrm("5")
    End Sub
    ''' <summary>
    ''' 「食べるに関することば」ボタン
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'サブメニュー処理
        showFrm("6")
    End Sub
    ''' <summary>
    ''' 「衣服とオシャレ・身だしなみに関することば」ボタン
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        'サブメニュー処理
        showFrm("7")
    End Sub
    ''' <summary>
    ''' 「乗り物に関することば」ボタン
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'サブメニュー処理
        showFrm("8")
    End Sub
    ''' <summary>
    ''' 「教育と仕事」ボタン
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        'サブメニュー処理
        showFrm("9")
    End Sub
    ''' <summary>
    ''' 「観光と宿泊」ボタン
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        'サブメニュー処理
        showFrm("10")
    End Sub
    ''' <summary>
    ''' 「日々の外出」ボタン
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        'サブメニュー処理
        showFrm("11")
    End Sub
    ''' <summary>
    ''' 「趣味と娯楽」ボタン
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        'サブメニュー処理
        showFrm("12")
    End Sub
    ''' <summary>
    ''' 「生き物と自然」ボタン
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        'サブメニュー処理
        showFrm("13")
    End Sub
    ''' <summary>
    ''' 「政治・経済と社会」ボタン
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        'サブメニュー処理
        showFrm("14")
    End Sub
    ''' <summary>
    ''' サブメニュー表示処理メソッド
    ''' </summary>
    ''' <param name="strCat">カテゴリーコード</param>
    Public Sub showFrm(ByVal strCat As String)
        ' A new sub-menu form is created on every call, and it is given the category code and
        ' initialized before it is displayed.
        Dim frmSub As New frmSubMenu
        'コード設定
        frmSub.setStrCategoryCode(strCat)
        'init処理
        frmSub.init()
        'メインウィンドウ操作
        Me.Hide()
        ' ShowDialog blocks until the user closes the sub-menu, so the following lines run only
        ' after that. Hiding the menu first leaves only the sub-menu on screen.
        frmSub.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so its resources are
        ' released here explicitly before the menu comes back.
        frmSub.Dispose()
        ' The menu is made visible again, which brings the user back to category selection.
        Me.Show()
    End Sub

    ''' <summary>
    ''' キー入力検知イベント
    ''' </summary>
    Private Sub frmMenu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The typed character is compared as a character code. For example, Esc produces character
        ' 27, which equals the numeric value of Keys.Escape.
        Select Case AscW(e.KeyChar)
            Case Keys.Escape
                'Esc
                Me.Close()
            ' Every other key is ignored, so ordinary typing has no effect on the menu.
            Case Else
                '処理なし
        End Select
    End Sub
End Class
