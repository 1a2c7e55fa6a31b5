''' <summary>
''' Opened by frmLearn with ShowDialog(Me). It shows the owner's current word and appends the
''' user's suggestion for it to a text file in GC_DIR_LOG_LEARN.
''' </summary>
Public Class frmImprove
    Private strWordCode As String

    ''' <summary>
    ''' 所有者の表示中の単語を表示する（コード、タイ語、日本語）
    ''' </summary>
    Private Sub frmImprove_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim frm As frmLearn = CType(Me.Owner, frmLearn)
        Dim fields() As String = CType(frm.myAL(frm.intPoint), String())
        strWordCode = fields(0)
        lbWord.Text = fields(0) & "  " & fields(1) & "  " & fields(4)
    End Sub

    ''' <summary>
    ''' 「送信」ボタン：単語コードと改善案を１行で追記する
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        If tbImprove.Text.Trim() = "" Then
            lbMessage.Text = "改善案が入力されていません"
            Exit Sub
        End If
        My.Computer.FileSystem.CreateDirectory(GC_DIR_LOG_LEARN)
        My.Computer.FileSystem.WriteAllText(GC_DIR_LOG_LEARN & "improve.txt", strWordCode & "," & tbImprove.Text & vbCrLf, True)
        Me.Close()
    End Sub
End Class
