''' <summary>
''' This is the submenu for one category: one row per subcategory, each with its word count and four
''' buttons that open frmLearn in a given mode. Call setStrCategoryCode, then init, before showing
''' the form.
''' </summary>
Public Class frmSubMenu

    '--- 級情報配列 ---
    Dim myAL As New ArrayList()

    '--- カテゴリー ---
    Public strCategoryCode As String

    '--- 動的追加部品（ラベル、スタート、チェック、再チェック、再チャレンジ） ---
    Dim lbSubCt1 As New Label()
    ''' <summary>
    ''' All sixteen rows of controls are created with the form. A row is added to Controls only when
    ''' init assigns a subcategory to it, so at most 16 rows appear.
    ''' </summary>
    Dim btStartAdd1 As New Button()
    ''' <summary>
    ''' Row 1's チェック button. Like every row button it gets its text, position, Tag and Click handler
    ''' only inside init, so until init reaches row 1 it is a blank Button that is not on the form
    ''' and cannot be clicked.
    ''' </summary>
    Dim btChkAdd1 As New Button()
    ''' <summary>
    ''' Row 1's 再チェック button, wired in init to btReChkAdd1_Click, which asks showFrm for mode "3" on
    ''' row "1". registStatus enables it for progress values "2", "3" and "4" and turns it into "－"
    ''' for values "5" to "8".
    ''' </summary>
    Dim btReChkAdd1 As New Button()
    ''' <summary>
    ''' Row 1's 再チャレンジ button, wired to btReChgAdd1_Click for mode "4". registStatus enables it for
    ''' progress values "3", "5", "6", "7" and "8", disables it for "1", "2" and unstudied rows, and
    ''' leaves its Enabled state untouched for "4".
    ''' </summary>
    Dim btReChgAdd1 As New Button()
    ''' <summary>
    ''' Row 2's label. init sets its text to the subcategory name, and cntEachCategoryWord then
    ''' appends "[count]" from slot 1 of its count array, which holds words whose subcategory field
    ''' is "2".
    ''' </summary>
    Dim lbSubCt2 As New Label()
    Dim btStartAdd2 As New Button()
    Dim btChkAdd2 As New Button()
    Dim btReChkAdd2 As New Button()
    Dim btReChgAdd2 As New Button()
    ''' <summary>
    ''' Row 3's label. cntEachCategoryWord appends slot 2 to it, the words whose subcategory field
    ''' is "3", whatever subcategory init placed in the third row.
    ''' </summary>
    Dim lbSubCt3 As New Label()
    Dim btStartAdd3 As New Button()
    Dim btChkAdd3 As New Button()
    Dim btReChkAdd3 As New Button()
    Dim btReChgAdd3 As New Button()
    ''' <summary>
    ''' Row 4's label, fed from count slot 3. If only three entries match, slot 3 still exists
    ''' because the array runs to intCnt, so this label gets a "[count]" suffix while it is not on
    ''' the form.
    ''' </summary>
    Dim lbSubCt4 As New Label()
    Dim btStartAdd4 As New Button()
    Dim btChkAdd4 As New Button()
    Dim btReChkAdd4 As New Button()
    Dim btReChgAdd4 As New Button()
    ''' <summary>
    ''' Row 5's label, fed from count slot 4, the words whose subcategory field is "5".
    ''' </summary>
    Dim lbSubCt5 As New Label()
    Dim btStartAdd5 As New Button()
    Dim btChkAdd5 As New Button()
    Dim btReChkAdd5 As New Button()
    Dim btReChgAdd5 As New Button()
    ''' <summary>
    ''' Row 6's label, fed from count slot 5; its row is placed at top 258 when init builds it as
    ''' the sixth match.
    ''' </summary>
    Dim lbSubCt6 As New Label()
    Dim btStartAdd6 As New Button()
    Dim btChkAdd6 As New Button()
    Dim btReChkAdd6 As New Button()
    Dim btReChgAdd6 As New Button()
    ''' <summary>
    ''' Row 7's label, fed from count slot 6; its row is placed at top 286 when init builds it as
    ''' the seventh match.
    ''' </summary>
    Dim lbSubCt7 As New Label()
    Dim btStartAdd7 As New Button()
    Dim btChkAdd7 As New Button()
    Dim btReChkAdd7 As New Button()
    Dim btReChgAdd7 As New Button()
    ''' <summary>
    ''' Row 8's label, fed from count slot 7; its row is placed at top 314 when init builds it as
    ''' the eighth match.
    ''' </summary>
    Dim lbSubCt8 As New Label()
    Dim btStartAdd8 As New Button()
    Dim btChkAdd8 As New Button()
    Dim btReChkAdd8 As New Button()
    Dim btReChgAdd8 As New Button()
    ''' <summary>
    ''' Row 9's label, fed from count slot 8; its row is placed at top 342 when init builds it as
    ''' the ninth match.
    ''' </summary>
    Dim lbSubCt9 As New Label()
    Dim btStartAdd9 As New Button()
    Dim btChkAdd9 As New Button()
    Dim btReChkAdd9 As New Button()
    Dim btReChgAdd9 As New Button()
    ''' <summary>
    ''' Row 10's label, fed from count slot 9, the words whose subcategory field is "10".
    ''' </summary>
    Dim lbSubCt10 As New Label()
    Dim btStartAdd10 As New Button()
    Dim btChkAdd10 As New Button()
    Dim btReChkAdd10 As New Button()
    Dim btReChgAdd10 As New Button()
    ''' <summary>
    ''' Row 11's label, fed from count slot 10; its row is placed at top 398 when init builds it as
    ''' the eleventh match.
    ''' </summary>
    Dim lbSubCt11 As New Label()
    Dim btStartAdd11 As New Button()
    Dim btChkAdd11 As New Button()
    Dim btReChkAdd11 As New Button()
    Dim btReChgAdd11 As New Button()
    ''' <summary>
    ''' Row 12's label, fed from count slot 11; its row is placed at top 426 when init builds it as
    ''' the twelfth match.
    ''' </summary>
    Dim lbSubCt12 As New Label()
    Dim btStartAdd12 As New Button()
    Dim btChkAdd12 As New Button()
    Dim btReChkAdd12 As New Button()
    Dim btReChgAdd12 As New Button()
    ''' <summary>
    ''' Row 13's label, fed from count slot 12; its row is placed at top 454 when init builds it as
    ''' the thirteenth match.
    ''' </summary>
    Dim lbSubCt13 As New Label()
    Dim btStartAdd13 As New Button()
    Dim btChkAdd13 As New Button()
    Dim btReChkAdd13 As New Button()
    Dim btReChgAdd13 As New Button()
    ''' <summary>
    ''' Row 14's label, fed from count slot 13; its row is placed at top 482 when init builds it as
    ''' the fourteenth match.
    ''' </summary>
    Dim lbSubCt14 As New Label()
    Dim btStartAdd14 As New Button()
    Dim btChkAdd14 As New Button()
    Dim btReChkAdd14 As New Button()
    Dim btReChgAdd14 As New Button()
    ''' <summary>
    ''' Row 15's label, fed from count slot 14; its row is placed at top 510 when init builds it as
    ''' the fifteenth match.
    ''' </summary>
    Dim lbSubCt15 As New Label()
    Dim btStartAdd15 As New Button()
    Dim btChkAdd15 As New Button()
    Dim btReChkAdd15 As New Button()
    Dim btReChgAdd15 As New Button()
    ''' <summary>
    ''' Row 16's label, the last one. cntEachCategoryWord writes to it only when the count array
    ''' reaches slot 15, that is when intCnt is 15 or more.
    ''' </summary>
    Dim lbSubCt16 As New Label()
    Dim btStartAdd16 As New Button()
    Dim btChkAdd16 As New Button()
    Dim btReChkAdd16 As New Button()
    ''' <summary>
    ''' Row 16's 再チャレンジ button closes the set of sixteen rows. A seventeenth matching subcategory
    ''' has no controls of its own, so it gets no label, no buttons and no handler.
    ''' </summary>
    Dim btReChgAdd16 As New Button()

    '--- 大項目名設定プロシージャ ---
    Public Sub setStrCategoryCode(ByVal str As String)
        ' This must be called before init. init, cntEachCategoryWord and registStatus all select
        ' by this code, and registStatus also uses it in the progress file path.
        strCategoryCode = str
    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 項目クリックイベント ([スタート]ボタン)
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub btStartAdd1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each handler passes the row's 1-based position on screen as the second category code,
        ' not the Tag value. The third argument picks the mode by button: "1" スタート, "2" チェック, "3"
        ' 再チェック, "4" 再チャレンジ.
        showFrm(strCategoryCode, "1", "1")
    End Sub
    ''' <summary>
    ''' This handler is attached to btStartAdd2 only when init builds a second row, so for a
    ''' category with a single subcategory it is never called.
    ''' </summary>
    Private Sub btStartAdd2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "2", "1")
    End Sub
    Private Sub btStartAdd3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "3", "1")
    End Sub
    Private Sub btStartAdd4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "4", "1")
    End Sub
    Private Sub btStartAdd5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "5", "1")
    End Sub
    Private Sub btStartAdd6_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "6", "1")
    End Sub
    Private Sub btStartAdd7_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "7", "1")
    End Sub
    Private Sub btStartAdd8_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "8", "1")
    End Sub
    Private Sub btStartAdd9_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "9", "1")
    End Sub
    Private Sub btStartAdd10_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Row numbers are passed as plain text without padding, so row 10 sends "10" to showFrm
        ' and on to frmLearn.setStrCategoryCode2, not a zero-filled code.
        showFrm(strCategoryCode, "10", "1")
    End Sub
    Private Sub btStartAdd11_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "11", "1")
    End Sub
    Private Sub btStartAdd12_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "12", "1")
    End Sub
    Private Sub btStartAdd13_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "13", "1")
    End Sub
    Private Sub btStartAdd14_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "14", "1")
    End Sub
    Private Sub btStartAdd15_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "15", "1")
    End Sub
    Private Sub btStartAdd16_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Row 16 has the last Start handler; with more than sixteen matches the extra
        ' subcategories cannot be started from this form.
        showFrm(strCategoryCode, "16", "1")
    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 項目クリックイベント ([チェック]ボタン)
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub btChkAdd1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The チェック handlers differ from the Start ones only in the mode "2"; the row argument
        ' follows the same order in which init met the matching entries.
        showFrm(strCategoryCode, "1", "2")
    End Sub
    Private Sub btChkAdd2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "2", "2")
    End Sub
    Private Sub btChkAdd3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "3", "2")
    End Sub
    Private Sub btChkAdd4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "4", "2")
    End Sub
    Private Sub btChkAdd5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "5", "2")
    End Sub
    Private Sub btChkAdd6_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "6", "2")
    End Sub
    Private Sub btChkAdd7_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "7", "2")
    End Sub
    Private Sub btChkAdd8_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "8", "2")
    End Sub
    Private Sub btChkAdd9_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "9", "2")
    End Sub
    Private Sub btChkAdd10_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This handler can fire only while btChkAdd10 is enabled, which registStatus allows for
        ' progress values "1", "2", "3", "4", "6" and "8".
        showFrm(strCategoryCode, "10", "2")
    End Sub
    Private Sub btChkAdd11_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "11", "2")
    End Sub
    Private Sub btChkAdd12_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "12", "2")
    End Sub
    Private Sub btChkAdd13_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "13", "2")
    End Sub
    Private Sub btChkAdd14_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "14", "2")
    End Sub
    Private Sub btChkAdd15_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "15", "2")
    End Sub
    Private Sub btChkAdd16_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Row 16's チェック handler; like the others it reads strCategoryCode at click time, so the
        ' code set before init is the one sent to the lesson form.
        showFrm(strCategoryCode, "16", "2")
    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 項目クリックイベント ([再チェック]ボタン)
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub btReChkAdd1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Mode "3" is requested here. registStatus keeps 再チェック buttons enabled only for progress
        ' values "2", "3" and "4", so this handler runs only for rows in one of those states.
        showFrm(strCategoryCode, "1", "3")
    End Sub
    Private Sub btReChkAdd2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "2", "3")
    End Sub
    Private Sub btReChkAdd3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "3", "3")
    End Sub
    Private Sub btReChkAdd4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "4", "3")
    End Sub
    Private Sub btReChkAdd5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "5", "3")
    End Sub
    Private Sub btReChkAdd6_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "6", "3")
    End Sub
    Private Sub btReChkAdd7_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "7", "3")
    End Sub
    Private Sub btReChkAdd8_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "8", "3")
    End Sub
    Private Sub btReChkAdd9_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "9", "3")
    End Sub
    Private Sub btReChkAdd10_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Row 10's 再チェック handler sends "10" and "3"; the row number, not the subcategory code in
        ' the button's Tag, tells frmLearn which subcategory to load.
        showFrm(strCategoryCode, "10", "3")
    End Sub
    Private Sub btReChkAdd11_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "11", "3")
    End Sub
    Private Sub btReChkAdd12_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "12", "3")
    End Sub
    Private Sub btReChkAdd13_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "13", "3")
    End Sub
    Private Sub btReChkAdd14_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "14", "3")
    End Sub
    Private Sub btReChkAdd15_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "15", "3")
    End Sub
    Private Sub btReChkAdd16_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Row 16's 再チェック handler, the last of the mode "3" group.
        showFrm(strCategoryCode, "16", "3")
    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 項目クリックイベント ([再チャレンジ]ボタン)
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub btReChgAdd1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Mode "4" is requested here. The row argument is the screen position, so a change in the
        ' order of entries in the category list changes which number a subcategory is sent as.
        showFrm(strCategoryCode, "1", "4")
    End Sub
    Private Sub btReChgAdd2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "2", "4")
    End Sub
    Private Sub btReChgAdd3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "3", "4")
    End Sub
    Private Sub btReChgAdd4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "4", "4")
    End Sub
    Private Sub btReChgAdd5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "5", "4")
    End Sub
    Private Sub btReChgAdd6_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "6", "4")
    End Sub
    Private Sub btReChgAdd7_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "7", "4")
    End Sub
    Private Sub btReChgAdd8_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "8", "4")
    End Sub
    Private Sub btReChgAdd9_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "9", "4")
    End Sub
    Private Sub btReChgAdd10_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Row 10's 再チャレンジ handler sends "10" and "4" for the tenth matching subcategory.
        showFrm(strCategoryCode, "10", "4")
    End Sub
    Private Sub btReChgAdd11_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "11", "4")
    End Sub
    Private Sub btReChgAdd12_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "12", "4")
    End Sub
    Private Sub btReChgAdd13_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "13", "4")
    End Sub
    Private Sub btReChgAdd14_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "14", "4")
    End Sub
    Private Sub btReChgAdd15_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "15", "4")
    End Sub
    Private Sub btReChgAdd16_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Row 16's 再チャレンジ handler, the last of the sixty-four handlers, sixteen per mode.
        showFrm(strCategoryCode, "16", "4")
    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 初期設定プロシージャ 
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub init()

        '--- 中項目情報取得メソッド呼び出し（連想配列の取得） ---
        myAL = ComFunc.GetCategory2List

        '--- 初期設定 ---
        Dim i As Integer = 0

        ' j indexes every entry of myAL, matching or not, while i counts matches only; keeping the
        ' two apart is what keeps rows contiguous when entries of other categories lie between
        ' this category's entries.
        Dim j As Integer = 0

        ' Holds the current entry. The assignment from myAL(j) converts an Object to String()
        ' implicitly, so an entry of any other type throws InvalidCastException there and init
        ' stops.
        Dim cat As String()

        ' Rows are handed out in list order to entries whose first field equals strCategoryCode. i
        ' counts only those matches, so the n-th match gets row n whatever its index j. Past 16
        ' matches, i still grows but no case builds a row.
        For j = 0 To myAL.Count - 1

            ' Each list entry must be a String array with at least three elements: category code,
            ' subcategory code and subcategory name.
            cat = myAL(j)

            ' Entries of other categories fall through without touching i, so they take no row, no
            ' label and no row number.
            If strCategoryCode = cat(0) Then

                ' registStatus finds buttons only by these texts, using StartsWith, so any change
                ' here must be matched there. "チェック" does not match "再チェック" because the test is on
                ' the start of the text.
                Dim studyButtonName As String = "スタート"
                Dim checkButtonName As String = "チェック"
                Dim rechkButtonName As String = "再チェック"
                Dim rechgButtonName As String = "再チャレンジ"

                '--- TOP位置 ---
                Dim TOP_Button As Integer = 90
                '--- LEFT位置 ---
                Dim left As Integer = 170
                '--- ブランク幅・高さ ---
                Dim buttonBlankWidth As Integer = 5
                ' Both gaps are 5 pixels: one is horizontal between buttons, the other is the
                ' vertical drop of a label below its row's buttons.
                Dim buttonBlankHeight As Integer = 5

                '--- 大項目数をカウントし、動的にコントロール追加 ---
                Select Case i

                    ' Only row 1 is placed from the fixed left value. Rows 2 to 16 copy row 1's
                    ' Left values, so this case must run first, which holds because i starts at 0.
                    ' Horizontally, Start spans 170–270, チェック 275–375, 再チェック 380–480 and 再チャレンジ
                    ' 485–585.
                    Case 0

                        '--- 部品追加（ラベル、項目ボタン、チェック、再チェック、再チャレンジ） ---
                        Me.Controls.Add(Me.lbSubCt1)
                        ' Adding the controls to Me.Controls is what makes the row visible, and it
                        ' is also how registStatus finds these buttons later, since it loops over
                        ' Me.Controls and nothing else.
                        Me.Controls.Add(Me.btStartAdd1)
                        Me.Controls.Add(Me.btChkAdd1)
                        Me.Controls.Add(Me.btReChkAdd1)
                        Me.Controls.Add(Me.btReChgAdd1)

                        '--- ラベルの設定 ---
                        Me.lbSubCt1.Left = Me.lbSubCt.Left + 15
                        ' The label's left is 15 pixels right of the designer's heading lbSubCt,
                        ' at 25 + 15 = 40. buttonBlankHeight lowers the text 5 pixels below the
                        ' button's top edge.
                        Me.lbSubCt1.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        ' AutoSize lets the label widen when cntEachCategoryWord later appends the
                        ' bracketed count, so a longer name or a larger count needs no width
                        ' change here.
                        Me.lbSubCt1.AutoSize = True
                        ' cat(2) is the subcategory name. cntEachCategoryWord appends "[count]" to
                        ' this text later, so it must be set here first.
                        Me.lbSubCt1.Text = cat(2)
                        Me.lbSubCt1.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタンの設定 ---
                        Me.btStartAdd1.Width = 100
                        ' Only this button uses the local left of 170; every later row copies
                        ' btStartAdd1.Left, so changing the left value here moves all rows
                        ' together.
                        Me.btStartAdd1.Left = left
                        ' Row n has its top at 90 + n × 28, so row 1 is at 118, row 2 at 146 and
                        ' row 16 at 538. The row's label sits 5 pixels lower, at 123 for row 1.
                        Me.btStartAdd1.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd1.Text = studyButtonName

                        '--- チェックボタンの設定 ---
                        Me.btChkAdd1.Width = 100
                        ' This reads Right of the Start button, so its Width must already be 100.
                        ' 170 + 100 + 5 = 275, and each next button repeats the step: 380, then
                        ' 485.
                        Me.btChkAdd1.Left = Me.btStartAdd1.Right + buttonBlankWidth
                        ' All four buttons of a row share one Top, 118 for row 1, so they line up
                        ' on one horizontal line and the label sits 5 pixels below them.
                        Me.btChkAdd1.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd1.Text = checkButtonName

                        '--- 再チェックボタンの設定 ---
                        Me.btReChkAdd1.Width = 100
                        ' This reads Right of the チェック button set just above, so that button's
                        ' Width must already be 100: 275 + 100 + 5 = 380.
                        Me.btReChkAdd1.Left = Me.btChkAdd1.Right + buttonBlankWidth
                        Me.btReChkAdd1.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd1.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd1.Width = 100
                        ' The same chaining from the 再チェック button gives 380 + 100 + 5 = 485, so
                        ' the row's right edge is at 585.
                        Me.btReChgAdd1.Left = Me.btReChkAdd1.Right + buttonBlankWidth
                        Me.btReChgAdd1.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd1.Text = rechgButtonName

                        '--- タグ設定（カテゴリコード設定） ---
                        Me.btStartAdd1.Tag = cat(1)
                        ' All four buttons of the row carry the same subcategory code, taken from
                        ' field 1 of the entry, so registStatus picks the row by Tag and then
                        ' tells the four apart by their text alone.
                        Me.btChkAdd1.Tag = cat(1)
                        Me.btReChkAdd1.Tag = cat(1)
                        Me.btReChgAdd1.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd1.Click, AddressOf btStartAdd1_Click
                        ' Handlers are attached here rather than with Handles, so a row's buttons
                        ' respond only after init has built that row; rows never built have no
                        ' handler at all.
                        AddHandler Me.btChkAdd1.Click, AddressOf btChkAdd1_Click
                        AddHandler Me.btReChkAdd1.Click, AddressOf btReChkAdd1_Click
                        AddHandler Me.btReChgAdd1.Click, AddressOf btReChgAdd1_Click

                    ' Row 2: buttons at top 90 + 2 × 28 = 146 and the label at 151. The four Left
                    ' values come from row 1, which Case 0 has already placed because i reaches 1
                    ' only after Case 0 has run.
                    Case 1

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt2)
                        Me.Controls.Add(Me.btStartAdd2)
                        Me.Controls.Add(Me.btChkAdd2)
                        Me.Controls.Add(Me.btReChkAdd2)
                        Me.Controls.Add(Me.btReChgAdd2)

                        '--- ラベルの設定 ---
                        Me.lbSubCt2.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt2.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt2.AutoSize = True
                        Me.lbSubCt2.Text = cat(2)
                        Me.lbSubCt2.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd2.Width = 100
                        ' Width is set on its own because copying Left gives only the position;
                        ' without it the button would keep its default size and its right edge
                        ' would not match row 1.
                        Me.btStartAdd2.Left = Me.btStartAdd1.Left
                        Me.btStartAdd2.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd2.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd2.Width = 100
                        ' Copying btChkAdd1.Left keeps this column at 275 even though it is not
                        ' chained from btStartAdd2.Right as row 1 is.
                        Me.btChkAdd2.Left = Me.btChkAdd1.Left
                        Me.btChkAdd2.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd2.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd2.Width = 100
                        Me.btReChkAdd2.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd2.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd2.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd2.Width = 100
                        Me.btReChgAdd2.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd2.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd2.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd2.Tag = cat(1)
                        Me.btChkAdd2.Tag = cat(1)
                        Me.btReChkAdd2.Tag = cat(1)
                        Me.btReChgAdd2.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd2.Click, AddressOf btStartAdd2_Click
                        AddHandler Me.btChkAdd2.Click, AddressOf btChkAdd2_Click
                        AddHandler Me.btReChkAdd2.Click, AddressOf btReChkAdd2_Click
                        AddHandler Me.btReChgAdd2.Click, AddressOf btReChgAdd2_Click

                    ' Row 3: buttons at top 90 + 3 × 28 = 174 and the label at 179.
                    Case 2

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt3)
                        Me.Controls.Add(Me.btStartAdd3)
                        Me.Controls.Add(Me.btChkAdd3)
                        Me.Controls.Add(Me.btReChkAdd3)
                        Me.Controls.Add(Me.btReChgAdd3)

                        '--- ラベルの設定 ---
                        Me.lbSubCt3.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt3.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt3.AutoSize = True
                        Me.lbSubCt3.Text = cat(2)
                        Me.lbSubCt3.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd3.Width = 100
                        Me.btStartAdd3.Left = Me.btStartAdd1.Left
                        Me.btStartAdd3.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd3.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd3.Width = 100
                        Me.btChkAdd3.Left = Me.btChkAdd1.Left
                        Me.btChkAdd3.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd3.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd3.Width = 100
                        Me.btReChkAdd3.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd3.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd3.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd3.Width = 100
                        Me.btReChgAdd3.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd3.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd3.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd3.Tag = cat(1)
                        ' The Tag here is the subcategory code from field 1, unlike the row number
                        ' "3" that btChkAdd3_Click passes to showFrm.
                        Me.btChkAdd3.Tag = cat(1)
                        Me.btReChkAdd3.Tag = cat(1)
                        Me.btReChgAdd3.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd3.Click, AddressOf btStartAdd3_Click
                        AddHandler Me.btChkAdd3.Click, AddressOf btChkAdd3_Click
                        AddHandler Me.btReChkAdd3.Click, AddressOf btReChkAdd3_Click
                        AddHandler Me.btReChgAdd3.Click, AddressOf btReChgAdd3_Click

                    ' Row 4: buttons at top 202 and the label at 207.
                    Case 3

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt4)
                        Me.Controls.Add(Me.btStartAdd4)
                        Me.Controls.Add(Me.btChkAdd4)
                        Me.Controls.Add(Me.btReChkAdd4)
                        Me.Controls.Add(Me.btReChgAdd4)

                        '--- ラベルの設定 ---
                        Me.lbSubCt4.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt4.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt4.AutoSize = True
                        Me.lbSubCt4.Text = cat(2)
                        Me.lbSubCt4.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd4.Width = 100
                        Me.btStartAdd4.Left = Me.btStartAdd1.Left
                        Me.btStartAdd4.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd4.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd4.Width = 100
                        Me.btChkAdd4.Left = Me.btChkAdd1.Left
                        Me.btChkAdd4.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd4.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd4.Width = 100
                        Me.btReChkAdd4.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd4.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd4.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd4.Width = 100
                        Me.btReChgAdd4.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd4.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd4.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd4.Tag = cat(1)
                        Me.btChkAdd4.Tag = cat(1)
                        Me.btReChkAdd4.Tag = cat(1)
                        Me.btReChgAdd4.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd4.Click, AddressOf btStartAdd4_Click
                        AddHandler Me.btChkAdd4.Click, AddressOf btChkAdd4_Click
                        AddHandler Me.btReChkAdd4.Click, AddressOf btReChkAdd4_Click
                        AddHandler Me.btReChgAdd4.Click, AddressOf btReChgAdd4_Click

                    ' Row 5: buttons at top 230 and the label at 235.
                    Case 4

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt5)
                        Me.Controls.Add(Me.btStartAdd5)
                        Me.Controls.Add(Me.btChkAdd5)
                        Me.Controls.Add(Me.btReChkAdd5)
                        Me.Controls.Add(Me.btReChgAdd5)

                        '--- ラベルの設定 ---
                        Me.lbSubCt5.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt5.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt5.AutoSize = True
                        Me.lbSubCt5.Text = cat(2)
                        Me.lbSubCt5.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd5.Width = 100
                        Me.btStartAdd5.Left = Me.btStartAdd1.Left
                        Me.btStartAdd5.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd5.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd5.Width = 100
                        Me.btChkAdd5.Left = Me.btChkAdd1.Left
                        Me.btChkAdd5.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd5.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd5.Width = 100
                        Me.btReChkAdd5.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd5.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd5.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd5.Width = 100
                        Me.btReChgAdd5.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd5.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd5.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd5.Tag = cat(1)
                        Me.btChkAdd5.Tag = cat(1)
                        Me.btReChkAdd5.Tag = cat(1)
                        Me.btReChgAdd5.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd5.Click, AddressOf btStartAdd5_Click
                        AddHandler Me.btChkAdd5.Click, AddressOf btChkAdd5_Click
                        AddHandler Me.btReChkAdd5.Click, AddressOf btReChkAdd5_Click
                        AddHandler Me.btReChgAdd5.Click, AddressOf btReChgAdd5_Click

                    ' Row 6: buttons at top 258 and the label at 263.
                    Case 5

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt6)
                        Me.Controls.Add(Me.btStartAdd6)
                        Me.Controls.Add(Me.btChkAdd6)
                        Me.Controls.Add(Me.btReChkAdd6)
                        Me.Controls.Add(Me.btReChgAdd6)

                        '--- ラベルの設定 ---
                        Me.lbSubCt6.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt6.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt6.AutoSize = True
                        Me.lbSubCt6.Text = cat(2)
                        Me.lbSubCt6.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd6.Width = 100
                        Me.btStartAdd6.Left = Me.btStartAdd1.Left
                        Me.btStartAdd6.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd6.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd6.Width = 100
                        Me.btChkAdd6.Left = Me.btChkAdd1.Left
                        Me.btChkAdd6.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd6.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd6.Width = 100
                        Me.btReChkAdd6.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd6.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd6.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd6.Width = 100
                        Me.btReChgAdd6.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd6.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd6.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd6.Tag = cat(1)
                        Me.btChkAdd6.Tag = cat(1)
                        Me.btReChkAdd6.Tag = cat(1)
                        Me.btReChgAdd6.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd6.Click, AddressOf btStartAdd6_Click
                        AddHandler Me.btChkAdd6.Click, AddressOf btChkAdd6_Click
                        AddHandler Me.btReChkAdd6.Click, AddressOf btReChkAdd6_Click
                        AddHandler Me.btReChgAdd6.Click, AddressOf btReChgAdd6_Click

                    ' Row 7: buttons at top 286 and the label at 291.
                    Case 6

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt7)
                        Me.Controls.Add(Me.btStartAdd7)
                        Me.Controls.Add(Me.btChkAdd7)
                        Me.Controls.Add(Me.btReChkAdd7)
                        Me.Controls.Add(Me.btReChgAdd7)

                        '--- ラベルの設定 ---
                        Me.lbSubCt7.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt7.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt7.AutoSize = True
                        Me.lbSubCt7.Text = cat(2)
                        Me.lbSubCt7.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd7.Width = 100
                        Me.btStartAdd7.Left = Me.btStartAdd1.Left
                        Me.btStartAdd7.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd7.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd7.Width = 100
                        Me.btChkAdd7.Left = Me.btChkAdd1.Left
                        Me.btChkAdd7.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd7.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd7.Width = 100
                        Me.btReChkAdd7.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd7.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd7.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd7.Width = 100
                        Me.btReChgAdd7.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd7.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd7.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd7.Tag = cat(1)
                        Me.btChkAdd7.Tag = cat(1)
                        Me.btReChkAdd7.Tag = cat(1)
                        Me.btReChgAdd7.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd7.Click, AddressOf btStartAdd7_Click
                        AddHandler Me.btChkAdd7.Click, AddressOf btChkAdd7_Click
                        AddHandler Me.btReChkAdd7.Click, AddressOf btReChkAdd7_Click
                        AddHandler Me.btReChgAdd7.Click, AddressOf btReChgAdd7_Click

                    ' Row 8: buttons at top 314 and the label at 319.
                    Case 7

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt8)
                        Me.Controls.Add(Me.btStartAdd8)
                        Me.Controls.Add(Me.btChkAdd8)
                        Me.Controls.Add(Me.btReChkAdd8)
                        Me.Controls.Add(Me.btReChgAdd8)

                        '--- ラベルの設定 ---
                        Me.lbSubCt8.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt8.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt8.AutoSize = True
                        Me.lbSubCt8.Text = cat(2)
                        Me.lbSubCt8.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd8.Width = 100
                        Me.btStartAdd8.Left = Me.btStartAdd1.Left
                        Me.btStartAdd8.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd8.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd8.Width = 100
                        Me.btChkAdd8.Left = Me.btChkAdd1.Left
                        Me.btChkAdd8.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd8.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd8.Width = 100
                        Me.btReChkAdd8.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd8.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd8.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd8.Width = 100
                        Me.btReChgAdd8.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd8.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd8.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd8.Tag = cat(1)
                        Me.btChkAdd8.Tag = cat(1)
                        Me.btReChkAdd8.Tag = cat(1)
                        Me.btReChgAdd8.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd8.Click, AddressOf btStartAdd8_Click
                        AddHandler Me.btChkAdd8.Click, AddressOf btChkAdd8_Click
                        AddHandler Me.btReChkAdd8.Click, AddressOf btReChkAdd8_Click
                        AddHandler Me.btReChgAdd8.Click, AddressOf btReChgAdd8_Click

                    ' Row 9: buttons at top 342 and the label at 347.
                    Case 8

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt9)
                        Me.Controls.Add(Me.btStartAdd9)
                        Me.Controls.Add(Me.btChkAdd9)
                        Me.Controls.Add(Me.btReChkAdd9)
                        Me.Controls.Add(Me.btReChgAdd9)

                        '--- ラベルの設定 ---
                        Me.lbSubCt9.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt9.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt9.AutoSize = True
                        Me.lbSubCt9.Text = cat(2)
                        Me.lbSubCt9.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd9.Width = 100
                        Me.btStartAdd9.Left = Me.btStartAdd1.Left
                        Me.btStartAdd9.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd9.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd9.Width = 100
                        Me.btChkAdd9.Left = Me.btChkAdd1.Left
                        Me.btChkAdd9.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd9.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd9.Width = 100
                        Me.btReChkAdd9.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd9.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd9.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd9.Width = 100
                        Me.btReChgAdd9.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd9.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd9.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd9.Tag = cat(1)
                        Me.btChkAdd9.Tag = cat(1)
                        Me.btReChkAdd9.Tag = cat(1)
                        Me.btReChgAdd9.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd9.Click, AddressOf btStartAdd9_Click
                        AddHandler Me.btChkAdd9.Click, AddressOf btChkAdd9_Click
                        AddHandler Me.btReChkAdd9.Click, AddressOf btReChkAdd9_Click
                        AddHandler Me.btReChgAdd9.Click, AddressOf btReChgAdd9_Click

                    ' Row 10: buttons at top 370 and the label at 375. From here on the row
                    ' numbers its handlers pass have two digits.
                    Case 9

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt10)
                        Me.Controls.Add(Me.btStartAdd10)
                        Me.Controls.Add(Me.btChkAdd10)
                        Me.Controls.Add(Me.btReChkAdd10)
                        Me.Controls.Add(Me.btReChgAdd10)

                        '--- ラベルの設定 ---
                        Me.lbSubCt10.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt10.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt10.AutoSize = True
                        Me.lbSubCt10.Text = cat(2)
                        Me.lbSubCt10.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd10.Width = 100
                        Me.btStartAdd10.Left = Me.btStartAdd1.Left
                        Me.btStartAdd10.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd10.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd10.Width = 100
                        Me.btChkAdd10.Left = Me.btChkAdd1.Left
                        Me.btChkAdd10.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd10.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd10.Width = 100
                        Me.btReChkAdd10.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd10.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd10.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd10.Width = 100
                        Me.btReChgAdd10.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd10.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd10.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd10.Tag = cat(1)
                        Me.btChkAdd10.Tag = cat(1)
                        Me.btReChkAdd10.Tag = cat(1)
                        Me.btReChgAdd10.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd10.Click, AddressOf btStartAdd10_Click
                        AddHandler Me.btChkAdd10.Click, AddressOf btChkAdd10_Click
                        AddHandler Me.btReChkAdd10.Click, AddressOf btReChkAdd10_Click
                        AddHandler Me.btReChgAdd10.Click, AddressOf btReChgAdd10_Click

                    ' Row 11: buttons at top 398 and the label at 403.
                    Case 10

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt11)
                        Me.Controls.Add(Me.btStartAdd11)
                        Me.Controls.Add(Me.btChkAdd11)
                        Me.Controls.Add(Me.btReChkAdd11)
                        Me.Controls.Add(Me.btReChgAdd11)

                        '--- ラベルの設定 ---
                        Me.lbSubCt11.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt11.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt11.AutoSize = True
                        Me.lbSubCt11.Text = cat(2)
                        Me.lbSubCt11.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd11.Width = 100
                        Me.btStartAdd11.Left = Me.btStartAdd1.Left
                        Me.btStartAdd11.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd11.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd11.Width = 100
                        Me.btChkAdd11.Left = Me.btChkAdd1.Left
                        Me.btChkAdd11.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd11.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd11.Width = 100
                        Me.btReChkAdd11.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd11.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd11.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd11.Width = 100
                        Me.btReChgAdd11.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd11.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd11.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd11.Tag = cat(1)
                        Me.btChkAdd11.Tag = cat(1)
                        Me.btReChkAdd11.Tag = cat(1)
                        Me.btReChgAdd11.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd11.Click, AddressOf btStartAdd11_Click
                        AddHandler Me.btChkAdd11.Click, AddressOf btChkAdd11_Click
                        AddHandler Me.btReChkAdd11.Click, AddressOf btReChkAdd11_Click
                        AddHandler Me.btReChgAdd11.Click, AddressOf btReChgAdd11_Click

                    ' Row 12: buttons at top 426 and the label at 431.
                    Case 11

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt12)
                        Me.Controls.Add(Me.btStartAdd12)
                        Me.Controls.Add(Me.btChkAdd12)
                        Me.Controls.Add(Me.btReChkAdd12)
                        Me.Controls.Add(Me.btReChgAdd12)

                        '--- ラベルの設定 ---
                        Me.lbSubCt12.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt12.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt12.AutoSize = True
                        Me.lbSubCt12.Text = cat(2)
                        Me.lbSubCt12.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd12.Width = 100
                        Me.btStartAdd12.Left = Me.btStartAdd1.Left
                        Me.btStartAdd12.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd12.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd12.Width = 100
                        Me.btChkAdd12.Left = Me.btChkAdd1.Left
                        Me.btChkAdd12.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd12.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd12.Width = 100
                        Me.btReChkAdd12.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd12.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd12.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd12.Width = 100
                        Me.btReChgAdd12.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd12.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd12.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd12.Tag = cat(1)
                        Me.btChkAdd12.Tag = cat(1)
                        Me.btReChkAdd12.Tag = cat(1)
                        Me.btReChgAdd12.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd12.Click, AddressOf btStartAdd12_Click
                        AddHandler Me.btChkAdd12.Click, AddressOf btChkAdd12_Click
                        AddHandler Me.btReChkAdd12.Click, AddressOf btReChkAdd12_Click
                        AddHandler Me.btReChgAdd12.Click, AddressOf btReChgAdd12_Click

                    ' Row 13: buttons at top 454 and the label at 459.
                    Case 12

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt13)
                        Me.Controls.Add(Me.btStartAdd13)
                        Me.Controls.Add(Me.btChkAdd13)
                        Me.Controls.Add(Me.btReChkAdd13)
                        Me.Controls.Add(Me.btReChgAdd13)

                        '--- ラベルの設定 ---
                        Me.lbSubCt13.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt13.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt13.AutoSize = True
                        Me.lbSubCt13.Text = cat(2)
                        Me.lbSubCt13.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd13.Width = 100
                        Me.btStartAdd13.Left = Me.btStartAdd1.Left
                        Me.btStartAdd13.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd13.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd13.Width = 100
                        Me.btChkAdd13.Left = Me.btChkAdd1.Left
                        Me.btChkAdd13.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd13.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd13.Width = 100
                        Me.btReChkAdd13.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd13.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd13.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd13.Width = 100
                        Me.btReChgAdd13.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd13.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd13.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd13.Tag = cat(1)
                        Me.btChkAdd13.Tag = cat(1)
                        Me.btReChkAdd13.Tag = cat(1)
                        Me.btReChgAdd13.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd13.Click, AddressOf btStartAdd13_Click
                        AddHandler Me.btChkAdd13.Click, AddressOf btChkAdd13_Click
                        AddHandler Me.btReChkAdd13.Click, AddressOf btReChkAdd13_Click
                        AddHandler Me.btReChgAdd13.Click, AddressOf btReChgAdd13_Click

                    ' Row 14: buttons at top 482 and the label at 487.
                    Case 13

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt14)
                        Me.Controls.Add(Me.btStartAdd14)
                        Me.Controls.Add(Me.btChkAdd14)
                        Me.Controls.Add(Me.btReChkAdd14)
                        Me.Controls.Add(Me.btReChgAdd14)

                        '--- ラベルの設定 ---
                        Me.lbSubCt14.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt14.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt14.AutoSize = True
                        Me.lbSubCt14.Text = cat(2)
                        Me.lbSubCt14.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd14.Width = 100
                        Me.btStartAdd14.Left = Me.btStartAdd1.Left
                        Me.btStartAdd14.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd14.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd14.Width = 100
                        Me.btChkAdd14.Left = Me.btChkAdd1.Left
                        Me.btChkAdd14.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd14.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd14.Width = 100
                        Me.btReChkAdd14.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd14.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd14.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd14.Width = 100
                        Me.btReChgAdd14.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd14.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd14.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd14.Tag = cat(1)
                        Me.btChkAdd14.Tag = cat(1)
                        Me.btReChkAdd14.Tag = cat(1)
                        Me.btReChgAdd14.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd14.Click, AddressOf btStartAdd14_Click
                        AddHandler Me.btChkAdd14.Click, AddressOf btChkAdd14_Click
                        AddHandler Me.btReChkAdd14.Click, AddressOf btReChkAdd14_Click
                        AddHandler Me.btReChgAdd14.Click, AddressOf btReChgAdd14_Click

                    ' Row 15: buttons at top 510 and the label at 515.
                    Case 14

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt15)
                        Me.Controls.Add(Me.btStartAdd15)
                        Me.Controls.Add(Me.btChkAdd15)
                        Me.Controls.Add(Me.btReChkAdd15)
                        Me.Controls.Add(Me.btReChgAdd15)

                        '--- ラベルの設定 ---
                        Me.lbSubCt15.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt15.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt15.AutoSize = True
                        Me.lbSubCt15.Text = cat(2)
                        Me.lbSubCt15.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd15.Width = 100
                        Me.btStartAdd15.Left = Me.btStartAdd1.Left
                        Me.btStartAdd15.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd15.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd15.Width = 100
                        Me.btChkAdd15.Left = Me.btChkAdd1.Left
                        Me.btChkAdd15.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd15.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd15.Width = 100
                        Me.btReChkAdd15.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd15.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd15.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd15.Width = 100
                        Me.btReChgAdd15.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd15.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd15.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd15.Tag = cat(1)
                        Me.btChkAdd15.Tag = cat(1)
                        Me.btReChkAdd15.Tag = cat(1)
                        Me.btReChgAdd15.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd15.Click, AddressOf btStartAdd15_Click
                        AddHandler Me.btChkAdd15.Click, AddressOf btChkAdd15_Click
                        AddHandler Me.btReChkAdd15.Click, AddressOf btReChkAdd15_Click
                        AddHandler Me.btReChgAdd15.Click, AddressOf btReChgAdd15_Click

                    ' Row 16, the last case: buttons at top 538 and the label at 543. A value of i
                    ' of 16 or more matches no case, so those entries only raise the count passed
                    ' to cntEachCategoryWord.
                    Case 15

                        '--- 部品追加 
                        Me.Controls.Add(Me.lbSubCt16)
                        Me.Controls.Add(Me.btStartAdd16)
                        Me.Controls.Add(Me.btChkAdd16)
                        Me.Controls.Add(Me.btReChkAdd16)
                        Me.Controls.Add(Me.btReChgAdd16)

                        '--- ラベルの設定 ---
                        Me.lbSubCt16.Left = Me.lbSubCt.Left + 15
                        Me.lbSubCt16.Top = TOP_Button + (i + 1) * 28 + buttonBlankHeight
                        Me.lbSubCt16.AutoSize = True
                        Me.lbSubCt16.Text = cat(2)
                        Me.lbSubCt16.TextAlign = ContentAlignment.MiddleLeft

                        '--- スタートボタン設定 ---
                        Me.btStartAdd16.Width = 100
                        Me.btStartAdd16.Left = Me.btStartAdd1.Left
                        Me.btStartAdd16.Top = TOP_Button + (i + 1) * 28
                        Me.btStartAdd16.Text = studyButtonName

                        '--- チェックボタン設定 ---
                        Me.btChkAdd16.Width = 100
                        Me.btChkAdd16.Left = Me.btChkAdd1.Left
                        Me.btChkAdd16.Top = TOP_Button + (i + 1) * 28
                        Me.btChkAdd16.Text = checkButtonName

                        '--- 再チェックボタン設定 ---
                        Me.btReChkAdd16.Width = 100
                        Me.btReChkAdd16.Left = Me.btReChkAdd1.Left
                        Me.btReChkAdd16.Top = TOP_Button + (i + 1) * 28
                        Me.btReChkAdd16.Text = rechkButtonName

                        '--- 再チャレンジボタンの設定 ---
                        Me.btReChgAdd16.Width = 100
                        Me.btReChgAdd16.Left = Me.btReChgAdd1.Left
                        Me.btReChgAdd16.Top = TOP_Button + (i + 1) * 28
                        Me.btReChgAdd16.Text = rechgButtonName

                        '--- タグ設定 ---
                        Me.btStartAdd16.Tag = cat(1)
                        Me.btChkAdd16.Tag = cat(1)
                        Me.btReChkAdd16.Tag = cat(1)
                        Me.btReChgAdd16.Tag = cat(1)

                        '--- ボタンイベント設定 ---
                        AddHandler Me.btStartAdd16.Click, AddressOf btStartAdd16_Click
                        AddHandler Me.btChkAdd16.Click, AddressOf btChkAdd16_Click
                        AddHandler Me.btReChkAdd16.Click, AddressOf btReChkAdd16_Click
                        AddHandler Me.btReChgAdd16.Click, AddressOf btReChgAdd16_Click

                End Select

                '--- インクリメント処理 ---
                i += 1

            End If

        Next

        '--- 単語数カウントメソッド呼び出し（中項目数をパラメーターとして渡す） ---
        cntEachCategoryWord(i)

        ' At this point the rows exist and carry their counts. cntEachCategoryWord had to follow
        ' the loop because it appends to the label texts set there. registStatus comes last
        ' because it finds buttons by the Text and Tag set there.
        Dim dic As New Hashtable

        ' The category names file is read only after the rows and counts are done. Its path joins
        ' GC_DIR_PATH_FILE and GC_FILE_NAME_CAT1 with nothing added between them, so the directory
        ' constant must already end in a separator.
        Using parserDic As New Microsoft.VisualBasic.FileIO.TextFieldParser(comConst.GC_DIR_PATH_FILE & comConst.GC_FILE_NAME_CAT1)
            ' Lines are split on commas, the same delimiter the progress file uses and unlike the
            ' semicolons of the word file.
            parserDic.TextFieldType = FileIO.FieldType.Delimited
            parserDic.SetDelimiters(",")

            ' Holds the fields of one line; it is overwritten on each pass of the loop below.
            Dim currentDic As String()

            ' Every line is read, even after this category's line has gone by, because all names
            ' go into dic first and the single lookup for strCategoryCode happens at the very end
            ' of init.
            While Not parserDic.EndOfData
                Try
                    currentDic = parserDic.ReadFields()
                    ' Field 0 is the category code and field 1 its name. A repeated code makes
                    ' Hashtable.Add throw ArgumentException, and a line with one field throws
                    ' IndexOutOfRangeException; neither is caught here. A code absent from the
                    ' file makes the Hashtable lookup return Nothing, leaving the heading label
                    ' empty.
                    dic.Add(currentDic(0), currentDic(1))
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' Only lines TextFieldParser cannot split are skipped, each with a message
                    ' box, and reading goes on with the next line.
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
        End Using

        '--- 現在の登録状態設定メソッド呼び出し ---
        registStatus()

        '--- ラベル設定 ---
        Me.lbSubCt.Text = dic.Item(strCategoryCode)

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 単語数カウント処理
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub cntEachCategoryWord(ByVal intCnt As Integer)

        '--- 配列初期化 ---
        Dim intCntSub(intCnt) As Integer

        '--- 読み込みの準備 ---
        Using sr As New Microsoft.VisualBasic.FileIO.TextFieldParser(comConst.GC_DIR_PATH_FILE & comConst.GC_FILE_NAME_WORDS)

            ' The word file is split on semicolons, unlike the comma-separated category and
            ' progress files.
            sr.TextFieldType = FileIO.FieldType.Delimited
            sr.SetDelimiters(";")

            Dim cols As String()

            ' The word file is scanned once, and the counts for all rows are built in that one
            ' pass rather than one pass per row.
            While Not sr.EndOfData
                Try
                    ' Fields used are 7 (category code), 8 (subcategory number counting from 1)
                    ' and 10 (level). A word with field 8 equal to "3" adds to intCntSub(2), which
                    ' is later appended to lbSubCt3. The Try catches only malformed lines. A line
                    ' with too few fields throws, and so does a field 8 that is not numeric or
                    ' lies outside 1 to the row count plus one.
                    cols = sr.ReadFields()

                    '--- カテゴリーコードが一致 ---
                    If cols(comConst.GC_WORD_CAT1) = strCategoryCode Then

                        '--- 級ステータス設定 ---
                        Select Case comConst.GC_STUDY_LEVEL

                            ' Both cases apply the same test: a word counts only when its level
                            ' field equals GC_STUDY_LEVEL. For any other level setting no word is
                            ' counted, and every label shows [0].
                            Case comConst.GC_STUDY_LEVEL_1

                                '--- 級ステータス一致 ---
                                If cols(comConst.GC_WORD_LEVEL) = comConst.GC_STUDY_LEVEL Then intCntSub(cols(comConst.GC_WORD_CAT2) - 1) += 1

                            ' Level 2 runs the same test as level 1, so the level only decides
                            ' which words match, not how they are counted or where the count goes.
                            Case comConst.GC_STUDY_LEVEL_2

                                '--- 級ステータス一致 ---
                                If cols(comConst.GC_WORD_LEVEL) = comConst.GC_STUDY_LEVEL Then intCntSub(cols(comConst.GC_WORD_CAT2) - 1) += 1

                        End Select

                    End If

                Catch ex As FileIO.MalformedLineException
                    ' A malformed line is reported and skipped; the counts built so far are kept
                    ' and reading resumes with the next line.
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try

            End While

            '--- 登録項目ラベル設定処理 ---
            For i As Integer = 0 To intCntSub.Length - 1

                '--- ラベル設定処理 ---
                Select Case i

                    ' intCntSub was declared with upper bound intCnt, so it has intCnt + 1 slots.
                    ' With 3 rows, slots 0 to 3 go to lbSubCt1 to lbSubCt4, and lbSubCt4 was never
                    ' added to Controls. With more than 16 rows, slots from 16 up match no case
                    ' and are not shown. Example: field 8 values "1", "1", "2" give "name[2]" on
                    ' row 1 and "name[1]" on row 2.
                    Case 0

                        '--- 項目1 ---
                        Me.lbSubCt1.Text += "[" & intCntSub(i).ToString & "]"

                    ' Slot 1 holds words whose subcategory field is "2" and goes to the second
                    ' row's label.
                    Case 1

                        '--- 項目2 ---
                        Me.lbSubCt2.Text += "[" & intCntSub(i).ToString & "]"

                    ' This case is reached only when intCnt is at least 2, since the array ends at
                    ' slot intCnt.
                    Case 2

                        '--- 項目3 ---
                        Me.lbSubCt3.Text += "[" & intCntSub(i).ToString & "]"

                    ' Slot 3 holds words whose subcategory field is "4". With exactly three rows,
                    ' this is the extra slot whose label was never added to the form.
                    Case 3

                        '--- 項目4 ---
                        Me.lbSubCt4.Text += "[" & intCntSub(i).ToString & "]"

                    ' Slot 4 holds words whose subcategory field is "5" and goes to lbSubCt5.
                    Case 4

                        '--- 項目5 ---
                        Me.lbSubCt5.Text += "[" & intCntSub(i).ToString & "]"

                    Case 5

                        '--- 項目6 ---
                        Me.lbSubCt6.Text += "[" & intCntSub(i).ToString & "]"

                    Case 6

                        '--- 項目7 ---
                        Me.lbSubCt7.Text += "[" & intCntSub(i).ToString & "]"

                    Case 7

                        '--- 項目8 ---
                        Me.lbSubCt8.Text += "[" & intCntSub(i).ToString & "]"

                    Case 8

                        '--- 項目9 ---
                        Me.lbSubCt9.Text += "[" & intCntSub(i).ToString & "]"

                    ' Slot 9 holds words whose subcategory field is "10" and goes to lbSubCt10.
                    Case 9

                        '--- 項目10 ---
                        Me.lbSubCt10.Text += "[" & intCntSub(i).ToString & "]"

                    Case 10

                        '--- 項目11 ---
                        Me.lbSubCt11.Text += "[" & intCntSub(i).ToString & "]"

                    Case 11

                        '--- 項目12 ---
                        Me.lbSubCt12.Text += "[" & intCntSub(i).ToString & "]"

                    Case 12

                        '--- 項目13 ---
                        Me.lbSubCt13.Text += "[" & intCntSub(i).ToString & "]"

                    Case 13

                        '--- 項目14 ---
                        Me.lbSubCt14.Text += "[" & intCntSub(i).ToString & "]"

                    Case 14

                        '--- 項目15 ---
                        Me.lbSubCt15.Text += "[" & intCntSub(i).ToString & "]"

                    ' Slot 15, the last that is shown, holds words whose subcategory field is
                    ' "16"; higher slots are counted but written nowhere.
                    Case 15

                        '--- 項目16 ---
                        Me.lbSubCt16.Text += "[" & intCntSub(i).ToString & "]"

                End Select

            Next

        End Using

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 現在の登録状態を設定
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub registStatus()

        ' Maps each studied subcategory code to its progress value as read from the file; both
        ' stay strings, and the table is rebuilt from scratch on every call.
        Dim dicLearned As New Hashtable
        ' The folder is GC_DIR_LOG_LEARN followed by the category code. The file name is "s", then
        ' the level, then the code, then ".txt". With level "1" and code "05", the path ends in
        ' 05\s105.txt.
        Dim logFilePath As String = comConst.GC_DIR_LOG_LEARN & strCategoryCode
        Dim fileName As String = logFilePath & "\s" & comConst.GC_STUDY_LEVEL & strCategoryCode & ".txt"

        ' The file is checked before parsing, so a category never studied at this level needs no
        ' progress file at all and the parser is never opened on a missing path.
        If Not My.Computer.FileSystem.FileExists(fileName) Then

            '--- 不正解データファイルが存在しない（１レッスンも未学習）は入力できないよう設定 ---
            For Each ctl As Control In Me.Controls

                ' Only buttons are touched; the labels, including the count labels, keep their
                ' text and state.
                If TypeOf ctl Is Button Then

                    ' No progress file exists for this category and level. Only Start stays
                    ' enabled in every row, both as "スタート" and as "スタート(完)". Every other button is
                    ' disabled, including ones already marked done.
                    If Not ctl.Text.StartsWith("スタート") Then ctl.Enabled = False

                End If

            Next

        Else

            ' The parser is opened only after FileExists has found the file, and Using closes it
            ' before any button is changed.
            Using parserLearned As New Microsoft.VisualBasic.FileIO.TextFieldParser(fileName)

                parserLearned.TextFieldType = FileIO.FieldType.Delimited
                parserLearned.SetDelimiters(",")

                Dim currentLearnedField As String()

                ' All lines are loaded into dicLearned before any button changes, so each row is
                ' set from the complete table rather than from part of the file.
                While Not parserLearned.EndOfData

                    Try
                        currentLearnedField = parserLearned.ReadFields()
                        ' Field 0 is the subcategory code and field 1 the progress value from "1"
                        ' to "8". A repeated code throws ArgumentException from Hashtable.Add,
                        ' which this catch does not handle.
                        dicLearned.Add(currentLearnedField(0), currentLearnedField(1))
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try

                End While

            End Using

            ' Holds the current list entry, with the same String() layout that init relied on:
            ' category code, subcategory code, name.
            Dim cat As String()

            ' This walks the same list init used, so the rows and Tags line up with this
            ' category's entries.
            For j As Integer = 0 To myAL.Count - 1

                ' The cast here is explicit with CType, where init converted implicitly; either
                ' way an entry that is not a String() throws InvalidCastException.
                cat = CType(myAL(j), String())

                ' Entries of other categories are skipped, so only this form's rows are looked up
                ' in dicLearned.
                If Me.strCategoryCode = cat(0) Then

                    ' A subcategory absent from the progress file has not been studied. Its row
                    ' keeps Start enabled and disables the other three buttons.
                    If Not dicLearned.Contains(cat(1)) Then

                        ' Each row costs a full pass over Me.Controls, because buttons are found
                        ' by Tag rather than kept in a table; with 16 rows that is 16 passes, each
                        ' over every control on the form.
                        For Each ctl1 As Control In Me.Controls

                            If TypeOf ctl1 Is Button Then

                                ' Tag and cat(1) are compared as strings through late binding.
                                ' Buttons of unused rows were never added to Me.Controls, so this
                                ' loop never reaches them.
                                If ctl1.Tag = cat(1) Then

                                    ' Start stays enabled for an unstudied subcategory so its
                                    ' first lesson can begin.
                                    If Not ctl1.Text.StartsWith("スタート") Then ctl1.Enabled = False

                                End If

                            End If

                        Next

                    Else

                        ' The same full scan as above, this time for a subcategory the progress
                        ' file lists.
                        For Each ctl2 As Control In Me.Controls

                            If TypeOf ctl2 Is Button Then

                                ' Only the four buttons of this row pass this test; the Select
                                ' below then acts on one button at a time.
                                If ctl2.Tag = cat(1) Then

                                    ' This is the progress value for this subcategory. Anything
                                    ' other than "1" to "8" matches no case and leaves the row's
                                    ' buttons unchanged.
                                    Dim LessonVal As Object = dicLearned.Item(cat(1))

                                    ' LessonVal is an Object, so this Select compares it with the
                                    ' GC_LESSON_STUS constants through late binding.
                                    Select Case LessonVal

                                        ' Value "1": Start is marked done and チェック is enabled;
                                        ' 再チェック and 再チャレンジ are disabled.
                                        Case GC_LESSON_STUS_START

                                            ' Each If below tests the text as it stands now. A
                                            ' text set by an earlier If never starts with a later
                                            ' name, so one button is changed by at most one If in
                                            ' a pass.
                                            If ctl2.Text.StartsWith("スタート") Then

                                                ' The new text keeps the original name at the start.
                                                ' The StartsWith tests, both here and in the no-file
                                                ' branch, therefore still recognise the button when
                                                ' registStatus runs again after each lesson.
                                                ctl2.Text = "スタート(完)"
                                                ' Blue text marks a step as done. No code in this
                                                ' form sets the color back, so once a button turns
                                                ' blue it stays blue for the life of the form.
                                                ctl2.ForeColor = Color.Blue
                                                ' No branch of registStatus disables a Start button,
                                                ' so this line only confirms its state.
                                                ctl2.Enabled = True

                                            End If

                                            '--- チェック項目が非表示の場合、表示する ---
                                            If ctl2.Text.StartsWith("チェック") Then ctl2.Enabled = True

                                            '--- 再チェック項目を非表示にする ---
                                            If ctl2.Text.StartsWith("再チェック") Then ctl2.Enabled = False

                                            '--- 再チャレンジ項目が表示の場合、表示しない ---
                                            If ctl2.Text.StartsWith("再チャレンジ") Then ctl2.Enabled = False

                                        ' Value "2": Start and チェック are marked done and 再チェック is
                                        ' enabled; 再チャレンジ stays disabled.
                                        Case GC_LESSON_STUS_CHK


                                            ' Value "2" repeats value "1" for Start and then also
                                            ' marks チェック done.
                                            If ctl2.Text.StartsWith("スタート") Then

                                                ctl2.Text = "スタート(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            ' This test sees the original "チェック" text because the
                                            ' If above changes only Start buttons.
                                            If ctl2.Text.StartsWith("チェック") Then

                                                ctl2.Text = "チェック(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            '--- 再チェック項目が非表示の場合、表示する ---
                                            If ctl2.Text.StartsWith("再チェック") Then ctl2.Enabled = True

                                            '--- 再チャレンジ項目が表示の場合、非表示にする ---
                                            If ctl2.Text.StartsWith("再チャレンジ") Then ctl2.Enabled = False

                                        ' Value "3": Start, チェック and 再チェック are marked done, and
                                        ' 再チャレンジ becomes usable.
                                        Case GC_LESSON_STUS_RECHK


                                            ' Value "3" repeats value "2" for Start and チェック, then
                                            ' marks 再チェック done as well.
                                            If ctl2.Text.StartsWith("スタート") Then

                                                ctl2.Text = "スタート(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            If ctl2.Text.StartsWith("チェック") Then

                                                ctl2.Text = "チェック(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            ' Marking 再チェック done keeps its name at the start of
                                            ' the text, so the button still matches on the next
                                            ' refresh.
                                            If ctl2.Text.StartsWith("再チェック") Then

                                                ctl2.Text = "再チェック(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            ' 再チャレンジ is only enabled here; its text is left
                                            ' without "(完)".
                                            If ctl2.Text.StartsWith("再チャレンジ") Then ctl2.Enabled = True

                                        ' Value "4": all four buttons are marked done.
                                        Case GC_LESSON_STUS_RECHG


                                            ' Value "4" marks Start, チェック and 再チェック done exactly
                                            ' as value "3" does.
                                            If ctl2.Text.StartsWith("スタート") Then

                                                ctl2.Text = "スタート(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            ' A チェック button already reading "チェック(完)" still starts
                                            ' with "チェック", so a repeated refresh rewrites the same
                                            ' text with no change.
                                            If ctl2.Text.StartsWith("チェック") Then

                                                ctl2.Text = "チェック(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            ' 再チェック is marked done and enabled, as in value "3".
                                            If ctl2.Text.StartsWith("再チェック") Then

                                                ctl2.Text = "再チェック(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            If ctl2.Text.StartsWith("再チャレンジ") Then

                                                ' Value "4" marks 再チャレンジ done but does not set
                                                ' Enabled. The button keeps whatever state it had:
                                                ' enabled on a new form, otherwise as the previous
                                                ' refresh left it.
                                                ctl2.Text = "再チャレンジ(完)"
                                                ctl2.ForeColor = Color.Blue

                                            End If

                                        ' Value "5": Start is marked done; チェック and 再チェック become
                                        ' "－" and are disabled; 再チャレンジ is enabled.
                                        Case GC_LESSON_STUS_START_COMPLETE

                                            ' Value "5" marks Start done like every other case.
                                            If ctl2.Text.StartsWith("スタート") Then

                                                ctl2.Text = "スタート(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            If ctl2.Text.StartsWith("チェック") Then

                                                ' Once a button reads "－", it no longer starts with
                                                ' any of the four button names. No later call of
                                                ' registStatus on this form instance changes its
                                                ' text or Enabled state, whatever progress value the
                                                ' file holds by then.
                                                ctl2.Text = "－"
                                                ctl2.Enabled = False

                                            End If

                                            ' The same change as for チェック just above: 再チェック
                                            ' becomes "－" and is disabled.
                                            If ctl2.Text.StartsWith("再チェック") Then

                                                ctl2.Text = "－"
                                                ctl2.Enabled = False

                                            End If

                                            ' 再チャレンジ is enabled while the middle two steps show
                                            ' "－".
                                            If ctl2.Text.StartsWith("再チャレンジ") Then ctl2.Enabled = True

                                        ' Value "6": Start and チェック are marked done; 再チェック becomes
                                        ' "－" and is disabled; 再チャレンジ is enabled.
                                        Case GC_LESSON_STUS_CHK_COMPLETE

                                            ' Value "6" marks Start done like every other case.
                                            If ctl2.Text.StartsWith("スタート") Then

                                                ctl2.Text = "スタート(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            If ctl2.Text.StartsWith("チェック") Then

                                                ctl2.Text = "チェック(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            ' Only 再チェック turns into "－" here; チェック above keeps its
                                            ' name with "(完)".
                                            If ctl2.Text.StartsWith("再チェック") Then

                                                ctl2.Text = "－"
                                                ctl2.Enabled = False

                                            End If

                                            ' As in value "5", 再チャレンジ is enabled but its text is
                                            ' left without "(完)".
                                            If ctl2.Text.StartsWith("再チャレンジ") Then ctl2.Enabled = True

                                        ' Value "7": this is the same as "5", except that 再チャレンジ
                                        ' is also marked done.
                                        Case GC_LESSON_STUS_RECHG_START_COMPLETE

                                            ' Value "7" marks Start done like every other case.
                                            If ctl2.Text.StartsWith("スタート") Then

                                                ctl2.Text = "スタート(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            If ctl2.Text.StartsWith("チェック") Then

                                                ctl2.Text = "－"
                                                ' Unlike value "5", this "－" is given blue text.
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = False

                                            End If

                                            If ctl2.Text.StartsWith("再チェック") Then

                                                ' This "－" gets no color of its own, unlike the チェック
                                                ' one just above.
                                                ctl2.Text = "－"
                                                ctl2.Enabled = False

                                            End If

                                            If ctl2.Text.StartsWith("再チャレンジ") Then

                                                ' 再チャレンジ is marked done here, and its text keeps the
                                                ' name at the start so it stays matchable on later
                                                ' refreshes.
                                                ctl2.Text = "再チャレンジ(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                        ' Value "8": this is the same as "6", except that 再チャレンジ
                                        ' is also marked done.
                                        Case GC_LESSON_STUS_RECHG_CHK_COMPLETE

                                            ' Value "8" marks Start done like every other case.
                                            If ctl2.Text.StartsWith("スタート") Then

                                                ctl2.Text = "スタート(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            If ctl2.Text.StartsWith("チェック") Then

                                                ctl2.Text = "チェック(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                            If ctl2.Text.StartsWith("再チェック") Then

                                                ' As in value "6", only 再チェック becomes "－".
                                                ctl2.Text = "－"
                                                ctl2.Enabled = False

                                            End If

                                            If ctl2.Text.StartsWith("再チャレンジ") Then

                                                ' This line and the two after it are the only
                                                ' difference from value "6".
                                                ctl2.Text = "再チャレンジ(完)"
                                                ctl2.ForeColor = Color.Blue
                                                ctl2.Enabled = True

                                            End If

                                    End Select

                                End If

                            End If

                        Next

                    End If

                End If

            Next

        End If

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 画面表示
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub showFrm(ByVal strCat1 As String, ByVal strCat2 As String, ByVal strLss As String)

        ' A new lesson form is built for every click, and this form keeps no reference to it after
        ' the call.
        Dim frmSub As New frmLearn()

        ' strCat1 is the category code that setStrCategoryCode gave this menu.
        frmSub.setStrCategoryCode1(strCat1)
        ' strCat2 is the row number sent by the handler, as text from "1" to "16".
        frmSub.setStrCategoryCode2(strCat2)
        ' strLss is the mode "1" to "4" chosen by the button's column.
        frmSub.setStrLesson(strLss)

        ' init is called after the three setters, the same order this menu asks of its own caller.
        frmSub.init()

        ' The menu is hidden while the lesson runs; ShowDialog does not return until the lesson
        ' form closes.
        Me.Hide()
        frmSub.ShowDialog()
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' here once the dialog has returned.
        frmSub.Dispose()
        ' Progress is reread after the lesson closes, so the buttons reflect what the lesson
        ' recorded. It runs before Show, so the menu reappears already updated.
        registStatus()
        Me.Show()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 画面上でのキーイベントをキャッチ
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub frmSubMenu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        '--- Escapeキーが押されたとき ---
        If e.KeyChar = ChrW(Keys.Escape) Then

            '--- フォーム閉じる ---
            Me.Close()

        Else

        End If

    End Sub
End Class
