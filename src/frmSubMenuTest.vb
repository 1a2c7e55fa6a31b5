' Builds and runs the lesson menu for one top-level category. init takes the subcategory items
' whose category code matches strCategoryCode and lays out one row per match, up to sixteen rows.
' Each row has a name label and four buttons for lessons 1 to 4. A click opens frmLearnTest
' modally with the category code, the row number as subcategory and the lesson number, then calls
' registStatus. registStatus reads the category's learning log and enables, disables, recaptions
' and colours each row's buttons by the status logged for its subcategory, finding buttons by Tag
' and caption prefix, while cntEachCategoryWord appends each row's word count to its label;
' strCategoryCode must be set before init, and init must run before the form is shown.
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' The form stays alive while lessons run, because showFrm only hides it. So the captions, colours
''' and Enabled flags left by one registStatus pass are the starting point of the next, and init is
''' the only place that writes the plain captions back.
''' </summary>
Public Class frmSubMenuTest

    ''' <summary>
    ''' Filled by init from ComFunc.GetCategory2List. Each item is a String array read as (0)
    ''' category code, (1) subcategory code and (2) display name. registStatus walks this list as
    ''' well, so a row gets no progress state until init has filled it.
    ''' </summary>
    Dim myAL As New ArrayList

    ''' <summary>
    ''' Category code that drives every step. init keeps only list items whose element (0) equals it
    ''' and looks up the category name by it, registStatus builds the log path from it, and
    ''' cntEachCategoryWord compares it with the word file's category column. It is read at each of
    ''' those calls, so it must hold the right code before init runs.
    ''' </summary>
    Public strCategoryCode As String

    ''' <summary>
    ''' One fixed set of controls per possible row, sixteen sets in all, each a label plus the
    ''' lesson 1 to 4 buttons. All are created with the form, but a set joins Me.Controls only when
    ''' init reaches its row, so unused sets never appear and registStatus, which scans Me.Controls,
    ''' never sees them. The digit in each name is the row number, which the set's click handlers
    ''' also pass as the subcategory code.
    ''' </summary>
    Dim lbSubCt1 As New Label
    Dim btStartAdd1 As New Button
    Dim btChkAdd1 As New Button
    Dim btReChkAdd1 As New Button
    Dim btReChgAdd1 As New Button

    ''' <summary>
    ''' Rows 2 onward take their button columns from row 1's controls, so these sets are laid out
    ''' correctly only after the first set has been positioned; init guarantees this by filling rows
    ''' in order.
    ''' </summary>
    Dim lbSubCt2 As New Label
    Dim btStartAdd2 As New Button
    Dim btChkAdd2 As New Button
    Dim btReChkAdd2 As New Button
    Dim btReChgAdd2 As New Button

    Dim lbSubCt3 As New Label
    Dim btStartAdd3 As New Button
    Dim btChkAdd3 As New Button
    Dim btReChkAdd3 As New Button
    Dim btReChgAdd3 As New Button

    Dim lbSubCt4 As New Label
    Dim btStartAdd4 As New Button
    Dim btChkAdd4 As New Button
    Dim btReChkAdd4 As New Button
    Dim btReChgAdd4 As New Button

    Dim lbSubCt5 As New Label
    Dim btStartAdd5 As New Button
    Dim btChkAdd5 As New Button
    Dim btReChkAdd5 As New Button
    Dim btReChgAdd5 As New Button

    Dim lbSubCt6 As New Label
    Dim btStartAdd6 As New Button
    Dim btChkAdd6 As New Button
    Dim btReChkAdd6 As New Button
    Dim btReChgAdd6 As New Button

    Dim lbSubCt7 As New Label
    Dim btStartAdd7 As New Button
    Dim btChkAdd7 As New Button
    Dim btReChkAdd7 As New Button
    Dim btReChgAdd7 As New Button

    Dim lbSubCt8 As New Label
    Dim btStartAdd8 As New Button
    Dim btChkAdd8 As New Button
    Dim btReChkAdd8 As New Button
    Dim btReChgAdd8 As New Button

    Dim lbSubCt9 As New Label
    Dim btStartAdd9 As New Button
    Dim btChkAdd9 As New Button
    Dim btReChkAdd9 As New Button
    Dim btReChgAdd9 As New Button

    Dim lbSubCt10 As New Label
    Dim btStartAdd10 As New Button
    Dim btChkAdd10 As New Button
    Dim btReChkAdd10 As New Button
    Dim btReChgAdd10 As New Button

    Dim lbSubCt11 As New Label
    Dim btStartAdd11 As New Button
    Dim btChkAdd11 As New Button
    Dim btReChkAdd11 As New Button
    Dim btReChgAdd11 As New Button

    Dim lbSubCt12 As New Label
    Dim btStartAdd12 As New Button
    Dim btChkAdd12 As New Button
    Dim btReChkAdd12 As New Button
    Dim btReChgAdd12 As New Button

    Dim lbSubCt13 As New Label
    Dim btStartAdd13 As New Button
    Dim btChkAdd13 As New Button
    Dim btReChkAdd13 As New Button
    Dim btReChgAdd13 As New Button

    Dim lbSubCt14 As New Label
    Dim btStartAdd14 As New Button
    Dim btChkAdd14 As New Button
    Dim btReChkAdd14 As New Button
    Dim btReChgAdd14 As New Button

    Dim lbSubCt15 As New Label
    Dim btStartAdd15 As New Button
    Dim btChkAdd15 As New Button
    Dim btReChkAdd15 As New Button
    Dim btReChgAdd15 As New Button

    ''' <summary>
    ''' Last set. A seventeenth matching list item has no controls and no branch in init, so it gets
    ''' no row, yet it is still counted in the number handed to cntEachCategoryWord.
    ''' </summary>
    Dim lbSubCt16 As New Label
    Dim btStartAdd16 As New Button
    Dim btChkAdd16 As New Button
    Dim btReChkAdd16 As New Button
    Dim btReChgAdd16 As New Button

    ''' <summary>
    ''' Stores the category code used by init, registStatus and cntEachCategoryWord. Changing it
    ''' after init does not rebuild the rows; registStatus would then read the other category's log
    ''' against the rows already built.
    ''' </summary>
    Public Sub setStrCategoryCode(ByVal str As String)
        strCategoryCode = str
    End Sub

#Region "ボタンクリック"

    ''' <summary>
    ''' Start buttons pass lesson "1". Every handler passes its own row number as the subcategory
    ''' code, not the Tag init copied from the list, so row k always opens subcategory k. The lesson
    ''' opened and the log status shown on the row therefore refer to the same subcategory only
    ''' while this category's list items arrive in code order 1, 2, 3 and so on.
    ''' </summary>
    Private Sub btStartAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "1", "1")
    End Sub
    ''' <summary>
    ''' A handler is attached by AddHandler in init only when its row is built. For a category with
    ''' two subcategories, the handlers of rows 3 to 16 are never connected and cannot run.
    ''' </summary>
    Private Sub btStartAdd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "2", "1")
    End Sub
    Private Sub btStartAdd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "3", "1")
    End Sub
    Private Sub btStartAdd4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "4", "1")
    End Sub
    Private Sub btStartAdd5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "5", "1")
    End Sub

    Private Sub btStartAdd6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "6", "1")
    End Sub

    Private Sub btStartAdd7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "7", "1")
    End Sub

    Private Sub btStartAdd8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "8", "1")
    End Sub

    Private Sub btStartAdd9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "9", "1")
    End Sub

    ''' <summary>
    ''' From row ten on, the subcategory argument has two characters, "10". It goes to frmLearnTest
    ''' as text, exactly as written here.
    ''' </summary>
    Private Sub btStartAdd10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "10", "1")
    End Sub

    Private Sub btStartAdd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "11", "1")
    End Sub

    Private Sub btStartAdd12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "12", "1")
    End Sub

    Private Sub btStartAdd13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "13", "1")
    End Sub

    Private Sub btStartAdd14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "14", "1")
    End Sub

    Private Sub btStartAdd15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "15", "1")
    End Sub

    ''' <summary>
    ''' Row 16's start handler can run only for a category with at least sixteen matching list
    ''' items.
    ''' </summary>
    Private Sub btStartAdd16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "16", "1")
    End Sub

    ''' <summary>
    ''' Check buttons pass lesson "2". registStatus leaves them enabled for GC_LESSON_STUS_START,
    ''' _CHK, _RECHK, _RECHG, _CHK_COMPLETE and _RECHG_CHK_COMPLETE. It disables them when the row
    ''' has no log line, or at _START_COMPLETE or _RECHG_START_COMPLETE.
    ''' </summary>
    Private Sub btChkAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "1", "2")
    End Sub

    Private Sub btChkAdd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "2", "2")
    End Sub

    Private Sub btChkAdd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "3", "2")
    End Sub

    Private Sub btChkAdd4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "4", "2")
    End Sub
    Private Sub btChkAdd5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "5", "2")
    End Sub
    Private Sub btChkAdd6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "6", "2")
    End Sub

    Private Sub btChkAdd7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "7", "2")
    End Sub

    Private Sub btChkAdd8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "8", "2")
    End Sub

    Private Sub btChkAdd9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "9", "2")
    End Sub

    Private Sub btChkAdd10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "10", "2")
    End Sub

    Private Sub btChkAdd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "11", "2")
    End Sub

    Private Sub btChkAdd12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "12", "2")
    End Sub

    Private Sub btChkAdd13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "13", "2")
    End Sub

    Private Sub btChkAdd14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "14", "2")
    End Sub

    Private Sub btChkAdd15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "15", "2")
    End Sub

    Private Sub btChkAdd16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "16", "2")
    End Sub

    ''' <summary>
    ''' Recheck buttons pass lesson "3". registStatus enables them only for GC_LESSON_STUS_CHK,
    ''' _RECHK and _RECHG. _START disables them, and every complete status turns them into a
    ''' disabled "－".
    ''' </summary>
    Private Sub btReChkAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "1", "3")
    End Sub

    Private Sub btReChkAdd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "2", "3")
    End Sub

    Private Sub btReChkAdd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "3", "3")
    End Sub

    Private Sub btReChkAdd4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "4", "3")
    End Sub

    Private Sub btReChkAdd5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "5", "3")
    End Sub

    Private Sub btReChkAdd6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "6", "3")
    End Sub

    Private Sub btReChkAdd7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "7", "3")
    End Sub

    Private Sub btReChkAdd8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "8", "3")
    End Sub

    Private Sub btReChkAdd9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "9", "3")
    End Sub

    Private Sub btReChkAdd10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "10", "3")
    End Sub

    Private Sub btReChkAdd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "11", "3")
    End Sub

    Private Sub btReChkAdd12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "12", "3")
    End Sub

    Private Sub btReChkAdd13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "13", "3")
    End Sub

    Private Sub btReChkAdd14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "14", "3")
    End Sub

    Private Sub btReChkAdd15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "15", "3")
    End Sub

    Private Sub btReChkAdd16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "16", "3")
    End Sub

    ''' <summary>
    ''' Rechallenge buttons pass lesson "4". registStatus disables them for GC_LESSON_STUS_START and
    ''' _CHK, enables them for _RECHK and every complete status, and leaves Enabled as it was for
    ''' _RECHG.
    ''' </summary>
    Private Sub btReChgAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "1", "4")
    End Sub

    Private Sub btReChgAdd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "2", "4")
    End Sub

    Private Sub btReChgAdd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "3", "4")
    End Sub

    Private Sub btReChgAdd4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "4", "4")
    End Sub

    Private Sub btReChgAdd5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "5", "4")
    End Sub

    Private Sub btReChgAdd6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "6", "4")
    End Sub

    Private Sub btReChgAdd7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "7", "4")
    End Sub

    Private Sub btReChgAdd8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "8", "4")
    End Sub

    Private Sub btReChgAdd9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "9", "4")
    End Sub

    Private Sub btReChgAdd10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "10", "4")
    End Sub

    Private Sub btReChgAdd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "11", "4")
    End Sub

    Private Sub btReChgAdd12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "12", "4")
    End Sub

    Private Sub btReChgAdd13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "13", "4")
    End Sub

    Private Sub btReChgAdd14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "14", "4")
    End Sub

    Private Sub btReChgAdd15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "15", "4")
    End Sub

    ''' <summary>
    ''' Row 16's rechallenge handler is the last of the sixty-four; all of them differ only in the
    ''' row and lesson strings they pass to showFrm.
    ''' </summary>
    Private Sub btReChgAdd16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFrm(strCategoryCode, "16", "4")
    End Sub

#End Region

    '初期表示処理
    Public Sub init()

        '分類コード一覧
        myAL = ComFunc.GetCategory2List

        '小分類の個数
        Dim cntPls As Integer = 0

        ' Scans the whole subcategory list, but only items of this category make rows, and cntPls
        ' numbers them among themselves. So the n-th match fills row n wherever it sits in the
        ' list. Example: with items for categories A, B, A and strCategoryCode "A", items 0 and 2
        ' become rows 1 and 2.
        For cntCat As Integer = 0 To myAL.Count - 1
            ' The item is taken as a String array by late binding. Elements (0), (1) and (2) are
            ' read below, so each matching item needs at least three.
            Dim retVal() As String = myAL(cntCat)
            If strCategoryCode = retVal(0) Then
                ' Button captions. registStatus recognises a button's lesson only by how its text
                ' starts, so a caption changed here must also be changed in its StartsWith tests.
                ' "再チェック" does not start with "チェック", which keeps the check and recheck buttons
                ' apart.
                Dim btStartName As String = "スタート"
                Dim btChkName As String = "チェック"
                Dim btReChkName As String = "再チェック"
                Dim btReChgName As String = "再チャレンジ"

                ''ボタンの場所
                Dim topPls As Integer = 90
                ' Left edge of the start column in row 1. The other columns follow at width 100
                ' plus lineDiv, so the four lefts are 170, 275, 380 and 485.
                Dim leftPls As Integer = 170
                ' Row pitch. A row's button top is topPls + (cntPls + 1) * rowDiv, so even the
                ' first row sits one pitch below topPls: 90 + 1 * 28 = 118, then 146, 174 and so
                ' on.
                Const rowDiv As Integer = 28
                ' Horizontal gap between neighbouring buttons, used only while chaining row 1's
                ' columns.
                Dim lineDiv As Integer = 5
                ' Vertical offset of the label below its row's buttons, so row 1's label top is
                ' 118 + 5 = 123.
                Dim lbDiv As Integer = 5

                ' cntPls picks which of the sixteen fixed control sets this match fills. There is
                ' no Case Else, so a match after the sixteenth falls through and builds nothing.
                Select Case cntPls
                    ' Row 1 is the only row whose column positions are computed; the other rows
                    ' copy them. cntPls starts at 0 and rises by one per match, so this branch
                    ' always runs before any other in the same init.
                    Case 0
                        '１個目
                        Me.Controls.Add(lbSubCt1)
                        ' Controls go straight into Me.Controls, not into a container, because
                        ' registStatus finds buttons only by iterating the form's direct children.
                        Me.Controls.Add(btStartAdd1)
                        Me.Controls.Add(btChkAdd1)
                        Me.Controls.Add(btReChkAdd1)
                        Me.Controls.Add(btReChgAdd1)

                        '小分類
                        lbSubCt1.Left = lbSubCt.Left + 15
                        ' Label top is 90 + 1 * 28 + 5 = 123. Its left is the category label
                        ' lbSubCt's left plus 15, so subcategory names sit indented below the
                        ' category name.
                        lbSubCt1.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        ' AutoSize lets the label widen for the name plus the "[n]" word count
                        ' that cntEachCategoryWord appends later.
                        lbSubCt1.AutoSize = True
                        ' Name from element (2). cntEachCategoryWord appends to this text
                        ' afterwards, so it must be written here first; a later init rewrites it,
                        ' which also drops the old count.
                        lbSubCt1.Text = retVal(2)
                        lbSubCt1.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd1.Width = 100
                        btStartAdd1.Left = leftPls
                        btStartAdd1.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd1.Text = btStartName
                        'チェック
                        btChkAdd1.Width = 100
                        ' Right is Left + Width, so Width has to be set before this read: 170 +
                        ' 100 + 5 = 275.
                        btChkAdd1.Left = btStartAdd1.Right + lineDiv
                        btChkAdd1.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd1.Text = btChkName
                        '再チェック
                        btReChkAdd1.Width = 100
                        ' Chained from the check button: 275 + 100 + 5 = 380.
                        btReChkAdd1.Left = btChkAdd1.Right + lineDiv
                        btReChkAdd1.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd1.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd1.Width = 100
                        ' Chained again: 380 + 100 + 5 = 485, which puts the row's right edge at
                        ' 585.
                        btReChgAdd1.Left = btReChkAdd1.Right + lineDiv
                        btReChgAdd1.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd1.Text = btReChgName
                        ' The Tag holds the subcategory code. registStatus finds a row's four
                        ' buttons only through this Tag, so all four must share it, and two rows
                        ' with the same code would be updated together.
                        btStartAdd1.Tag = retVal(1)
                        btChkAdd1.Tag = retVal(1)
                        btReChkAdd1.Tag = retVal(1)
                        btReChgAdd1.Tag = retVal(1)

                        ' Controls created in code have no Handles clause, so their Click handlers
                        ' are attached here. Each init adds another handler, so calling init twice
                        ' on the same form would make one click run showFrm twice.
                        AddHandler btStartAdd1.Click, AddressOf btStartAdd1_Click
                        AddHandler btChkAdd1.Click, AddressOf btChkAdd1_Click
                        AddHandler btReChkAdd1.Click, AddressOf btReChkAdd1_Click
                        AddHandler btReChgAdd1.Click, AddressOf btReChgAdd1_Click

                    ' Row 2: buttons at 90 + 2 * 28 = 146, label at 151. From here on each row
                    ' copies row 1's column lefts instead of chaining from its own buttons, so
                    ' moving a column in row 1 moves it for every row.
                    Case 1
                        '2個目
                        Me.Controls.Add(lbSubCt2)
                        Me.Controls.Add(btStartAdd2)
                        Me.Controls.Add(btChkAdd2)
                        Me.Controls.Add(btReChkAdd2)
                        Me.Controls.Add(btReChgAdd2)

                        '小分類
                        lbSubCt2.Left = lbSubCt.Left + 15
                        lbSubCt2.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt2.AutoSize = True
                        lbSubCt2.Text = retVal(2)
                        lbSubCt2.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd2.Width = 100
                        ' Same column as row 1's start button, 170. This relies on row 1 having
                        ' been laid out earlier in this init.
                        btStartAdd2.Left = btStartAdd1.Left
                        btStartAdd2.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd2.Text = btStartName
                        'チェック
                        btChkAdd2.Width = 100
                        btChkAdd2.Left = btChkAdd1.Left
                        btChkAdd2.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd2.Text = btChkName
                        '再チェック
                        btReChkAdd2.Width = 100
                        btReChkAdd2.Left = btReChkAdd1.Left
                        btReChkAdd2.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd2.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd2.Width = 100
                        btReChgAdd2.Left = btReChgAdd1.Left
                        btReChgAdd2.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd2.Text = btReChgName
                        ' Tags come from element (1) as in row 1, so registStatus colours these
                        ' buttons by the log line for that code. A click, however, opens
                        ' subcategory "2", so both refer to the same subcategory only when element
                        ' (1) is "2".
                        btStartAdd2.Tag = retVal(1)
                        btChkAdd2.Tag = retVal(1)
                        btReChkAdd2.Tag = retVal(1)
                        btReChgAdd2.Tag = retVal(1)

                        AddHandler btStartAdd2.Click, AddressOf btStartAdd2_Click
                        AddHandler btChkAdd2.Click, AddressOf btChkAdd2_Click
                        AddHandler btReChkAdd2.Click, AddressOf btReChkAdd2_Click
                        AddHandler btReChgAdd2.Click, AddressOf btReChgAdd2_Click


                    ' Row 3: buttons at 90 + 3 * 28 = 174, label at 179. Rows 2 to 16 are
                    ' identical apart from their control set and their cntPls-driven top, so any
                    ' layout change has to be repeated in all fifteen of these branches and in row
                    ' 1.
                    Case 2
                        '3個目
                        Me.Controls.Add(lbSubCt3)
                        Me.Controls.Add(btStartAdd3)
                        Me.Controls.Add(btChkAdd3)
                        Me.Controls.Add(btReChkAdd3)
                        Me.Controls.Add(btReChgAdd3)

                        '小分類
                        lbSubCt3.Left = lbSubCt.Left + 15
                        lbSubCt3.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt3.AutoSize = True
                        lbSubCt3.Text = retVal(2)
                        lbSubCt3.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd3.Width = 100
                        btStartAdd3.Left = btStartAdd1.Left
                        btStartAdd3.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd3.Text = btStartName
                        'チェック
                        btChkAdd3.Width = 100
                        btChkAdd3.Left = btChkAdd1.Left
                        btChkAdd3.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd3.Text = btChkName
                        '再チェック
                        btReChkAdd3.Width = 100
                        btReChkAdd3.Left = btReChkAdd1.Left
                        btReChkAdd3.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd3.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd3.Width = 100
                        btReChgAdd3.Left = btReChgAdd1.Left
                        btReChgAdd3.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd3.Text = btReChgName
                        btStartAdd3.Tag = retVal(1)
                        btChkAdd3.Tag = retVal(1)
                        btReChkAdd3.Tag = retVal(1)
                        btReChgAdd3.Tag = retVal(1)

                        AddHandler btStartAdd3.Click, AddressOf btStartAdd3_Click
                        AddHandler btChkAdd3.Click, AddressOf btChkAdd3_Click
                        AddHandler btReChkAdd3.Click, AddressOf btReChkAdd3_Click
                        AddHandler btReChgAdd3.Click, AddressOf btReChgAdd3_Click

                    ' Row 4: buttons at 90 + 4 * 28 = 202, label at 207; its click handlers pass
                    ' "4".
                    Case 3
                        '4個目
                        Me.Controls.Add(lbSubCt4)
                        Me.Controls.Add(btStartAdd4)
                        Me.Controls.Add(btChkAdd4)
                        Me.Controls.Add(btReChkAdd4)
                        Me.Controls.Add(btReChgAdd4)

                        '小分類
                        lbSubCt4.Left = lbSubCt.Left + 15
                        lbSubCt4.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt4.AutoSize = True
                        lbSubCt4.Text = retVal(2)
                        lbSubCt4.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd4.Width = 100
                        ' Row 1's start left is already final at 170, because row 1 was built in
                        ' an earlier pass of this loop.
                        btStartAdd4.Left = btStartAdd1.Left
                        btStartAdd4.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd4.Text = btStartName
                        'チェック
                        btChkAdd4.Width = 100
                        btChkAdd4.Left = btChkAdd1.Left
                        btChkAdd4.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd4.Text = btChkName
                        '再チェック
                        btReChkAdd4.Width = 100
                        btReChkAdd4.Left = btReChkAdd1.Left
                        btReChkAdd4.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd4.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd4.Width = 100
                        btReChgAdd4.Left = btReChgAdd1.Left
                        btReChgAdd4.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd4.Text = btReChgName
                        btStartAdd4.Tag = retVal(1)
                        btChkAdd4.Tag = retVal(1)
                        btReChkAdd4.Tag = retVal(1)
                        btReChgAdd4.Tag = retVal(1)

                        AddHandler btStartAdd4.Click, AddressOf btStartAdd4_Click
                        AddHandler btChkAdd4.Click, AddressOf btChkAdd4_Click
                        AddHandler btReChkAdd4.Click, AddressOf btReChkAdd4_Click
                        AddHandler btReChgAdd4.Click, AddressOf btReChgAdd4_Click

                    ' Row 5: buttons at 90 + 5 * 28 = 230, label at 235.
                    Case 4
                        '5個目
                        Me.Controls.Add(lbSubCt5)
                        Me.Controls.Add(btStartAdd5)
                        Me.Controls.Add(btChkAdd5)
                        Me.Controls.Add(btReChkAdd5)
                        Me.Controls.Add(btReChgAdd5)

                        '小分類
                        lbSubCt5.Left = lbSubCt.Left + 15
                        lbSubCt5.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt5.AutoSize = True
                        lbSubCt5.Text = retVal(2)
                        lbSubCt5.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd5.Width = 100
                        btStartAdd5.Left = btStartAdd1.Left
                        btStartAdd5.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd5.Text = btStartName
                        'チェック
                        btChkAdd5.Width = 100
                        btChkAdd5.Left = btChkAdd1.Left
                        btChkAdd5.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd5.Text = btChkName
                        '再チェック
                        btReChkAdd5.Width = 100
                        btReChkAdd5.Left = btReChkAdd1.Left
                        btReChkAdd5.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd5.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd5.Width = 100
                        btReChgAdd5.Left = btReChgAdd1.Left
                        btReChgAdd5.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd5.Text = btReChgName
                        btStartAdd5.Tag = retVal(1)
                        btChkAdd5.Tag = retVal(1)
                        btReChkAdd5.Tag = retVal(1)
                        btReChgAdd5.Tag = retVal(1)

                        AddHandler btStartAdd5.Click, AddressOf btStartAdd5_Click
                        AddHandler btChkAdd5.Click, AddressOf btChkAdd5_Click
                        AddHandler btReChkAdd5.Click, AddressOf btReChkAdd5_Click
                        AddHandler btReChgAdd5.Click, AddressOf btReChgAdd5_Click

                    ' Row 6: buttons at 258, label at 263. With the default button height of 23,
                    ' the 28-pixel pitch leaves 5 pixels between rows.
                    Case 5
                        '6個目
                        Me.Controls.Add(lbSubCt6)
                        Me.Controls.Add(btStartAdd6)
                        Me.Controls.Add(btChkAdd6)
                        Me.Controls.Add(btReChkAdd6)
                        Me.Controls.Add(btReChgAdd6)

                        '小分類
                        lbSubCt6.Left = lbSubCt.Left + 15
                        lbSubCt6.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt6.AutoSize = True
                        lbSubCt6.Text = retVal(2)
                        lbSubCt6.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd6.Width = 100
                        btStartAdd6.Left = btStartAdd1.Left
                        btStartAdd6.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd6.Text = btStartName
                        'チェック
                        btChkAdd6.Width = 100
                        btChkAdd6.Left = btChkAdd1.Left
                        btChkAdd6.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd6.Text = btChkName
                        '再チェック
                        btReChkAdd6.Width = 100
                        btReChkAdd6.Left = btReChkAdd1.Left
                        btReChkAdd6.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd6.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd6.Width = 100
                        btReChgAdd6.Left = btReChgAdd1.Left
                        btReChgAdd6.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd6.Text = btReChgName
                        btStartAdd6.Tag = retVal(1)
                        btChkAdd6.Tag = retVal(1)
                        btReChkAdd6.Tag = retVal(1)
                        btReChgAdd6.Tag = retVal(1)

                        AddHandler btStartAdd6.Click, AddressOf btStartAdd6_Click
                        AddHandler btChkAdd6.Click, AddressOf btChkAdd6_Click
                        AddHandler btReChkAdd6.Click, AddressOf btReChkAdd6_Click
                        AddHandler btReChgAdd6.Click, AddressOf btReChgAdd6_Click

                    ' Row 7: buttons at 90 + 7 * 28 = 286, label at 291.
                    Case 6
                        '7個目
                        Me.Controls.Add(lbSubCt7)
                        Me.Controls.Add(btStartAdd7)
                        Me.Controls.Add(btChkAdd7)
                        Me.Controls.Add(btReChkAdd7)
                        Me.Controls.Add(btReChgAdd7)

                        '小分類
                        lbSubCt7.Left = lbSubCt.Left + 15
                        lbSubCt7.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt7.AutoSize = True
                        lbSubCt7.Text = retVal(2)
                        lbSubCt7.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd7.Width = 100
                        btStartAdd7.Left = btStartAdd1.Left
                        btStartAdd7.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd7.Text = btStartName
                        'チェック
                        btChkAdd7.Width = 100
                        btChkAdd7.Left = btChkAdd1.Left
                        btChkAdd7.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd7.Text = btChkName
                        '再チェック
                        btReChkAdd7.Width = 100
                        btReChkAdd7.Left = btReChkAdd1.Left
                        btReChkAdd7.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd7.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd7.Width = 100
                        btReChgAdd7.Left = btReChgAdd1.Left
                        btReChgAdd7.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd7.Text = btReChgName
                        btStartAdd7.Tag = retVal(1)
                        btChkAdd7.Tag = retVal(1)
                        btReChkAdd7.Tag = retVal(1)
                        btReChgAdd7.Tag = retVal(1)

                        AddHandler btStartAdd7.Click, AddressOf btStartAdd7_Click
                        AddHandler btChkAdd7.Click, AddressOf btChkAdd7_Click
                        AddHandler btReChkAdd7.Click, AddressOf btReChkAdd7_Click
                        AddHandler btReChgAdd7.Click, AddressOf btReChgAdd7_Click

                    ' Row 8: buttons at 314, label at 319.
                    Case 7
                        '8個目
                        Me.Controls.Add(lbSubCt8)
                        Me.Controls.Add(btStartAdd8)
                        Me.Controls.Add(btChkAdd8)
                        Me.Controls.Add(btReChkAdd8)
                        Me.Controls.Add(btReChgAdd8)

                        '小分類
                        lbSubCt8.Left = lbSubCt.Left + 15
                        lbSubCt8.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt8.AutoSize = True
                        lbSubCt8.Text = retVal(2)
                        lbSubCt8.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd8.Width = 100
                        btStartAdd8.Left = btStartAdd1.Left
                        btStartAdd8.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd8.Text = btStartName
                        'チェック
                        btChkAdd8.Width = 100
                        btChkAdd8.Left = btChkAdd1.Left
                        btChkAdd8.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd8.Text = btChkName
                        '再チェック
                        btReChkAdd8.Width = 100
                        btReChkAdd8.Left = btReChkAdd1.Left
                        btReChkAdd8.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd8.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd8.Width = 100
                        btReChgAdd8.Left = btReChgAdd1.Left
                        btReChgAdd8.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd8.Text = btReChgName
                        btStartAdd8.Tag = retVal(1)
                        btChkAdd8.Tag = retVal(1)
                        btReChkAdd8.Tag = retVal(1)
                        btReChgAdd8.Tag = retVal(1)

                        AddHandler btStartAdd8.Click, AddressOf btStartAdd8_Click
                        AddHandler btChkAdd8.Click, AddressOf btChkAdd8_Click
                        AddHandler btReChkAdd8.Click, AddressOf btReChkAdd8_Click
                        AddHandler btReChgAdd8.Click, AddressOf btReChgAdd8_Click

                    ' Row 9: buttons at 342, label at 347. This is the last row whose handlers
                    ' pass a one-character subcategory code.
                    Case 8
                        '9個目
                        Me.Controls.Add(lbSubCt9)
                        Me.Controls.Add(btStartAdd9)
                        Me.Controls.Add(btChkAdd9)
                        Me.Controls.Add(btReChkAdd9)
                        Me.Controls.Add(btReChgAdd9)

                        '小分類
                        lbSubCt9.Left = lbSubCt.Left + 15
                        lbSubCt9.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt9.AutoSize = True
                        lbSubCt9.Text = retVal(2)
                        lbSubCt9.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd9.Width = 100
                        btStartAdd9.Left = btStartAdd1.Left
                        btStartAdd9.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd9.Text = btStartName
                        'チェック
                        btChkAdd9.Width = 100
                        btChkAdd9.Left = btChkAdd1.Left
                        btChkAdd9.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd9.Text = btChkName
                        '再チェック
                        btReChkAdd9.Width = 100
                        btReChkAdd9.Left = btReChkAdd1.Left
                        btReChkAdd9.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd9.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd9.Width = 100
                        btReChgAdd9.Left = btReChgAdd1.Left
                        btReChgAdd9.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd9.Text = btReChgName
                        btStartAdd9.Tag = retVal(1)
                        btChkAdd9.Tag = retVal(1)
                        btReChkAdd9.Tag = retVal(1)
                        btReChgAdd9.Tag = retVal(1)

                        AddHandler btStartAdd9.Click, AddressOf btStartAdd9_Click
                        AddHandler btChkAdd9.Click, AddressOf btChkAdd9_Click
                        AddHandler btReChkAdd9.Click, AddressOf btReChkAdd9_Click
                        AddHandler btReChgAdd9.Click, AddressOf btReChgAdd9_Click

                    ' Row 10: buttons at 90 + 10 * 28 = 370, label at 375; its handlers pass "10".
                    Case 9
                        '10個目
                        Me.Controls.Add(lbSubCt10)
                        Me.Controls.Add(btStartAdd10)
                        Me.Controls.Add(btChkAdd10)
                        Me.Controls.Add(btReChkAdd10)
                        Me.Controls.Add(btReChgAdd10)

                        '小分類
                        lbSubCt10.Left = lbSubCt.Left + 15
                        lbSubCt10.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt10.AutoSize = True
                        lbSubCt10.Text = retVal(2)
                        lbSubCt10.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd10.Width = 100
                        btStartAdd10.Left = btStartAdd1.Left
                        btStartAdd10.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd10.Text = btStartName
                        'チェック
                        btChkAdd10.Width = 100
                        btChkAdd10.Left = btChkAdd1.Left
                        btChkAdd10.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd10.Text = btChkName
                        '再チェック
                        btReChkAdd10.Width = 100
                        btReChkAdd10.Left = btReChkAdd1.Left
                        btReChkAdd10.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd10.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd10.Width = 100
                        btReChgAdd10.Left = btReChgAdd1.Left
                        btReChgAdd10.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd10.Text = btReChgName
                        btStartAdd10.Tag = retVal(1)
                        btChkAdd10.Tag = retVal(1)
                        btReChkAdd10.Tag = retVal(1)
                        btReChgAdd10.Tag = retVal(1)

                        AddHandler btStartAdd10.Click, AddressOf btStartAdd10_Click
                        AddHandler btChkAdd10.Click, AddressOf btChkAdd10_Click
                        AddHandler btReChkAdd10.Click, AddressOf btReChkAdd10_Click
                        AddHandler btReChgAdd10.Click, AddressOf btReChgAdd10_Click

                    ' Row 11: buttons at 398, label at 403.
                    Case 10
                        '11個目
                        Me.Controls.Add(lbSubCt11)
                        Me.Controls.Add(btStartAdd11)
                        Me.Controls.Add(btChkAdd11)
                        Me.Controls.Add(btReChkAdd11)
                        Me.Controls.Add(btReChgAdd11)

                        '小分類
                        lbSubCt11.Left = lbSubCt.Left + 15
                        lbSubCt11.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt11.AutoSize = True
                        lbSubCt11.Text = retVal(2)
                        lbSubCt11.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd11.Width = 100
                        btStartAdd11.Left = btStartAdd1.Left
                        btStartAdd11.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd11.Text = btStartName
                        'チェック
                        btChkAdd11.Width = 100
                        btChkAdd11.Left = btChkAdd1.Left
                        btChkAdd11.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd11.Text = btChkName
                        '再チェック
                        btReChkAdd11.Width = 100
                        btReChkAdd11.Left = btReChkAdd1.Left
                        btReChkAdd11.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd11.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd11.Width = 100
                        btReChgAdd11.Left = btReChgAdd1.Left
                        btReChgAdd11.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd11.Text = btReChgName
                        btStartAdd11.Tag = retVal(1)
                        btChkAdd11.Tag = retVal(1)
                        btReChkAdd11.Tag = retVal(1)
                        btReChgAdd11.Tag = retVal(1)

                        AddHandler btStartAdd11.Click, AddressOf btStartAdd11_Click
                        AddHandler btChkAdd11.Click, AddressOf btChkAdd11_Click
                        AddHandler btReChkAdd11.Click, AddressOf btReChkAdd11_Click
                        AddHandler btReChgAdd11.Click, AddressOf btReChgAdd11_Click

                    ' Row 12: buttons at 426, label at 431.
                    Case 11
                        '12個目
                        Me.Controls.Add(lbSubCt12)
                        Me.Controls.Add(btStartAdd12)
                        Me.Controls.Add(btChkAdd12)
                        Me.Controls.Add(btReChkAdd12)
                        Me.Controls.Add(btReChgAdd12)

                        '小分類
                        lbSubCt12.Left = lbSubCt.Left + 15
                        lbSubCt12.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt12.AutoSize = True
                        lbSubCt12.Text = retVal(2)
                        lbSubCt12.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd12.Width = 100
                        btStartAdd12.Left = btStartAdd1.Left
                        btStartAdd12.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd12.Text = btStartName
                        'チェック
                        btChkAdd12.Width = 100
                        btChkAdd12.Left = btChkAdd1.Left
                        btChkAdd12.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd12.Text = btChkName
                        '再チェック
                        btReChkAdd12.Width = 100
                        btReChkAdd12.Left = btReChkAdd1.Left
                        btReChkAdd12.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd12.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd12.Width = 100
                        btReChgAdd12.Left = btReChgAdd1.Left
                        btReChgAdd12.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd12.Text = btReChgName
                        btStartAdd12.Tag = retVal(1)
                        btChkAdd12.Tag = retVal(1)
                        btReChkAdd12.Tag = retVal(1)
                        btReChgAdd12.Tag = retVal(1)

                        AddHandler btStartAdd12.Click, AddressOf btStartAdd12_Click
                        AddHandler btChkAdd12.Click, AddressOf btChkAdd12_Click
                        AddHandler btReChkAdd12.Click, AddressOf btReChkAdd12_Click
                        AddHandler btReChgAdd12.Click, AddressOf btReChgAdd12_Click

                    ' Row 13: buttons at 454, label at 459.
                    Case 12
                        '13個目
                        Me.Controls.Add(lbSubCt13)
                        Me.Controls.Add(btStartAdd13)
                        Me.Controls.Add(btChkAdd13)
                        Me.Controls.Add(btReChkAdd13)
                        Me.Controls.Add(btReChgAdd13)

                        '小分類
                        lbSubCt13.Left = lbSubCt.Left + 15
                        lbSubCt13.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt13.AutoSize = True
                        lbSubCt13.Text = retVal(2)
                        lbSubCt13.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd13.Width = 100
                        btStartAdd13.Left = btStartAdd1.Left
                        btStartAdd13.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd13.Text = btStartName
                        'チェック
                        btChkAdd13.Width = 100
                        btChkAdd13.Left = btChkAdd1.Left
                        btChkAdd13.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd13.Text = btChkName
                        '再チェック
                        btReChkAdd13.Width = 100
                        btReChkAdd13.Left = btReChkAdd1.Left
                        btReChkAdd13.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd13.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd13.Width = 100
                        btReChgAdd13.Left = btReChgAdd1.Left
                        btReChgAdd13.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd13.Text = btReChgName
                        btStartAdd13.Tag = retVal(1)
                        btChkAdd13.Tag = retVal(1)
                        btReChkAdd13.Tag = retVal(1)
                        btReChgAdd13.Tag = retVal(1)

                        AddHandler btStartAdd13.Click, AddressOf btStartAdd13_Click
                        AddHandler btChkAdd13.Click, AddressOf btChkAdd13_Click
                        AddHandler btReChkAdd13.Click, AddressOf btReChkAdd13_Click
                        AddHandler btReChgAdd13.Click, AddressOf btReChgAdd13_Click

                    ' Row 14: buttons at 482, label at 487.
                    Case 13
                        '14個目
                        Me.Controls.Add(lbSubCt14)
                        Me.Controls.Add(btStartAdd14)
                        Me.Controls.Add(btChkAdd14)
                        Me.Controls.Add(btReChkAdd14)
                        Me.Controls.Add(btReChgAdd14)

                        '小分類
                        lbSubCt14.Left = lbSubCt.Left + 15
                        lbSubCt14.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt14.AutoSize = True
                        lbSubCt14.Text = retVal(2)
                        lbSubCt14.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd14.Width = 100
                        btStartAdd14.Left = btStartAdd1.Left
                        btStartAdd14.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd14.Text = btStartName
                        'チェック
                        btChkAdd14.Width = 100
                        btChkAdd14.Left = btChkAdd1.Left
                        btChkAdd14.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd14.Text = btChkName
                        '再チェック
                        btReChkAdd14.Width = 100
                        btReChkAdd14.Left = btReChkAdd1.Left
                        btReChkAdd14.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd14.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd14.Width = 100
                        btReChgAdd14.Left = btReChgAdd1.Left
                        btReChgAdd14.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd14.Text = btReChgName
                        btStartAdd14.Tag = retVal(1)
                        btChkAdd14.Tag = retVal(1)
                        btReChkAdd14.Tag = retVal(1)
                        btReChgAdd14.Tag = retVal(1)

                        AddHandler btStartAdd14.Click, AddressOf btStartAdd14_Click
                        AddHandler btChkAdd14.Click, AddressOf btChkAdd14_Click
                        AddHandler btReChkAdd14.Click, AddressOf btReChkAdd14_Click
                        AddHandler btReChgAdd14.Click, AddressOf btReChgAdd14_Click

                    ' Row 15: buttons at 510, label at 515.
                    Case 14
                        '15個目
                        Me.Controls.Add(lbSubCt15)
                        Me.Controls.Add(btStartAdd15)
                        Me.Controls.Add(btChkAdd15)
                        Me.Controls.Add(btReChkAdd15)
                        Me.Controls.Add(btReChgAdd15)

                        '小分類
                        lbSubCt15.Left = lbSubCt.Left + 15
                        lbSubCt15.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt15.AutoSize = True
                        lbSubCt15.Text = retVal(2)
                        lbSubCt15.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd15.Width = 100
                        btStartAdd15.Left = btStartAdd1.Left
                        btStartAdd15.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd15.Text = btStartName
                        'チェック
                        btChkAdd15.Width = 100
                        btChkAdd15.Left = btChkAdd1.Left
                        btChkAdd15.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd15.Text = btChkName
                        '再チェック
                        btReChkAdd15.Width = 100
                        btReChkAdd15.Left = btReChkAdd1.Left
                        btReChkAdd15.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd15.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd15.Width = 100
                        btReChgAdd15.Left = btReChgAdd1.Left
                        btReChgAdd15.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd15.Text = btReChgName
                        btStartAdd15.Tag = retVal(1)
                        btChkAdd15.Tag = retVal(1)
                        btReChkAdd15.Tag = retVal(1)
                        btReChgAdd15.Tag = retVal(1)

                        AddHandler btStartAdd15.Click, AddressOf btStartAdd15_Click
                        AddHandler btChkAdd15.Click, AddressOf btChkAdd15_Click
                        AddHandler btReChkAdd15.Click, AddressOf btReChkAdd15_Click
                        AddHandler btReChgAdd15.Click, AddressOf btReChgAdd15_Click

                    ' Row 16, the last: buttons at 90 + 16 * 28 = 538, label at 543. Nothing here
                    ' resizes the form, so it has to be tall enough for this row already.
                    Case 15
                        '16個目
                        Me.Controls.Add(lbSubCt16)
                        Me.Controls.Add(btStartAdd16)
                        Me.Controls.Add(btChkAdd16)
                        Me.Controls.Add(btReChkAdd16)
                        Me.Controls.Add(btReChgAdd16)

                        '小分類
                        lbSubCt16.Left = lbSubCt.Left + 15
                        lbSubCt16.Top = topPls + (cntPls + 1) * rowDiv + lbDiv
                        lbSubCt16.AutoSize = True
                        lbSubCt16.Text = retVal(2)
                        lbSubCt16.TextAlign = ContentAlignment.MiddleLeft

                        'スタート
                        btStartAdd16.Width = 100
                        btStartAdd16.Left = btStartAdd1.Left
                        btStartAdd16.Top = topPls + (cntPls + 1) * rowDiv
                        btStartAdd16.Text = btStartName
                        'チェック
                        btChkAdd16.Width = 100
                        btChkAdd16.Left = btChkAdd1.Left
                        btChkAdd16.Top = topPls + (cntPls + 1) * rowDiv
                        btChkAdd16.Text = btChkName
                        '再チェック
                        btReChkAdd16.Width = 100
                        btReChkAdd16.Left = btReChkAdd1.Left
                        btReChkAdd16.Top = topPls + (cntPls + 1) * rowDiv
                        btReChkAdd16.Text = btReChkName
                        '再チャレンジ
                        btReChgAdd16.Width = 100
                        btReChgAdd16.Left = btReChgAdd1.Left
                        btReChgAdd16.Top = topPls + (cntPls + 1) * rowDiv
                        btReChgAdd16.Text = btReChgName
                        btStartAdd16.Tag = retVal(1)
                        btChkAdd16.Tag = retVal(1)
                        btReChkAdd16.Tag = retVal(1)
                        btReChgAdd16.Tag = retVal(1)

                        ' Last handlers attached; after this branch no further match can add a
                        ' row.
                        AddHandler btStartAdd16.Click, AddressOf btStartAdd16_Click
                        AddHandler btChkAdd16.Click, AddressOf btChkAdd16_Click
                        AddHandler btReChkAdd16.Click, AddressOf btReChkAdd16_Click
                        AddHandler btReChgAdd16.Click, AddressOf btReChgAdd16_Click

                End Select

                ' Counts matches only, so rows are numbered within this category. Matches past the
                ' sixteenth still raise it, and the final value sizes the counting array in
                ' cntEachCategoryWord. That method runs right after the loop because it appends to
                ' the label texts set above.
                cntPls += 1

            End If

        Next

        ''１行にその大カテゴリーに物すくない小カテゴリーの
        ''個数を表示させる
        cntEachCategoryWord(cntPls)

        ''大カテゴリーのセットをする
        Dim setCategoryDict As New Hashtable
        ' Reads the top-level category file, comma-separated, into a code-to-name table used only
        ' for the lbSubCt caption below. The file is read again on every init.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(comConst.GC_DIR_PATH_FILE + comConst.GC_FILE_NAME_CAT1)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String()

            ''大カテゴリーコードをールドから大カテゴリー名を持ってくる
            While Not MyReader.EndOfData
                ' A malformed line is reported and the loop goes on with the next one. Only
                ' MalformedLineException is caught: a row with a single field fails at
                ' currentRow(1), and a code repeated in column 0 makes Hashtable.Add throw. So the
                ' file needs unique codes and at least two fields per row.
                Try
                    currentRow = MyReader.ReadFields()
                    setCategoryDict.Add(currentRow(0), currentRow(1))

                Catch ex As FileIO.MalformedLineException
                    ' The message box is modal, so init pauses at each bad line until the user
                    ' closes it.
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
        End Using

        ''画面表示項目に表示
        registStatus()
        ' A code missing from the table gives Nothing from the Hashtable, which leaves the label
        ' blank. registStatus touches only buttons, so running it before this caption is set
        ' changes neither result.
        lbSubCt.Text = setCategoryDict(strCategoryCode)

    End Sub

    '学習画面の表示
    Public Sub showFrm(ByVal strCat1 As String, ByVal strCat2 As String, ByVal strLss As String)

        ' Order: set values, init the lesson form, hide this form, then ShowDialog, which blocks
        ' until the lesson closes. After that, registStatus rereads the log before Show, so the
        ' menu reappears already showing the progress saved during the lesson. Every click makes a
        ' fresh lesson form.
        Dim frm As New frmLearnTest

        '初期値
        frm.setStrCategoryCode1(strCat1)
        ' strCat2 is the clicked row's number, not the Tag from the list. strLss is "1" to "4"
        ' according to the button column.
        frm.setStrCategoryCode2(strCat2)
        frm.setStrLesson(strLss)

        '初期表示
        frm.init()

        'これから出すフォームの見た目設定
        'メインフォームの非表示
        Me.Hide()

        'フォームの表示
        frm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        ' Each click then builds a new one, and no lesson form is reused.
        frm.Dispose()

        ''ステータス登録
        registStatus()

        'メインフォーム再表示
        Me.Show()

    End Sub
    '学習履歴をもとに進度状況を判断し書き換え
    Public Sub registStatus()

        ' Log location is GC_DIR_LOG_LEARN with the category code appended, then a file named ts
        ' plus the code. For code "3" the file is GC_DIR_LOG_LEARN & "3\ts3.txt"; nothing is
        ' inserted between the constant and the code.
        Dim dirLearningLogPathLesson As String = comConst.GC_DIR_LOG_LEARN + strCategoryCode
        Dim fileLearningLog As String = dirLearningLogPathLesson + "\ts" + strCategoryCode + ".txt"

        '履歴書が無ければ
        If (My.Computer.FileSystem.FileExists(fileLearningLog)) = False Then

            'スタート以外のボタンは使えないようにする
            For Each mbtn As Control In Me.Controls

                '自分のフォームのButtonであれば
                If TypeOf mbtn Is Button Then

                    ' With no log yet, every Button directly on the form whose caption does not
                    ' start with "スタート" is disabled. This covers all rows and any other button
                    ' placed on the form, so only start buttons can be clicked. Buttons inside a
                    ' container control would not be reached.
                    If mbtn.Text.StartsWith("スタート") = False Then
                        mbtn.Enabled = False
                    End If

                End If

            Next

        Else

            ''ARRAYLISTから表示したい小分類と同じ大分類にひっかかるものを
            ''ハッシュテーブルから探し出して、
            ''それがスタートボタンならDISABLEDに
            ''他のボタンならそのハッシュテーブルのじゃまちにあったら
            ''色を変える
            ''----------------------------------------
            Dim setStudyLogDict As New Hashtable
            ' The log maps column 0, compared below with subcategory codes, to column 1, compared
            ' with the status constants; later columns are not read. It is read fresh on every
            ' call, so the menu reflects whatever the file holds at that moment.
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(fileLearningLog)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                Dim currentRow As String()

                ''大分類：1　小分類：2　回数：3
                While Not MyReader.EndOfData
                    ' Malformed lines are reported and skipped as in init. Hashtable.Add rejects a
                    ' second line for the same subcategory with an exception this Catch does not
                    ' take, so the log must hold one line per subcategory.
                    Try
                        currentRow = MyReader.ReadFields()
                        setStudyLogDict.Add(currentRow(0), currentRow(1))

                    Catch ex As FileIO.MalformedLineException
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                End While
            End Using

            ''小部屋をチェックしていく
            For inti As Integer = 0 To myAL.Count - 1
                ' Walks the list the same way init did, so only this category's items are visited.
                ' Each item's code then selects its row's buttons through their Tag.
                Dim retVal() As String = myAL(inti)
                If strCategoryCode = retVal(0) Then
                    ' For a subcategory with no log line, all of its row's buttons except start
                    ' are disabled. No branch here ever disables a start button.
                    If setStudyLogDict.Contains(retVal(1)) = False Then

                        For Each mbtn As Control In Me.Controls

                            '自分のフォームのButtonであれば
                            If TypeOf mbtn Is Button Then

                                ' Tag is an Object compared with a String through late binding.
                                ' Every button on the form is checked, so with n rows each
                                ' subcategory scans all 4n buttons.
                                If mbtn.Tag = retVal(1) Then
                                    ' Uses StartsWith rather than equality, so a start button
                                    ' already recaptioned "スタート(完)" by an earlier pass is still
                                    ' recognised.
                                    If mbtn.Text.StartsWith("スタート") = False Then
                                        mbtn.Enabled = False
                                    End If

                                End If

                            End If
                        Next
                    Else

                        ''表示するボタンの色を決める
                        For Each mbtn As Control In Me.Controls

                            '自分のフォームのButtonであれば
                            If TypeOf mbtn Is Button Then

                                ' Same Tag match as above. Each matching button then passes
                                ' through its status branch's four caption tests, and only the
                                ' test matching its caption changes it.
                                If mbtn.Tag = retVal(1) Then
                                    ' Status string from log column 1. A value equal to none of
                                    ' the constants below changes nothing on the row.
                                    Dim dictVal As Object = setStudyLogDict.Item(retVal(1))

                                    ' Every status marks the start button done: caption with
                                    ' "(完)", blue text, enabled. At GC_LESSON_STUS_START, check
                                    ' opens and recheck and rechallenge stay closed. A done
                                    ' caption still passes its StartsWith test, so each later pass
                                    ' can update it again, and no branch resets ForeColor.
                                    If dictVal = GC_LESSON_STUS_START Then
                                        '一回スタート
                                        If mbtn.Text.StartsWith("スタート") Then
                                            ' The caption changes before the following tests run,
                                            ' and "スタート(完)" starts with none of the other three
                                            ' captions, so one button is never changed twice in a
                                            ' pass.
                                            mbtn.Text = "スタート(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        ' At GC_LESSON_STUS_START the check button is opened, but
                                        ' its caption stays plain because that lesson is not yet
                                        ' done.
                                        If mbtn.Text.StartsWith("チェック") Then
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("再チェック") Then
                                            mbtn.Enabled = False
                                        End If
                                        If mbtn.Text.StartsWith("再チャレンジ") Then
                                            mbtn.Enabled = False
                                        End If
                                    ElseIf dictVal = GC_LESSON_STUS_CHK Then
                                        '一回スタートし二回チェック
                                        If mbtn.Text.StartsWith("スタート") Then
                                            ' GC_LESSON_STUS_CHK: start and check are marked done,
                                            ' recheck is opened, and rechallenge stays closed.
                                            mbtn.Text = "スタート(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("チェック") Then
                                            mbtn.Text = "チェック(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        ' Recheck is opened once check is done, here and in the
                                        ' recheck and rechallenge statuses.
                                        If mbtn.Text.StartsWith("再チェック") Then
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("再チャレンジ") Then
                                            mbtn.Enabled = False
                                        End If
                                    ElseIf dictVal = GC_LESSON_STUS_RECHK Then
                                        '一回スタートし三回チェック
                                        If mbtn.Text.StartsWith("スタート") Then
                                            ' GC_LESSON_STUS_RECHK: start, check and recheck are
                                            ' marked done, and rechallenge is opened.
                                            mbtn.Text = "スタート(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("チェック") Then
                                            mbtn.Text = "チェック(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("再チェック") Then
                                            mbtn.Text = "再チェック(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("再チャレンジ") Then
                                            mbtn.Enabled = True
                                        End If
                                    ElseIf dictVal = GC_LESSON_STUS_RECHG Then
                                        '一回スタートし四回チェック
                                        If mbtn.Text.StartsWith("スタート") Then
                                            ' GC_LESSON_STUS_RECHG: all four buttons are marked
                                            ' done; start, check and recheck are enabled.
                                            mbtn.Text = "スタート(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("チェック") Then
                                            mbtn.Text = "チェック(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("再チェック") Then
                                            mbtn.Text = "再チェック(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("再チャレンジ") Then
                                            ' Enabled is not set in this branch, so the
                                            ' rechallenge button keeps whatever the previous pass
                                            ' left. For example it is True after a recheck-status
                                            ' pass and False after a pass that found no log.
                                            mbtn.Text = "再チャレンジ(完)"
                                            mbtn.ForeColor = Color.Blue
                                            '「再チャレンジ」は終わるまで毎回行うものなので終了扱いにしない
                                        End If
                                    ElseIf dictVal = GC_LESSON_STUS_START_COMPLETE Then
                                        '一回スタートしチェックはもうない
                                        If mbtn.Text.StartsWith("スタート") Then
                                            ' GC_LESSON_STUS_START_COMPLETE: start is marked done,
                                            ' check and recheck are replaced by a disabled "－",
                                            ' and rechallenge is enabled.
                                            mbtn.Text = "スタート(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("チェック") Then
                                            ' A "－" caption matches none of the four prefixes, so
                                            ' no later pass on this form touches the button again;
                                            ' only init writes the plain caption back.
                                            mbtn.Text = "－"
                                            mbtn.Enabled = False
                                        End If
                                        If mbtn.Text.StartsWith("再チェック") Then
                                            mbtn.Text = "－"
                                            mbtn.Enabled = False
                                        End If
                                        If mbtn.Text.StartsWith("再チャレンジ") Then
                                            mbtn.Enabled = True
                                        End If
                                    ElseIf dictVal = GC_LESSON_STUS_CHK_COMPLETE Then
                                        '一回スタートし一回チェック。これ以降なし
                                        If mbtn.Text.StartsWith("スタート") Then
                                            ' GC_LESSON_STUS_CHK_COMPLETE: start and check are
                                            ' marked done, recheck becomes a disabled "－", and
                                            ' rechallenge is enabled.
                                            mbtn.Text = "スタート(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("チェック") Then
                                            mbtn.Text = "チェック(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("再チェック") Then
                                            mbtn.Text = "－"
                                            mbtn.Enabled = False
                                        End If
                                        If mbtn.Text.StartsWith("再チャレンジ") Then
                                            mbtn.Enabled = True
                                        End If
                                    ElseIf dictVal = GC_LESSON_STUS_RECHG_START_COMPLETE Then
                                        '一回スタートし二回チェック、一度の再チェック。この後一度再チャレンジ（始めボタンが再チャレンジに替化）しこの課題は終わり。再チャレンジした回数はかんけいない（デフォルト2回）(再チェック連打の対応)
                                        If mbtn.Text.StartsWith("スタート") Then
                                            ' GC_LESSON_STUS_RECHG_START_COMPLETE: start is marked
                                            ' done, check and recheck become a disabled "－", and
                                            ' rechallenge is shown done but stays enabled.
                                            mbtn.Text = "スタート(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("チェック") Then
                                            mbtn.Text = "－"
                                            ' The check button's "－" is also coloured blue here;
                                            ' it keeps that colour for the life of the form
                                            ' because nothing resets ForeColor.
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = False
                                        End If
                                        If mbtn.Text.StartsWith("再チェック") Then
                                            mbtn.Text = "－"
                                            mbtn.Enabled = False
                                        End If
                                        If mbtn.Text.StartsWith("再チャレンジ") Then
                                            mbtn.Text = "再チャレンジ(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If

                                    ElseIf dictVal = GC_LESSON_STUS_RECHG_CHK_COMPLETE Then
                                        '一回スタートし三回チェック、一度の再チェック。この後一度再チャレンジ（始めボタンが再チャレンジに替化）しこの課題は終わり。再チャレンジした回数はかんけいない（デフォルト3回）(再チェック連打の対応)
                                        If mbtn.Text.StartsWith("スタート") Then
                                            ' GC_LESSON_STUS_RECHG_CHK_COMPLETE: start and check
                                            ' are marked done, recheck becomes a disabled "－", and
                                            ' rechallenge is shown done and enabled.
                                            mbtn.Text = "スタート(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("チェック") Then
                                            mbtn.Text = "チェック(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                        If mbtn.Text.StartsWith("再チェック") Then
                                            mbtn.Text = "－"
                                            mbtn.Enabled = False
                                        End If
                                        If mbtn.Text.StartsWith("再チャレンジ") Then
                                            mbtn.Text = "再チャレンジ(完)"
                                            mbtn.ForeColor = Color.Blue
                                            mbtn.Enabled = True
                                        End If
                                    End If

                                End If

                            End If

                        Next
                    End If
                End If
            Next
            ''----------------------------------------
        End If

    End Sub

    'スタートの横に、まだスタートしていない単語の数
    Public Sub cntEachCategoryWord(ByVal intCnt As Integer)
        ' Dim wCnt(intCnt) declares indices 0 to intCnt, one slot more than the row count: for
        ' three rows, slots 0 to 3, all starting at 0. Slot k holds the count for subcategory code
        ' k + 1.
        Dim wCnt(intCnt) As Integer

        'カウント実施
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(comConst.GC_DIR_PATH_FILE + comConst.GC_FILE_NAME_WORDS_TEST)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            ' The word file is split on semicolons, unlike the comma-separated category and log
            ' files.
            MyReader.SetDelimiters(";")

            Dim currentRow As String()

            ' Reads the whole file before any label is touched, so counts are final when they are
            ' appended.
            While Not MyReader.EndOfData
                'CSVファイルを1行ずつ処理する
                Try
                    'フィールドを読み込む
                    '1項目ずつのString型の配列が返される
                    currentRow = MyReader.ReadFields()

                    '大カテゴリーコードがあっているか？
                    If currentRow(comConst.GC_WORD_TEST_CAT1) = strCategoryCode Then
                        ' Which words count depends on the global study level. At
                        ' GC_STUDY_LEVEL_1, only words whose level column equals the current level
                        ' count; at GC_STUDY_LEVEL_2, every word of the category counts. At any
                        ' other level none do, so every label gets [0].
                        Select Case comConst.GC_STUDY_LEVEL
                            Case comConst.GC_STUDY_LEVEL_1
                                If currentRow(comConst.GC_WORD_TEST_LEVEL) = comConst.GC_STUDY_LEVEL Then
                                    ' The subcategory column is text, and late binding turns "3" -
                                    ' 1 into 2, so code 3 adds to slot 2 and ends up on row 3's
                                    ' label. A code below 1 or above intCnt + 1 indexes outside
                                    ' the array, and a non-numeric code fails to convert; neither
                                    ' exception is caught here.
                                    wCnt(currentRow(comConst.GC_WORD_TEST_CAT2) - 1) += 1
                                End If
                            Case comConst.GC_STUDY_LEVEL_2
                                ' Same slot rule as above, without the level filter.
                                wCnt(currentRow(comConst.GC_WORD_TEST_CAT2) - 1) += 1
                        End Select


                    End If

                Catch ex As FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While

            ' Appends each slot's count in brackets to the label at the same position, so a row
            ' whose name has 12 counted words ends up as that name followed by [12]. The count
            ' follows row position, not the Tag, so it belongs to subcategory k only when row k
            ' holds code k.
            For iCnt As Integer = 0 To wCnt.Length - 1
                Select Case iCnt
                    Case 0
                        ' Cases 0 to 15 map slots to the sixteen labels in order, and a slot index
                        ' of 16 or more matches no case.
                        lbSubCt1.Text = lbSubCt1.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 1
                        lbSubCt2.Text = lbSubCt2.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 2
                        lbSubCt3.Text = lbSubCt3.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 3
                        lbSubCt4.Text = lbSubCt4.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 4
                        lbSubCt5.Text = lbSubCt5.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 5
                        lbSubCt6.Text = lbSubCt6.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 6
                        lbSubCt7.Text = lbSubCt7.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 7
                        lbSubCt8.Text = lbSubCt8.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 8
                        lbSubCt9.Text = lbSubCt9.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 9
                        lbSubCt10.Text = lbSubCt10.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 10
                        lbSubCt11.Text = lbSubCt11.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 11
                        lbSubCt12.Text = lbSubCt12.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 12
                        lbSubCt13.Text = lbSubCt13.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 13
                        lbSubCt14.Text = lbSubCt14.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 14
                        lbSubCt15.Text = lbSubCt15.Text & "[" & wCnt(iCnt).ToString & "]"
                    Case 15
                        lbSubCt16.Text = lbSubCt16.Text & "[" & wCnt(iCnt).ToString & "]"
                End Select
            Next
        End Using

    End Sub

    '<<キーが押されたときcloseする処理>>
    Private Sub frmSubMenuTest_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'Escが押されたときは終了
        If e.KeyChar = Chr(Keys.Escape) Then
            '終了でEScキー
            Me.Close()
        Else

        End If
    End Sub
End Class
