' Runs one multiple-choice vocabulary test session on a form. The caller first sets the category
' codes and the lesson through the setters, then calls init, which loads the category's word rows
' from a semicolon-delimited file, reads the category's lesson status and shows the first
' question. Each question puts the current word in one of four answer rows, picked by a fixed
' permutation, and puts three other words of the same group in the remaining rows. Key presses
' reveal or choose an answer, log the word code to a per-lesson ti file (wrong pick) or tc file
' (correct pick), and move intPoint through myAL. After the last word, registStatus rewrites the
' category's ts status file, which getLessonStatusFromFile and showWord read on later runs to
' decide which words are skipped.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class frmLearnTest

    ''' <summary>
    ''' Matched against columns 3 and 4 of each word row, and joined with a backslash to form the
    ''' log directory under GC_DIR_LOG_LEARN where the ti, tc and ts files live.
    ''' </summary>
    Public strCategoryCode1 As String
    Public strCategoryCode2 As String
    ''' <summary>
    ''' Compared against "1" to "4"; it selects the ti/tc file names, the word filter in
    ''' getWordsFromFile and the status rules in showWord and registStatus.
    ''' </summary>
    Public strLesson As String

    ''' <summary>
    ''' Words to test, in file order, indexed by intPoint; for lessons 2 and 3 it holds only the
    ''' codes listed in the previous lesson's ti file.
    ''' </summary>
    Dim myAL As New ArrayList
    ''' <summary>
    ''' Every row of the selected category, whatever the lesson; getQuestion draws wrong choices
    ''' from it, so a distractor can be a word that is not in myAL.
    ''' </summary>
    Dim myALChois As New ArrayList
    ''' <summary>
    ''' Index into myAL of the word on screen; init resets it, and both enterKeyDown and the skip
    ''' loop in showWord advance it.
    ''' </summary>
    Dim intPoint As Integer
    Dim strKana As String
    Dim strKanaJp As String

    ''' <summary>
    ''' Status of strCategoryCode2 as read from the ts file; it is left unchanged when the file or
    ''' the row is missing, and a Nothing value compares equal to "" in Visual Basic string
    ''' comparison.
    ''' </summary>
    Public strLsnStus As String

    ''' <summary>
    ''' Set only at the end of init, so the CheckedChanged handlers ignore the Checked assignments
    ''' that setShowTHai makes during init and do not write them back to the shared display flags.
    ''' </summary>
    Dim blInitFinish As Boolean = False

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' All three setters must be called before init, since every file path and filter built during
    ''' init uses these values.
    ''' </summary>
    Public Sub setStrCategoryCode1(ByVal str As String)

        strCategoryCode1 = str

    End Sub

    Public Sub setStrCategoryCode2(ByVal str As String)

        strCategoryCode2 = str

    End Sub

    Public Sub setStrLesson(ByVal str As String)

        strLesson = str

    End Sub

    ''' <summary>
    ''' Call order matters: showWord reads myAL and strLsnStus, so the word list and the status must
    ''' be loaded first, and the counter is written after showWord because showWord may move
    ''' intPoint past words that were already logged.
    ''' </summary>
    Public Sub init()

        '初期化
        lbJp.Text = ""
        lbAnsThai1.Text = ""
        lbAnsThai2.Text = ""
        lbAnsThai3.Text = ""
        lbAnsThai4.Text = ""
        lbAnsPhon1.Text = ""
        lbAnsPhon2.Text = ""
        lbAnsPhon3.Text = ""
        lbAnsPhon4.Text = ""
        lbAnsKana1.Text = ""
        lbAnsKana2.Text = ""
        lbAnsKana3.Text = ""
        lbAnsKana4.Text = ""
        lbCorrect1.Text = ""
        lbCorrect2.Text = ""
        lbCorrect3.Text = ""
        lbCorrect4.Text = ""
        tbAnsJp1.Text = ""
        tbAnsJp2.Text = ""
        tbAnsJp3.Text = ""
        tbAnsJp4.Text = ""

        intPoint = 0

        'タイ語表示設定セット
        setShowTHai()

        'テストするデータをファイルから取得
        getWordsFromFile()

        'カテゴリ名をファイルから取得
        getCategoryNameFromFile()

        '学習状況を取得
        getLessonStatusFromFile()

        '単語を表示
        showWord()

        '総数
        lbWordCnt.Text = (intPoint + 1).ToString & "/" & myAL.Count.ToString

        blInitFinish = True

    End Sub

    ''' <summary>
    ''' 設定されていたタイ語表示をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setShowTHai()

        'タイ語表示設定
        If GC_SHOW_THAI = GC_FLG_SHOW Then
            ' The GC_SHOW_* flags are written by the CheckedChanged handlers, so a choice made on
            ' this form is restored the next time init runs.
            cbShowThai.Checked = True
            lbAnsThai1.Visible = True
            lbAnsThai2.Visible = True
            lbAnsThai3.Visible = True
            lbAnsThai4.Visible = True
        Else
            cbShowThai.Checked = False
            lbAnsThai1.Visible = False
            lbAnsThai2.Visible = False
            lbAnsThai3.Visible = False
            lbAnsThai4.Visible = False
        End If

        '発音記号表示設定
        If GC_SHOW_PHON = GC_FLG_SHOW Then
            cbShowPhon.Checked = True
            lbAnsPhon1.Visible = True
            lbAnsPhon2.Visible = True
            lbAnsPhon3.Visible = True
            lbAnsPhon4.Visible = True
        Else
            cbShowPhon.Checked = False
            lbAnsPhon1.Visible = False
            lbAnsPhon2.Visible = False
            lbAnsPhon3.Visible = False
            lbAnsPhon4.Visible = False
        End If

        'カナ表記表示設定
        If GC_SHOW_THAI_KANA = GC_FLG_SHOW Then
            cbShowThaiKana.Checked = True
            lbAnsKana1.Visible = True
            lbAnsKana2.Visible = True
            lbAnsKana3.Visible = True
            lbAnsKana4.Visible = True
        Else
            cbShowThaiKana.Checked = False
            lbAnsKana1.Visible = False
            lbAnsKana2.Visible = False
            lbAnsKana3.Visible = False
            lbAnsKana4.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' テストを行うデータをファイルから取得
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub getWordsFromFile()

        Dim strFilePath As String
        Dim strCurLearnFilePath As String
        Dim tfp As TextFieldParser
        Dim currentRow As String()
        ' Starts as a one-element array; for lessons other than 2 and 3 it is neither filled nor
        ' searched.
        Dim strCurLearnWordCode(0) As String

        '読み込むファイルパス
        strFilePath = GC_DIR_PATH_FILE & GC_FILE_NAME_WORDS_TEST

        If strLesson = "2" Or strLesson = "3" Then
            ' The previous lesson's ti file supplies the allowed codes: lesson "3" gives CInt("3")
            ' - 1 = 2, so the path ends in \ti2.txt, and lesson "2" reads \ti1.txt.
            strCurLearnFilePath = GC_DIR_LOG_LEARN & strCategoryCode1 & "\" & strCategoryCode2 & "\ti" & CInt(strLesson) - 1 & ".txt"
            '今のカテゴリの既に勉強済みの単語があるか確認
            strCurLearnWordCode = ComFunc.GetWordCodeListFromFile(strCurLearnFilePath)
        End If


        'TextFieldParser クラスを作成
        tfp = New TextFieldParser(strFilePath)

        Try
            ' Rows are split on semicolons; the columns used are 0 for the word code, 1 for the
            ' lbJp text, 2 for the group, 3 and 4 for the category codes, and 5 to 7 for the Thai,
            ' phonetic and kana label texts.
            tfp.TextFieldType = FieldType.Delimited
            tfp.SetDelimiters(";")

            'すべてのフィールドを読み込む
            Do Until tfp.EndOfData

                Try

                    currentRow = tfp.ReadFields()

                    '連想配列に格納
                    If currentRow(3) = strCategoryCode1 And currentRow(4) = strCategoryCode2 Then

                        ' Every matching row joins the choice pool before the lesson filter is
                        ' applied, so myALChois always contains every row of myAL.
                        myALChois.Add(currentRow)

                        '指定カテゴリの終了単語リストを見て自分に関係の無い単語がある場合は処理を行わない
                        If strLesson = "2" Or strLesson = "3" Then
                            '今のカテゴリの既に勉強済みの単語があるか確認
                            If Array.IndexOf(strCurLearnWordCode, currentRow(0)) >= 0 Then
                                ' Kept only when its code appears in the previous lesson's ti
                                ' list; if that list holds no codes, no row is kept.
                                myAL.Add(currentRow)
                            End If
                        Else
                            myAL.Add(currentRow)
                        End If

                    End If

                Catch ex As MalformedLineException
                    ' A line the parser cannot split is reported and skipped, and reading
                    ' continues with the next line.
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")

                End Try
            Loop

        Finally

            '後処理
            If Not tfp Is Nothing Then
                ' Runs whether the loop finishes or throws, so the file handle is released in both
                ' cases.
                tfp.Dispose()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' カテゴリ名をファイルから取得
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub getCategoryNameFromFile()

        Dim htCategory1 As Hashtable
        Dim alCategory2 As ArrayList
        Dim htCategory2 As Hashtable

        'カテゴリの一覧をファイルから取得
        htCategory1 = ComFunc.GetCategory1List()
        ' The list fetched here is passed to the GetCategory2List overload together with
        ' strCategoryCode1, and the Hashtable it returns is then looked up by strCategoryCode2 to
        ' build the label.
        alCategory2 = ComFunc.GetCategory2List()

        '取得したリストから対象カテゴリ名を取得
        htCategory2 = ComFunc.GetCategory2List(alCategory2, strCategoryCode1)

        'ラベルに設定
        lbCategory.Text = htCategory1(strCategoryCode1) + " - " + htCategory2(strCategoryCode2)

    End Sub

    ''' <summary>
    ''' 学習状況を確認する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub getLessonStatusFromFile()

        ' The status file is ts<code1>.txt in the first-level category's log directory, with one
        ' comma-separated row per second-level category holding its code and then its status.
        Dim str As String = GC_DIR_LOG_LEARN & strCategoryCode1
        Dim strFile As String = str & "\ts" & strCategoryCode1 & ".txt"
        Dim tfp As TextFieldParser
        Dim currentRow As String()

        'ファイルからデータを取得

        'ファイルの存在チェック
        If Not My.Computer.FileSystem.FileExists(strFile) Then
            '存在しない場合は処理を行わない
            Exit Sub
        Else

            Dim htCateLessStus As New Hashtable

            'TextFieldParser クラスを作成
            tfp = New TextFieldParser(strFile)

            Try
                tfp.TextFieldType = FieldType.Delimited
                tfp.SetDelimiters(",")

                'すべてのフィールドを読み込む
                Do Until tfp.EndOfData

                    Try

                        currentRow = tfp.ReadFields()

                        ' Only the row for strCategoryCode2 sets strLsnStus; if several rows
                        ' match, the last one read wins.
                        If currentRow(0) = strCategoryCode2 Then
                            strLsnStus = currentRow(1)
                        End If

                        'ファイルから読み込んだ単語コードをハッシュに格納
                        htCateLessStus.Add(currentRow(0), currentRow(1))

                    Catch ex As MalformedLineException
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")

                    End Try
                Loop

            Finally

                '後処理
                If Not tfp Is Nothing Then
                    tfp.Dispose()
                End If

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Fills the four answer rows for the word at intPoint. Depending on strLesson and strLsnStus,
    ''' it either shows that word at once or runs the loop that advances intPoint past words already
    ''' written to this lesson's ti or tc file. Index 0 of every control array receives the correct
    ''' word, and the permutation decides which on-screen row that is.
    ''' </summary>
    Public Sub showWord()

        Dim currentRow As String()
        Dim blIsWordLearned As Boolean
        Dim blIsCorrectAnsOn As Boolean
        Dim arr() As Integer
        Dim Ths() As Label
        Dim Phons() As Label
        Dim Kanas() As Label
        Dim Oks() As Label
        Dim Jps() As TextBox
        Dim rd As New Random

        'ラベルを非表示に
        lbCorrect1.Visible = False
        lbCorrect2.Visible = False
        lbCorrect3.Visible = False
        lbCorrect4.Visible = False
        tbAnsJp1.Visible = False
        tbAnsJp2.Visible = False
        tbAnsJp3.Visible = False
        tbAnsJp4.Visible = False

        '今のカテゴリの既に勉強済みの単語があるか確認
        Dim strCurrentLearnWordFilePathTi As String = GC_DIR_LOG_LEARN & strCategoryCode1 & "\" & strCategoryCode2 & "\ti" & strLesson & ".txt"
        '今のカテゴリの3回正解した単語があるか確認(分からないボタンは使えない単語)
        Dim strCurrentLearnWordFilePathTc As String = GC_DIR_LOG_LEARN & strCategoryCode1 & "\" & strCategoryCode2 & "\tc" & strLesson & ".txt"
        Dim strCurLearnWordCodeTi(0) As String
        Dim strCurLearnWordCodeTc(0) As String

        ' A word counts as done when its code is in either list, whether its logged answer was
        ' right or wrong.
        strCurLearnWordCodeTi = ComFunc.GetWordCodeListFromFile(strCurrentLearnWordFilePathTi)
        strCurLearnWordCodeTc = ComFunc.GetWordCodeListFromFile(strCurrentLearnWordFilePathTc)

        '初期化
        blIsCorrectAnsOn = False
        blIsWordLearned = False

        'ラベルの配列作成
        ReDim Ths(3)
        ReDim Phons(3)
        ReDim Kanas(3)
        ReDim Oks(3)
        ReDim Jps(3)

        ReDim arr(3)
        'ランダム配列取得
        arr(0) = rd.Next(0, 4)
        ' Each branch is a permutation of 0..3, so every array slot gets exactly one control. For
        ' example, arr = {1, 0, 3, 2} puts lbAnsThai2 at Ths(0), so the correct answer shows in
        ' position (2). Each of the four branches puts it in another position.
        If arr(0) = 0 Then
            arr(1) = 2
            arr(2) = 1
            arr(3) = 3
        ElseIf arr(0) = 1 Then
            arr(1) = 0
            arr(2) = 3
            arr(3) = 2
        ElseIf arr(0) = 2 Then
            arr(1) = 3
            arr(2) = 1
            arr(3) = 0
        ElseIf arr(0) = 3 Then
            arr(1) = 1
            arr(2) = 0
            arr(3) = 2
        End If

        'ランダム配列をラベル配列に連動
        Ths(arr(0)) = lbAnsThai1
        Ths(arr(1)) = lbAnsThai2
        Ths(arr(2)) = lbAnsThai3
        Ths(arr(3)) = lbAnsThai4
        Phons(arr(0)) = lbAnsPhon1
        Phons(arr(1)) = lbAnsPhon2
        Phons(arr(2)) = lbAnsPhon3
        Phons(arr(3)) = lbAnsPhon4
        Kanas(arr(0)) = lbAnsKana1
        Kanas(arr(1)) = lbAnsKana2
        Kanas(arr(2)) = lbAnsKana3
        Kanas(arr(3)) = lbAnsKana4
        Oks(arr(0)) = lbCorrect1
        Oks(arr(1)) = lbCorrect2
        Oks(arr(2)) = lbCorrect3
        Oks(arr(3)) = lbCorrect4
        Jps(arr(0)) = tbAnsJp1
        Jps(arr(1)) = tbAnsJp2
        Jps(arr(2)) = tbAnsJp3
        Jps(arr(3)) = tbAnsJp4

        Dim alWrongChoices As ArrayList

        ' Each Case shows the word at intPoint directly and returns, bypassing the skip loop,
        ' unless strLsnStus holds the value tested for that lesson; only then does control fall
        ' through to the loop. For example, lesson "1" with strLsnStus empty or Nothing falls
        ' through and skips logged words.
        Select Case strLesson
            Case "1"
                If Not strLsnStus = "" Then
                    currentRow = myAL(intPoint)
                    lbJp.Text = currentRow(1)
                    ' alWrongChoices(0) to alWrongChoices(2) are read unconditionally. At least
                    ' three other rows in myALChois need the same column-2 value.
                    alWrongChoices = getQuestion(currentRow(2))

                    ' The ○ placed in Oks(0) is how the key handler finds the correct row later.
                    Ths(0).Text = currentRow(5)
                    Phons(0).Text = currentRow(6)
                    Kanas(0).Text = currentRow(7)
                    Oks(0).Text = "○"
                    Jps(0).Text = currentRow(1)

                    Ths(1).Text = alWrongChoices(0)(5)
                    Phons(1).Text = alWrongChoices(0)(6)
                    Kanas(1).Text = alWrongChoices(0)(7)
                    Oks(1).Text = "×"
                    Jps(1).Text = alWrongChoices(0)(1)

                    Ths(2).Text = alWrongChoices(1)(5)
                    Phons(2).Text = alWrongChoices(1)(6)
                    Kanas(2).Text = alWrongChoices(1)(7)
                    Oks(2).Text = "×"
                    Jps(2).Text = alWrongChoices(1)(1)

                    Ths(3).Text = alWrongChoices(2)(5)
                    Phons(3).Text = alWrongChoices(2)(6)
                    Kanas(3).Text = alWrongChoices(2)(7)
                    Oks(3).Text = "×"
                    Jps(3).Text = alWrongChoices(2)(1)

                    blIsCorrectAnsOn = True

                    Return

                End If

            ' Lesson 2 falls through to the skip loop only when strLsnStus equals
            ' GC_LESSON_STUS_START.
            Case "2"
                If Not strLsnStus = GC_LESSON_STUS_START Then
                    currentRow = myAL(intPoint)
                    lbJp.Text = currentRow(1)
                    alWrongChoices = getQuestion(currentRow(2))

                    Ths(0).Text = currentRow(5)
                    Phons(0).Text = currentRow(6)
                    Kanas(0).Text = currentRow(7)
                    Oks(0).Text = "○"
                    Jps(0).Text = currentRow(1)

                    Ths(1).Text = alWrongChoices(0)(5)
                    Phons(1).Text = alWrongChoices(0)(6)
                    Kanas(1).Text = alWrongChoices(0)(7)
                    Oks(1).Text = "×"
                    Jps(1).Text = alWrongChoices(0)(1)

                    Ths(2).Text = alWrongChoices(1)(5)
                    Phons(2).Text = alWrongChoices(1)(6)
                    Kanas(2).Text = alWrongChoices(1)(7)
                    Oks(2).Text = "×"
                    Jps(2).Text = alWrongChoices(1)(1)

                    Ths(3).Text = alWrongChoices(2)(5)
                    Phons(3).Text = alWrongChoices(2)(6)
                    Kanas(3).Text = alWrongChoices(2)(7)
                    Oks(3).Text = "×"
                    Jps(3).Text = alWrongChoices(2)(1)

                    blIsCorrectAnsOn = True

                    Return

                End If

            ' Lesson 3 falls through only when strLsnStus equals GC_LESSON_STUS_CHK.
            Case "3"
                If Not strLsnStus = GC_LESSON_STUS_CHK Then
                    currentRow = myAL(intPoint)
                    lbJp.Text = currentRow(1)
                    alWrongChoices = getQuestion(currentRow(2))

                    Ths(0).Text = currentRow(5)
                    Phons(0).Text = currentRow(6)
                    Kanas(0).Text = currentRow(7)
                    Oks(0).Text = "○"
                    Jps(0).Text = currentRow(1)

                    Ths(1).Text = alWrongChoices(0)(5)
                    Phons(1).Text = alWrongChoices(0)(6)
                    Kanas(1).Text = alWrongChoices(0)(7)
                    Oks(1).Text = "×"
                    Jps(1).Text = alWrongChoices(0)(1)

                    Ths(2).Text = alWrongChoices(1)(5)
                    Phons(2).Text = alWrongChoices(1)(6)
                    Kanas(2).Text = alWrongChoices(1)(7)
                    Oks(2).Text = "×"
                    Jps(2).Text = alWrongChoices(1)(1)

                    Ths(3).Text = alWrongChoices(2)(5)
                    Phons(3).Text = alWrongChoices(2)(6)
                    Kanas(3).Text = alWrongChoices(2)(7)
                    Oks(3).Text = "×"
                    Jps(3).Text = alWrongChoices(2)(1)

                    blIsCorrectAnsOn = True

                    Return

                End If

            ' Lesson 4 falls through when strLsnStus is any of these three statuses.
            Case "4"
                If Not (strLsnStus = GC_LESSON_STUS_RECHK _
                    Or strLsnStus = GC_LESSON_STUS_START_COMPLETE _
                    Or strLsnStus = GC_LESSON_STUS_CHK_COMPLETE) Then
                    currentRow = myAL(intPoint)
                    lbJp.Text = currentRow(1)
                    alWrongChoices = getQuestion(currentRow(2))

                    Ths(0).Text = currentRow(5)
                    Phons(0).Text = currentRow(6)
                    Kanas(0).Text = currentRow(7)
                    Oks(0).Text = "○"
                    Jps(0).Text = currentRow(1)

                    Ths(1).Text = alWrongChoices(0)(5)
                    Phons(1).Text = alWrongChoices(0)(6)
                    Kanas(1).Text = alWrongChoices(0)(7)
                    Oks(1).Text = "×"
                    Jps(1).Text = alWrongChoices(0)(1)

                    Ths(2).Text = alWrongChoices(1)(5)
                    Phons(2).Text = alWrongChoices(1)(6)
                    Kanas(2).Text = alWrongChoices(1)(7)
                    Oks(2).Text = "×"
                    Jps(2).Text = alWrongChoices(1)(1)

                    Ths(3).Text = alWrongChoices(2)(5)
                    Phons(3).Text = alWrongChoices(2)(6)
                    Kanas(3).Text = alWrongChoices(2)(7)
                    Oks(3).Text = "×"
                    Jps(3).Text = alWrongChoices(2)(1)

                    blIsCorrectAnsOn = True

                    Return

                End If
        End Select

        ' The loop ends as soon as blIsCorrectAnsOn is set, because intPoint is only advanced
        ' while it is below Count - 1. Example: with five words and the codes of words 0 to 2 in
        ' tc, intPoint goes 0, 1, 2, 3, and word 3 is shown.
        While Not (blIsCorrectAnsOn And intPoint <= myAL.Count)

            '初期化
            blIsWordLearned = False

            'まず表示対象の単語を取得
            currentRow = myAL(intPoint)

            'その単語が既に確認済みかチェック
            If Array.IndexOf(strCurLearnWordCodeTc, currentRow(0)) >= 0 Then
                blIsWordLearned = True
            End If
            If Array.IndexOf(strCurLearnWordCodeTi, currentRow(0)) >= 0 Then
                blIsWordLearned = True
            End If

            '既に確認済みの単語は飛ばす
            ' The last word is never skipped, so a session whose words are all answered shows it
            ' again and can be finished.
            If blIsWordLearned And intPoint < myAL.Count - 1 Then

                intPoint = intPoint + 1

            Else

                lbJp.Text = currentRow(1)

                ' getQuestion reads intPoint itself, so it must be called only after intPoint has
                ' settled on the word shown here.
                alWrongChoices = getQuestion(currentRow(2))

                'ラベルに設定
                Ths(0).Text = currentRow(5)
                Phons(0).Text = currentRow(6)
                Kanas(0).Text = currentRow(7)
                Oks(0).Text = "○"

                Ths(1).Text = alWrongChoices(0)(5)
                Phons(1).Text = alWrongChoices(0)(6)
                Kanas(1).Text = alWrongChoices(0)(7)
                Oks(1).Text = "×"
                Jps(1).Text = alWrongChoices(0)(1)

                Ths(2).Text = alWrongChoices(1)(5)
                Phons(2).Text = alWrongChoices(1)(6)
                Kanas(2).Text = alWrongChoices(1)(7)
                Oks(2).Text = "×"
                Jps(2).Text = alWrongChoices(1)(1)

                Ths(3).Text = alWrongChoices(2)(5)
                Phons(3).Text = alWrongChoices(2)(6)
                Kanas(3).Text = alWrongChoices(2)(7)
                Oks(3).Text = "×"
                Jps(3).Text = alWrongChoices(2)(1)

                blIsCorrectAnsOn = True

            End If

        End While

        Return

    End Sub

    ''' <summary>
    ''' 正解の文字列を取得する関数
    ''' </summary>
    ''' <param name="gc">大カテゴリコード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getQuestion(ByVal gc As Integer) As ArrayList

        ' Collects rows of myALChois whose group column matches that of myAL(intPoint) but whose
        ' code column differs, so the current word itself can never appear as a wrong choice.
        Dim strAnswers As New ArrayList
        Dim i As Integer
        Dim answer As Integer
        Dim r As New Random

        '初期化
        Dim currentRow As String()

        For Each currentRow In myALChois
            ' Option Strict is off, so the rows of myAL, held as Object, are indexed by late
            ' binding.
            If currentRow(GC_WORD_TEST_GP) = myAL(intPoint)(GC_WORD_TEST_GP) Then
                If Not currentRow(GC_WORD_TEST_CODE) = myAL(intPoint)(GC_WORD_TEST_CODE) Then
                    strAnswers.Add(currentRow)
                End If
            End If
        Next

        '選択肢が3つより多ければ3つになるまで減らす
        If strAnswers.Count > 3 Then
            ' The For bound is fixed on entry, but each pass removes one random row and the loop
            ' exits at three. Example: six candidates lose three random rows, and the rest keep
            ' their file order. With three or fewer candidates the block is skipped and the list
            ' is returned as built.
            For i = 0 To strAnswers.Count - 1
                answer = r.Next(0, strAnswers.Count)
                strAnswers.RemoveAt(answer)
                If strAnswers.Count <= 3 Then
                    Exit For
                End If
            Next
        End If

        Return strAnswers

    End Function

    ''' <summary>
    ''' エンターキーを押された時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub enterKeyDown()

        'ラベルを非表示に
        lbCorrect1.Visible = False
        lbCorrect2.Visible = False
        lbCorrect3.Visible = False
        lbCorrect4.Visible = False
        ' Cleared so that a row's text from the previous word does not appear with the next
        ' question.
        tbAnsJp1.Text = ""
        tbAnsJp2.Text = ""
        tbAnsJp3.Text = ""
        tbAnsJp4.Text = ""

        ' At or past the last word, the status is registered before the form closes; with an empty
        ' myAL, Count - 1 is -1, so this branch is taken at once.
        If myAL.Count - 1 <= intPoint Then
            registStatus()
            '元の画面に戻る
            Me.Close()
        Else
            ' showWord may advance intPoint further, so the counter is updated only after it
            ' returns.
            intPoint = intPoint + 1
            showWord()

            '総数
            lbWordCnt.Text = (intPoint + 1).ToString & "/" & myAL.Count.ToString

        End If

    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so keys reach this handler whichever control has focus.
    ''' Escape closes the form without calling registStatus, but ti/tc lines already written stay on
    ''' disk.
    ''' </summary>
    Private Sub frmLearnTest_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        'エンターキーが押された場合
        If e.KeyChar = Chr(Keys.Enter) Then

            ' All four marks hidden means the question is unanswered. In that case Enter reveals
            ' every mark and the other rows' text boxes without logging anything, and a second
            ' Enter advances. After a digit answer at least one mark is visible, so a single Enter
            ' advances.
            If lbCorrect1.Visible = False And lbCorrect2.Visible = False And lbCorrect3.Visible = False _
            And lbCorrect4.Visible = False Then
                tbAnsJp1.Visible = True
                tbAnsJp2.Visible = True
                tbAnsJp3.Visible = True
                tbAnsJp4.Visible = True
                lbCorrect1.Visible = True
                lbCorrect2.Visible = True
                lbCorrect3.Visible = True
                lbCorrect4.Visible = True

                ' Only the row holding ○ keeps its text box hidden; the ElseIf chain stops at the
                ' first match.
                If lbCorrect1.Text = "○" Then
                    tbAnsJp1.Visible = False
                ElseIf lbCorrect2.Text = "○" Then
                    tbAnsJp2.Visible = False
                ElseIf lbCorrect3.Text = "○" Then
                    tbAnsJp3.Visible = False
                ElseIf lbCorrect4.Text = "○" Then
                    tbAnsJp4.Visible = False
                End If
            Else
                Call enterKeyDown()
            End If

        ElseIf e.KeyChar = Chr(Keys.Escape) Then
            '終了
            Me.Close()

        Else

            ' Only the characters 1 to 4 pass; each names the on-screen row whose lbCorrect and
            ' tbAnsJp controls carry the same digit.
            Dim strNumText As String = "1234"

            '数字判定
            If Not strNumText.Contains(e.KeyChar.ToString()) = True Then
                Exit Sub
            End If

            Select Case e.KeyChar.ToString()
                Case "1"
                    ' A correct pick shows only its own mark and the other three rows' text boxes,
                    ' then logs the word to this lesson's tc file.
                    If lbCorrect1.Text = "○" Then
                        lbCorrect1.Visible = True
                        tbAnsJp2.Visible = True
                        tbAnsJp3.Visible = True
                        tbAnsJp4.Visible = True
                        writeCorrectWordToFile()
                    Else
                        ' A wrong pick shows the chosen mark, all four text boxes and the mark of
                        ' the ○ row, then logs the word to this lesson's ti file.
                        lbCorrect1.Visible = True
                        tbAnsJp1.Visible = True
                        tbAnsJp2.Visible = True
                        tbAnsJp3.Visible = True
                        tbAnsJp4.Visible = True
                        If lbCorrect2.Text = "○" Then
                            lbCorrect2.Visible = True
                            tbAnsJp2.Visible = True
                        End If
                        If lbCorrect3.Text = "○" Then
                            lbCorrect3.Visible = True
                            tbAnsJp3.Visible = True
                        End If
                        If lbCorrect4.Text = "○" Then
                            lbCorrect4.Visible = True
                            tbAnsJp4.Visible = True
                        End If
                        writeInCorrectWordToFile()
                    End If
                ' Same handling as key 1, applied to row 2.
                Case "2"
                    If lbCorrect2.Text = "○" Then
                        lbCorrect2.Visible = True
                        tbAnsJp1.Visible = True
                        tbAnsJp3.Visible = True
                        tbAnsJp4.Visible = True
                        writeCorrectWordToFile()
                    Else
                        lbCorrect2.Visible = True
                        tbAnsJp1.Visible = True
                        tbAnsJp2.Visible = True
                        tbAnsJp3.Visible = True
                        tbAnsJp4.Visible = True
                        If lbCorrect1.Text = "○" Then
                            lbCorrect1.Visible = True
                            tbAnsJp1.Visible = True
                        End If
                        If lbCorrect3.Text = "○" Then
                            lbCorrect3.Visible = True
                            tbAnsJp3.Visible = True
                        End If
                        If lbCorrect4.Text = "○" Then
                            lbCorrect4.Visible = True
                            tbAnsJp4.Visible = True
                        End If
                        writeInCorrectWordToFile()
                    End If
                ' Same handling as key 1, applied to row 3.
                Case "3"
                    If lbCorrect3.Text = "○" Then
                        lbCorrect3.Visible = True
                        tbAnsJp1.Visible = True
                        tbAnsJp2.Visible = True
                        tbAnsJp4.Visible = True
                        writeCorrectWordToFile()
                    Else
                        lbCorrect3.Visible = True
                        tbAnsJp1.Visible = True
                        tbAnsJp2.Visible = True
                        tbAnsJp3.Visible = True
                        tbAnsJp4.Visible = True
                        If lbCorrect1.Text = "○" Then
                            lbCorrect1.Visible = True
                            tbAnsJp1.Visible = True
                        End If
                        If lbCorrect2.Text = "○" Then
                            lbCorrect2.Visible = True
                            tbAnsJp2.Visible = True
                        End If
                        If lbCorrect4.Text = "○" Then
                            lbCorrect4.Visible = True
                            tbAnsJp4.Visible = True
                        End If
                        writeInCorrectWordToFile()
                    End If
                ' Same handling as key 1, applied to row 4.
                Case "4"
                    If lbCorrect4.Text = "○" Then
                        lbCorrect4.Visible = True
                        tbAnsJp1.Visible = True
                        tbAnsJp2.Visible = True
                        tbAnsJp3.Visible = True
                        writeCorrectWordToFile()
                    Else
                        lbCorrect4.Visible = True
                        tbAnsJp1.Visible = True
                        tbAnsJp2.Visible = True
                        tbAnsJp3.Visible = True
                        tbAnsJp4.Visible = True
                        If lbCorrect1.Text = "○" Then
                            lbCorrect1.Visible = True
                            tbAnsJp1.Visible = True
                        End If
                        If lbCorrect2.Text = "○" Then
                            lbCorrect2.Visible = True
                            tbAnsJp2.Visible = True
                        End If
                        If lbCorrect3.Text = "○" Then
                            lbCorrect3.Visible = True
                            tbAnsJp3.Visible = True
                        End If
                        writeInCorrectWordToFile()
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' 間違っていた単語をファイルに書き込む
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub writeInCorrectWordToFile()

        ' The file written here is read in three places: showWord uses it to skip words,
        ' getWordsFromFile uses the previous lesson's ti file to build the next lesson's list, and
        ' registStatus checks whether it exists to decide the status.
        Dim strBaseLoc As String = GC_DIR_LOG_LEARN & strCategoryCode1 & "\" & strCategoryCode2
        Dim strLoc As String = strBaseLoc & "\ti" & strLesson & ".txt"

        ' "4", "7" and "8" are the statuses registStatus stores after lesson 4. Once a category
        ' reaches them, answers are no longer logged.
        If strLsnStus = GC_LESSON_STUS_RECHG _
                Or strLsnStus = GC_LESSON_STUS_RECHG_START_COMPLETE _
                Or strLsnStus = GC_LESSON_STUS_RECHG_CHK_COMPLETE Then
            Exit Sub
        Else
            '単語をファイルに書き込む
            ComFunc.writeWordToFile(strBaseLoc, strLoc, myAL, intPoint, myAL(intPoint)(GC_WORD_TEST_CODE))
        End If

    End Sub

    ''' <summary>
    ''' 正解していた単語をファイルに書き込む
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub writeCorrectWordToFile()

        Dim strBaseLoc As String = GC_DIR_LOG_LEARN & strCategoryCode1 & "\" & strCategoryCode2
        ' Uses the same layout with a tc prefix; showWord skips words listed here, but
        ' registStatus looks only at the ti file, so correct answers alone never prevent a
        ' completion status.
        Dim strLoc As String = strBaseLoc & "\tc" & strLesson & ".txt"

        If strLsnStus = GC_LESSON_STUS_RECHG _
                Or strLsnStus = GC_LESSON_STUS_RECHG_START_COMPLETE _
                Or strLsnStus = GC_LESSON_STUS_RECHG_CHK_COMPLETE Then
            Exit Sub
        Else
            '単語をファイルに書き込む
            ComFunc.writeWordToFile(strBaseLoc, strLoc, myAL, intPoint, myAL(intPoint)(GC_WORD_TEST_CODE))
        End If

    End Sub

    ''' <summary>
    ''' 学習状況を登録する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub registStatus()

        ' Called once, from enterKeyDown after the last word; these statuses block any further
        ' update, matching the check in the two logging methods.
        If strLsnStus = GC_LESSON_STUS_RECHG _
                Or strLsnStus = GC_LESSON_STUS_RECHG_START_COMPLETE _
                Or strLsnStus = GC_LESSON_STUS_RECHG_CHK_COMPLETE Then
            Exit Sub
        End If

        Dim strBaseLoc As String = GC_DIR_LOG_LEARN & strCategoryCode1
        Dim strLoc As String = strBaseLoc & "\ts" & strCategoryCode1 & ".txt"

        'ディレクトリがなければ作成
        If Not My.Computer.FileSystem.DirectoryExists(strBaseLoc) Then
            ' The directory and an empty file are created first so that the TextFieldParser always
            ' has a file to open; only the file's existence matters, so the stream is closed at
            ' once.
            My.Computer.FileSystem.CreateDirectory(strBaseLoc)
        End If

        'ファイルがなければ作成
        If Not My.Computer.FileSystem.FileExists(strLoc) Then
            Dim fs As FileStream = File.Create(strLoc)
            fs.Close()
        End If

        ' Holds every row of the status file keyed by second-level category code; keys stay unique
        ' because this method writes the file back from this table.
        Dim htCateLessStus As New Hashtable

        'TextFieldParser クラスを作成
        Dim tfp As TextFieldParser
        tfp = New TextFieldParser(strLoc)

        Dim currentRow As String()

        Try
            tfp.TextFieldType = FieldType.Delimited
            tfp.SetDelimiters(",")

            'すべてのフィールドを読み込む
            Do Until tfp.EndOfData

                Try

                    currentRow = tfp.ReadFields()

                    'ファイルから読み込んだ単語コードをハッシュに格納
                    htCateLessStus.Add(currentRow(0), currentRow(1))

                Catch ex As MalformedLineException
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")

                End Try
            Loop

        Finally

            '後処理
            If Not tfp Is Nothing Then
                tfp.Dispose()
            End If

        End Try

        '動的に書き込む
        If htCateLessStus.Contains(strCategoryCode2) Then
            Dim strBaseLocLsn As String
            Dim strLocLsn As String
            ' Example: lesson "1" with no ti1.txt stores GC_LESSON_STUS_START_COMPLETE, and with
            ' ti1.txt present it stores GC_LESSON_STUS_START.
            If strLesson = "1" Then
                strBaseLocLsn = GC_DIR_LOG_LEARN & strCategoryCode1 & "\" & strCategoryCode2
                strLocLsn = strBaseLocLsn & "\ti" & strLesson & ".txt"
                If Not My.Computer.FileSystem.FileExists(strLocLsn) Then
                    htCateLessStus(strCategoryCode2) = GC_LESSON_STUS_START_COMPLETE
                Else
                    htCateLessStus(strCategoryCode2) = GC_LESSON_STUS_START
                End If
            End If

            If strLesson = "2" Then
                strBaseLocLsn = GC_DIR_LOG_LEARN & strCategoryCode1 & "\" & strCategoryCode2
                strLocLsn = strBaseLocLsn & "\ti" & strLesson & ".txt"
                If Not My.Computer.FileSystem.FileExists(strLocLsn) Then
                    htCateLessStus(strCategoryCode2) = GC_LESSON_STUS_CHK_COMPLETE
                Else
                    htCateLessStus(strCategoryCode2) = GC_LESSON_STUS_CHK
                End If
            End If

            ' Lesson 3 stores the lesson number "3" itself, whatever was logged.
            If strLesson = "3" Then
                htCateLessStus(strCategoryCode2) = strLesson
            End If

            If strLesson = "4" Then
                ' Lesson 4 keeps the completion already reached: START_COMPLETE and CHK_COMPLETE
                ' move to their RECHG counterparts, and any other status becomes "4".
                If htCateLessStus(strCategoryCode2) = GC_LESSON_STUS_START_COMPLETE Then
                    htCateLessStus(strCategoryCode2) = GC_LESSON_STUS_RECHG_START_COMPLETE
                ElseIf htCateLessStus(strCategoryCode2) = GC_LESSON_STUS_CHK_COMPLETE Then
                    htCateLessStus(strCategoryCode2) = GC_LESSON_STUS_RECHG_CHK_COMPLETE
                Else
                    htCateLessStus(strCategoryCode2) = strLesson
                End If
            End If

            '新規で書き込む
        Else

            Dim strBaseLocLsn As String
            Dim strLocLsn As String

            ' For a category with no row yet, lessons 1 and 2 store the lesson number string when
            ' the ti file exists, and lesson 4 adds no row at all.
            If strLesson = "1" Then
                strBaseLocLsn = GC_DIR_LOG_LEARN & strCategoryCode1 & "\" & strCategoryCode2
                strLocLsn = strBaseLocLsn & "\ti" & strLesson & ".txt"
                If Not My.Computer.FileSystem.FileExists(strLocLsn) Then
                    htCateLessStus.Add(strCategoryCode2, GC_LESSON_STUS_START_COMPLETE)
                Else
                    htCateLessStus.Add(strCategoryCode2, strLesson)
                End If
            End If

            If strLesson = "2" Then
                strBaseLocLsn = GC_DIR_LOG_LEARN & strCategoryCode1 & "\" & strCategoryCode2
                strLocLsn = strBaseLocLsn & "\ti" & strLesson & ".txt"
                If Not My.Computer.FileSystem.FileExists(strLocLsn) Then
                    htCateLessStus.Add(strCategoryCode2, GC_LESSON_STUS_CHK_COMPLETE)
                Else
                    htCateLessStus.Add(strCategoryCode2, strLesson)
                End If
            End If

            If strLesson = "3" Then
                htCateLessStus.Add(strCategoryCode2, strLesson)
            End If

        End If

        '取得したデータを書き込んでいく
        Dim flFirst As Boolean = True
        ' The whole table is written back: the first row replaces the file and later rows append.
        ' Hashtable order is not defined, so row order can change between runs, and an empty table
        ' writes nothing, leaving the file as it was.
        Dim oTmp As DictionaryEntry
        For Each oTmp In htCateLessStus
            If flFirst Then
                My.Computer.FileSystem.WriteAllText(strLoc, oTmp.Key + "," + oTmp.Value + vbCrLf, False)
                flFirst = False
            Else
                My.Computer.FileSystem.WriteAllText(strLoc, oTmp.Key + "," + oTmp.Value + vbCrLf, True)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Updates both the shared GC_SHOW_THAI flag, which setShowTHai reads on the next init, and the
    ''' four Thai labels at once.
    ''' </summary>
    Private Sub cbShowThai_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbShowThai.CheckedChanged

        'まだ初期化が終わっていない場合は実行しない
        If Not blInitFinish Then
            Exit Sub
        End If

        If cbShowThai.Checked Then
            GC_SHOW_THAI = GC_FLG_SHOW
            lbAnsThai1.Visible = True
            lbAnsThai2.Visible = True
            lbAnsThai3.Visible = True
            lbAnsThai4.Visible = True
        Else
            GC_SHOW_THAI = GC_FLG_NO_SHOW
            lbAnsThai1.Visible = False
            lbAnsThai2.Visible = False
            lbAnsThai3.Visible = False
            lbAnsThai4.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same as the Thai handler, for GC_SHOW_PHON and the four phonetic labels.
    ''' </summary>
    Private Sub cbShowPhon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbShowPhon.CheckedChanged

        'まだ初期化が終わっていない場合は実行しない
        If Not blInitFinish Then
            Exit Sub
        End If
        If cbShowPhon.Checked Then
            GC_SHOW_PHON = GC_FLG_SHOW
            lbAnsPhon1.Visible = True
            lbAnsPhon2.Visible = True
            lbAnsPhon3.Visible = True
            lbAnsPhon4.Visible = True
        Else
            GC_SHOW_PHON = GC_FLG_NO_SHOW
            lbAnsPhon1.Visible = False
            lbAnsPhon2.Visible = False
            lbAnsPhon3.Visible = False
            lbAnsPhon4.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same as the Thai handler, for GC_SHOW_THAI_KANA and the four kana labels.
    ''' </summary>
    Private Sub cbShowThaiKana_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbShowThaiKana.CheckedChanged

        'まだ初期化が終わっていない場合は実行しない
        If Not blInitFinish Then
            Exit Sub
        End If

        If cbShowThaiKana.Checked Then
            GC_SHOW_THAI_KANA = GC_FLG_SHOW
            lbAnsKana1.Visible = True
            lbAnsKana2.Visible = True
            lbAnsKana3.Visible = True
            lbAnsKana4.Visible = True
        Else
            GC_SHOW_THAI_KANA = GC_FLG_NO_SHOW
            lbAnsKana1.Visible = False
            lbAnsKana2.Visible = False
            lbAnsKana3.Visible = False
            lbAnsKana4.Visible = False
        End If


    End Sub

End Class
