''' <summary>
''' Start form. It sets the data and log folders, stores the chosen study level, and opens the
''' learning menu, the test menu or mictest.
''' </summary>
Public Class frmSelectLevel
    ''' <summary>
    ''' フォルダー設定（プログラムと同じ場所の data と log）
    ''' </summary>
    Private Sub frmSelectLevel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GC_DIR_PATH_FILE = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data") & IO.Path.DirectorySeparatorChar
        GC_DIR_LOG_LEARN = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "log") & IO.Path.DirectorySeparatorChar
    End Sub
    ''' <summary>
    ''' 「単語の学習」ボタン
    ''' </summary>
    Private Sub btLearn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLearn.Click
        showFrm(New frmMenu)
    End Sub
    ''' <summary>
    ''' 「単語のテスト」ボタン
    ''' </summary>
    Private Sub btTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTest.Click
        showFrm(New frmMenuTest)
    End Sub
    ''' <summary>
    ''' 「マイクテスト」ボタン
    ''' </summary>
    Private Sub btMic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMic.Click
        showFrm(New mictest)
    End Sub
    ''' <summary>
    ''' レベルを設定し、画面を表示する
    ''' </summary>
    ''' <param name="frm">表示する画面</param>
    Public Sub showFrm(ByVal frm As Form)
        If rbLevel2.Checked Then
            GC_STUDY_LEVEL = GC_STUDY_LEVEL_2
        Else
            GC_STUDY_LEVEL = GC_STUDY_LEVEL_1
        End If
        ' As in frmMenu, this form stays hidden until the dialog closes.
        Me.Hide()
        frm.ShowDialog()
        frm.Dispose()
        Me.Show()
    End Sub
End Class
