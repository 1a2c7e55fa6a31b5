''' <summary>
''' A drill form that loads the word rows of one category pair and lesson, shows one row at a time
''' in three labels, and has the learner type the reading in romaji, judging it ○ or ×. The caller
''' sets the two category codes and the lesson through the setters and then calls init, which fills
''' myAL, reads strLsnStus from the status file and moves to the first row still to do. After that,
''' key presses drive the form: letters pass through kanaChk and kanaMaching to judge the answer,
''' and Enter either reveals the answer or moves to the next row. Judged words are written to the
''' lesson's c (correct) and i (missed) log files through ComFunc, and registStatus rewrites the
''' category's status line after the last row. In lessons 2 and 3, getWordsFromFile keeps only the
''' words in the previous lesson's i log.
''' </summary>
Public Class frmLearn
    ''' <summary>
    ''' The two category codes and the lesson ("1" to "4" in the branches below) must be set before
    ''' init runs, because loading, file paths and status all depend on them.
    ''' getLessonStatusFromFile fills strLsnStus, and it stays Nothing when no row matches; VB
    ''' string comparison treats Nothing as equal to "", and the lesson 1 branch of showWord depends
    ''' on that.
    ''' </summary>
    Public strCategoryCode1, strCategoryCode2, strLesson, strLsnStus As String
    ''' <summary>
    ''' Word rows kept for this lesson, each a String() from ReadFields, in words-file order; every
    ''' display, judgement and log call reads the row at intPoint.
    ''' </summary>
    Public myAL As New ArrayList
    ''' <summary>
    ''' Zero-based index of the current row in myAL; init sets it to 0, and only showWord's skip
    ''' loop and enterKeyDown move it forward.
    ''' </summary>
    Public intPoint As Integer
    ''' <summary>
    ''' Kana found by the last successful kanaChk lookup; kanaMaching reads it right after, and on a
    ''' miss it is shown in lbJpKana.
    ''' </summary>
    Private strKana As String
    ''' <summary>
    ''' The full reading entry that kanaMaching matched, with any leading ～ kept; it is shown in
    ''' lbJpKana on a correct answer.
    ''' </summary>
    Private strKanaJp As String
    ''' <summary>
    ''' True once the current word has been judged ×. While it is True, Enter only clears the fields
    ''' and does not advance; only the third correct retype clears it again.
    ''' </summary>
    Private blCorrect As Boolean
    ''' <summary>
    ''' Correct retypes since the × on this word: hits move it 0 to 1 to 2, and the hit that finds 2
    ''' resets it to 0.
    ''' </summary>
    Private intCorrectCnt As Integer
    ''' <summary>
    ''' Lets the Enter reveal write the current word to the i log at most once; showWord sets it
    ''' back to True for each row it shows.
    ''' </summary>
    Private blInCorrect As Boolean
    Private blInitFinish As Boolean = False ' 初期表示が終了したか否か

#Region "パラメータ化"

    ''' <summary>
    ''' カレントページ設定
    ''' </summary>
    ''' <param name="str">カレントページ</param>
    ''' <remarks></remarks>
    Public Sub setStrCategoryCode1(ByVal str As String)
        strCategoryCode1 = str
    End Sub

    ''' <summary>
    ''' カレントカテゴリ設定
    ''' </summary>
    ''' <param name="str">カレントカテゴリ</param>
    ''' <remarks></remarks>
    Public Sub setStrCategoryCode2(ByVal str As String)
        strCategoryCode2 = str
    End Sub

    ''' <summary>
    ''' カレントレッスン設定
    ''' </summary>
    ''' <param name="str">カレントサブカテゴリ</param>
    ''' <remarks></remarks>
    Public Sub setStrLesson(ByVal str As String)
        ' The lesson is used as text inside log file names and compared with "1" to "4", so it is
        ' passed as a digit string.
        strLesson = str
    End Sub

#End Region

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub init()
        ' Returns the answer area, position and judgement flags to their starting state: nothing
        ' typed, no ×, first row.
        lbJpKana.Text = ""
        lbJudge.Text = ""
        tbJp.Text = ""
        tbComment.Text = ""
        intPoint = 0
        intCorrectCnt = 0
        blCorrect = False
        ' Starts True so that an Enter reveal on the first word is logged.
        blInCorrect = True
        ' 表示設定
        Call setShowTHai()
        ' タブキーでテキストボックスにフォーカスされないようにする
        tbJp.TabStop = False

        ' The order matters: rows must be loaded before showWord indexes myAL, and strLsnStus must
        ' be read before showWord decides whether to skip words already in the logs.
        Call getWordsFromFile()
        Call getCategoryNameFromFile()
        Call getLessonStatusFromFile()
        Call showWord()

        ' Shows a 1-based position over the list size. With 12 rows and intPoint still 0 this
        ' reads "1/12"; if showWord skipped four logged words it reads "5/12".
        lbWordCnt.Text = (intPoint + 1).ToString & "/" & myAL.Count.ToString()

        ' 各設定より先にイベントを起こさせないため
        blInitFinish = True
    End Sub

    ''' <summary>
    ''' 表示設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setShowTHai()
        ' Each checkbox and its label follow the shared GC_SHOW flag, so a choice made through the
        ' CheckedChanged handlers carries into the next init.
        If GC_SHOW_THAI = GC_FLG_SHOW Then
            cbShowThai.Checked = True
            lbThai.Visible = True
        Else
            cbShowThai.Checked = False
            lbThai.Visible = False
        End If

        If GC_SHOW_PHON = GC_FLG_SHOW Then
            cbShowPhon.Checked = True
            lbPhonetic.Visible = True
        Else
            cbShowPhon.Checked = False
            lbPhonetic.Visible = False
        End If

        If GC_SHOW_THAI_KANA = GC_FLG_SHOW Then
            cbShowThaiKana.Checked = True
            lbThaiKana.Visible = True
        Else
            cbShowThaiKana.Checked = False
            lbThaiKana.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' ファイルから単語情報を取得する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub getWordsFromFile()
        Dim strFilePath, strLogWordsPath As String
        Dim strLogWordsCodeAC(0), fields() As String

        ' The words file is semicolon-delimited with one word per line; field positions come from
        ' the GC_WORD_* constants.
        strFilePath = GC_DIR_PATH_FILE + GC_FILE_NAME_WORDS

        ' 閲覧回数が 2 or 3 の場合
        If strLesson = "2" Or strLesson = "3" Then
            '学習回数を表すファイルから
            strLogWordsPath = GC_DIR_LOG_LEARN + strCategoryCode1 + "\" + strCategoryCode2 + _
            "\i" + GC_STUDY_LEVEL + CStr(CInt(strLesson) - 1) + ".txt"
            ' For lesson 2 or 3 the filter list is the i log of the lesson before it in this
            ' category folder. With lesson "3" the path ends in \i + level + "2.txt", so only
            ' words written there by the missed-word writer are drilled.
            strLogWordsCodeAC = ComFunc.GetWordCodeListFromFile(strLogWordsPath)

        End If

        ' A row is kept only when both category codes match. What else it needs depends on the
        ' shared GC_STUDY_LEVEL, and in lessons 2 and 3 its word code must also be in the list
        ' loaded above.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFilePath)

            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(";")
            '以下の部分は読み込みたいファイルの行数だけ繰り返されます
            While Not MyReader.EndOfData
                Try
                    'CSVファイル一行分を、フィールドの配列として読み込む
                    fields = MyReader.ReadFields()
                    ' 次の２項目が一致する場合
                    If fields(GC_WORD_CAT1) = strCategoryCode1 And fields(GC_WORD_CAT2) = strCategoryCode2 Then
                        ' 学習回数を表すレベルが 1 の場合
                        Select Case GC_STUDY_LEVEL
                            ' At level 1 the row's own level field must equal GC_STUDY_LEVEL. At
                            ' level 2 that field is not checked, so any row of the category pair
                            ' can be kept.
                            Case GC_STUDY_LEVEL_1
                                ' ファイルに存在した学習回数を表す値と検索項目が一致する場合は
                                If fields(GC_WORD_LEVEL) = GC_STUDY_LEVEL Then
                                    ' 閲覧回数が 2 or 3 の場合
                                    If strLesson = "2" Or strLesson = "3" Then
                                        If System.Array.IndexOf(strLogWordsCodeAC, fields(GC_WORD_CODE)) >= 0 Then
                                            ' 表示データに追加
                                            myAL.Add(fields)
                                        End If
                                    Else
                                        ' 表示データに追加
                                        myAL.Add(fields)
                                    End If
                                End If
                            Case GC_STUDY_LEVEL_2
                                ' ファイルに存在した学習回数を表す値と検索項目が一致する場合は
                                ' 閲覧回数が 2 or 3 の場合
                                If strLesson = "2" Or strLesson = "3" Then
                                    If System.Array.IndexOf(strLogWordsCodeAC, fields(GC_WORD_CODE)) >= 0 Then
                                        ' 表示データに追加
                                        myAL.Add(fields)
                                    End If
                                Else
                                    ' 表示データに追加
                                    myAL.Add(fields)
                                End If
                        End Select

                    End If

                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' A malformed line is reported and skipped, and reading goes on with the next
                    ' line.
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
        End Using


    End Sub

    ''' <summary>
    ''' ファイルからカテゴリ名を取得する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub getCategoryNameFromFile()
        ' Builds the title from two lookups: category 1 names keyed by code, and the category 2
        ' names filtered to this category 1 out of the full category 2 list.
        Dim htCat1 As Hashtable = ComFunc.GetCategory1List()

        Dim alCat2 As ArrayList = ComFunc.GetCategory2List()

        Dim htCat2 As Hashtable = ComFunc.GetCategory2List(alCat2, strCategoryCode1)

        lbCategory.Text = htCat1.Item(strCategoryCode1) + " - " + htCat2.Item(strCategoryCode2)
    End Sub

    ''' <summary>
    ''' レッスン進捗ファイル（カテゴリ1）から学習ステータスを取得する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub getLessonStatusFromFile()
        ' The status file sits in the category 1 folder and is named "s" + level + category 1
        ' code; each line is "category2,status".
        Dim log_data As Hashtable
        Dim strPathTop As String = GC_DIR_LOG_LEARN + strCategoryCode1
        Dim strLogFilePath As String = strPathTop + "\s" + GC_STUDY_LEVEL + strCategoryCode1 + ".txt"

        ' With no status file yet, strLsnStus keeps its current value (Nothing on a new form),
        ' which showWord treats like an empty status.
        If My.Computer.FileSystem.FileExists(strLogFilePath) = False Then
            ' まだファイルが存在しない場合は後の処理をしない
        Else
            ' 学習履歴格納用
            log_data = New Hashtable
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strLogFilePath)
                Dim fields() As String

                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                '以下の部分は読み込みたいファイルの行数だけ繰り返されます
                While Not MyReader.EndOfData
                    Try
                        'CSVファイル一行分を、フィールドの配列として読み込む
                        fields = MyReader.ReadFields()

                        If fields(0) = strCategoryCode2 Then
                            strLsnStus = fields(1)
                        End If

                        ' A category 2 code that appears twice makes Hashtable.Add throw
                        ' ArgumentException, and the MalformedLineException handler does not catch
                        ' it.
                        log_data.Add(fields(0), fields(1))
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException

                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                End While
            End Using

        End If
    End Sub

    ''' <summary>
    ''' 単語情報を表示する
    ''' </summary>
    ''' <remarks>単語情報を表示する</remarks>
    Public Sub showWord()
        ' Loads the word codes of both logs for the current lesson: the i list written for missed
        ' words and the c list written for correct ones.
        Dim strLogWordsPath, strLogWordsPathC As String
        Dim strLogWordsCodeAC(0), strLogWordsCodeC(0), fields() As String
        strLogWordsPath = GC_DIR_LOG_LEARN + strCategoryCode1 + _
                            "\" + strCategoryCode2 + "\i" + GC_STUDY_LEVEL + strLesson + ".txt"
        strLogWordsPathC = GC_DIR_LOG_LEARN + strCategoryCode1 + _
                            "\" + strCategoryCode2 + "\c" + GC_STUDY_LEVEL + strLesson + ".txt"
        strLogWordsCodeAC = ComFunc.GetWordCodeListFromFile(strLogWordsPath)
        strLogWordsCodeC = ComFunc.GetWordCodeListFromFile(strLogWordsPathC)
        Dim blJudgeFlg As Boolean = False
        Dim blHavingFlg As Boolean = False
        ' Each row shown here may again have one Enter reveal logged.
        blInCorrect = True

        ' In each lesson branch, unless strLsnStus holds a value that branch accepts for resuming,
        ' the row at intPoint is shown as is and Exit Sub skips the log-based loop. In lesson 1
        ' only an empty status leads to the loop, and Nothing counts as "" here.
        Select Case strLesson
            Case "1"
                ' ライトの番号の付いていない単語を、まだ１度も閲覧していない場合は採用する
                If strLsnStus <> "" Then
                    ' Fields 1, 2 and 3 fill the three display labels; field 5 holds the readings
                    ' used for judging, and field 0 is the code checked against the logs.
                    fields = CType(myAL(intPoint), String())
                    lbThai.Text = fields(1)
                    lbPhonetic.Text = fields(2)
                    lbThaiKana.Text = fields(3)
                    blJudgeFlg = True
                    Exit Sub
                End If
            ' Lesson 2 runs the skip loop only from GC_LESSON_STUS_START, and lesson 3 only from
            ' GC_LESSON_STUS_CHK. These are the values registStatus stores on an existing row when
            ' lesson 1 or 2 ends with its i log present.
            Case "2"
                ' ライトの番号の付いていない単語を１回は閲覧している場合は採用する
                If strLsnStus <> GC_LESSON_STUS_START Then
                    fields = CType(myAL(intPoint), String())
                    lbThai.Text = fields(1)
                    lbPhonetic.Text = fields(2)
                    lbThaiKana.Text = fields(3)
                    blJudgeFlg = True
                    Exit Sub
                End If
            Case "3"
                ' ライトの番号の付いていない単語を２回は閲覧している場合は採用する
                If strLsnStus <> GC_LESSON_STUS_CHK Then
                    fields = CType(myAL(intPoint), String())
                    lbThai.Text = fields(1)
                    lbPhonetic.Text = fields(2)
                    lbThaiKana.Text = fields(3)
                    blJudgeFlg = True
                    Exit Sub
                End If
            ' Lesson 4 runs the skip loop from three statuses. registStatus turns the two
            ' *_COMPLETE ones into their RECHG_ variants when lesson 4 ends.
            Case "4"
                ' ＋が４つ以上のライトがついた単語の場合
                If strLsnStus <> GC_LESSON_STUS_RECHK _
                        And strLsnStus <> GC_LESSON_STUS_START_COMPLETE _
                        And strLsnStus <> GC_LESSON_STUS_CHK_COMPLETE Then
                    fields = CType(myAL(intPoint), String())
                    lbThai.Text = fields(1)
                    lbPhonetic.Text = fields(2)
                    lbThaiKana.Text = fields(3)
                    blJudgeFlg = True
                    Exit Sub
                End If

        End Select

        If strLesson = strLsnStus Then
            ' 何もしない
        End If

        ' The loop skips every word whose code is already in the i or c log of this lesson, so a
        ' resumed lesson starts at the first word not yet answered. The last word is never
        ' skipped, so a lesson whose words are all answered shows it again and can be finished.
        Do Until blJudgeFlg And intPoint <= myAL.Count

            blHavingFlg = False
            ' If field 0 is in either log list, the word already has an answer in this lesson.
            fields = CType(myAL(intPoint), String())

            If System.Array.IndexOf(strLogWordsCodeC, fields(0)) >= 0 Then
                ' 1つ異なるカテゴリで正解している場合
                blHavingFlg = True
            End If
            If System.Array.IndexOf(strLogWordsCodeAC, fields(0)) >= 0 Then
                ' 1つ異なるカテゴリで不正解だった場合
                blHavingFlg = True
            End If
            ' Example with 5 rows whose first three codes are logged: intPoint goes 0, 1, 2, 3,
            ' then row 3 is shown and the loop ends. If all five are logged, it stops at intPoint
            ' 4 and shows that row.
            If blHavingFlg And intPoint < myAL.Count - 1 Then
                ' 見る単語を次の物にする
                intPoint = intPoint + 1
            Else
                lbThai.Text = fields(1)
                lbPhonetic.Text = fields(2)
                lbThaiKana.Text = fields(3)
                blJudgeFlg = True
            End If


        Loop

    End Sub

    ''' <summary>
    '''　回答せずenterキーを押した場合のカウンター変数と障害を増やす
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub enterKeyDown()

        lbJudge.Text = ""
        tbJp.Text = ""
        tbComment.Text = ""
        lbJpKana.Text = ""

        If blCorrect = True Then
            ' 「×」の時は何もしない（リターンキーで次の単語に進む）
        Else
            ' On the last row the lesson ends, and the status is written before Close. Otherwise
            ' the next row is shown; showWord may skip further ahead, and the counter shows where
            ' it stopped.
            If myAL.Count - 1 <= intPoint Then
                Call registStatus()
                Me.Close()
            Else
                intPoint = intPoint + 1
                Call showWord()
                lbWordCnt.Text = (intPoint + 1).ToString & "/" & myAL.Count.ToString()
            End If
        End If

    End Sub

    ''' <summary>
    ''' キーが押されたら回答を表示する、ローマ字<->カナ変換処理を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmLearn_KeyPress( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyPressEventArgs _
    ) Handles MyBase.KeyPress
        ' Enter has two roles, chosen by lbJpKana. If it is empty, nothing was typed, so Enter
        ' reveals the answer and counts a miss. If it is not empty, an answer is already shown, so
        ' Enter goes to enterKeyDown.
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter)
                ' Enterキー
                If lbJpKana.Text = "" Then
                    ' myAL holds its rows as Object, so they are indexed by late binding, which
                    ' needs Option Strict Off.
                    tbJp.Text = myAL(intPoint)(GC_WORD_JP)
                    ' The reveal shows the first reading as written and marks the word ×. The
                    ' learner must then type it correctly three times before Enter can advance.
                    lbJpKana.Text = getKanaFirst()
                    lbJudge.Text = "×"
                    ' 一度バツにしたら戻せない
                    blCorrect = True

                    ' The Enter miss is written only once per word, until showWord sets the flag
                    ' back to True.
                    If blInCorrect Then
                        ' 入力した間違えた単語をファイルに書き込む
                        Call writeInCorrectWordToFile()
                        blInCorrect = False
                    End If
                    Exit Select
                End If

                enterKeyDown()

                Exit Select
            ' Backspace clears the whole romaji buffer, not one letter, and leaves the judgement
            ' and revealed text as they are.
            Case Microsoft.VisualBasic.ChrW(Keys.Back)
                ' BackSpace
                lbJpKana.Text = ""
                Exit Select
            Case Microsoft.VisualBasic.ChrW(Keys.Escape)
                ' Esc
                Me.Close()
                Exit Select
            Case Else
                ' Typing after a × hides the revealed meaning and comment, so the retry is made
                ' without them.
                If lbJudge.Text = "×" Then
                    tbJp.Text = ""
                    tbComment.Text = ""
                End If

                ' ○には変化させない
                If lbJudge.Text = "○" Then
                    Exit Select
                End If

                ' 入力した文字がタイ語かな文字でない場合は処理を終了する
                Dim strKanaText As String = "abcdefghijklmnopqrstuvwxyz"

                ' Only lowercase a to z is taken; uppercase letters, digits and other keys are
                ' ignored here.
                If strKanaText.Contains(e.KeyChar.ToString()) = False Then
                    Exit Select
                End If

                ' Letters collect in lbJpKana until the buffer is a key of kanaChk's table.
                ' Example: "k" is no key, so lbJpKana shows "k"; then "a" makes "ka", found as
                ' "か", and that one kana is judged against the readings.
                Dim strKanaTemp As String = lbJpKana.Text
                If Me.kanaChk(strKanaTemp + (e.KeyChar).ToString()) = True Then
                    ' A hit shows the full reading and the meaning with ○. On a word with no ×,
                    ' the hit writes the word to the c log. On a word already marked ×, each hit
                    ' counts instead; the third clears blCorrect and writes the word to the i log,
                    ' after which Enter advances.
                    If kanaMaching(strKana) = True Then
                        lbJpKana.Text = strKanaJp
                        tbJp.Text = myAL(intPoint)(GC_WORD_JP)
                        tbComment.Text = myAL(intPoint)(GC_WORD_COMMENT)
                        lbJudge.Text = "○"
                        ' フォーカス単語を間違えたとしてから次の単語に行った時にも正解としないため
                        If blCorrect Then
                            ' intCorrectCnt　は最大２つ隣の単語までしかさかのぼらない
                            If intCorrectCnt = 2 Then
                                blCorrect = False
                                intCorrectCnt = 0
                                blInCorrect = True

                                ' 間違えた単語を書き込む
                                Call writeInCorrectWordToFile()
                            Else
                                intCorrectCnt = intCorrectCnt + 1
                            End If

                        Else
                            ' 正解した単語を書き込む
                            Call writeCorrectWordToFile()
                        End If


                    Else
                        ' On a miss, the typed kana is shown with the answer and the word is
                        ' marked ×, but nothing is written here. Clearing blInCorrect also stops a
                        ' later Enter reveal on this word from writing.
                        lbJpKana.Text = strKana
                        tbJp.Text = myAL(intPoint)(GC_WORD_JP)
                        tbComment.Text = myAL(intPoint)(GC_WORD_COMMENT)
                        lbJudge.Text = "×"
                        ' 一度バツにしたら戻せない
                        blCorrect = True
                        If blInCorrect Then
                            blInCorrect = False
                        End If
                    End If
                Else
                    lbJpKana.Text = strKanaTemp + (e.KeyChar).ToString

                End If


                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' 日本語から選択された物を検出する
    ''' </summary>
    ''' <param name="strKanaTmp"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function kanaMaching(ByVal strKanaTmp As String) As Boolean
        ' Checks one kana against the current row's readings in field 5, a comma-separated list,
        ' and the first entry that matches wins. A leading ～ is ignored for matching but kept in
        ' strKanaJp. Example: with "～さん,さま" and "さ", "さん" starts with "さ", so strKanaJp becomes
        ' "～さん" and the result is True.
        Dim arrStr(), fields() As String
        Dim str1, strTmp As String
        strTmp = ""
        fields = CType(myAL(intPoint), String())
        arrStr = fields(5).Split(","c)

        For Each str1 In arrStr
            If str1.StartsWith("～") Then
                strTmp = str1.Remove(0, 1)
            Else
                strTmp = str1
            End If

            If strTmp.StartsWith(strKanaTmp) Then
                strKanaJp = str1
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' レッスン開始時、表示される一番最初の日本語カナを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getKanaFirst() As String
        ' Returns the first entry of field 5 as written, including any leading ～; the Enter reveal
        ' shows it.
        Dim arrStr(), fields() As String
        fields = CType(myAL(intPoint), String())
        arrStr = fields(5).Split(","c)

        Return CStr(arrStr(0))
    End Function

    ''' <summary>
    ''' ローマ字しらカタカナ|ひらがな変換
    ''' </summary>
    ''' <param name="strRomaji"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function kanaChk(ByVal strRomaji As String) As Boolean
        ' Looks up the whole romaji buffer as one key; only an exact match returns True and sets
        ' strKana. Several spellings give one kana (si/shi, ti/chi, tu/tsu, hu/fu, zi/ji),
        ' l-prefixed keys give small kana, and "n" alone is no key, so ん needs "nn". A buffer that
        ' is neither a key nor the start of one, such as "x", never matches until Backspace clears
        ' it.
        Dim h As New Hashtable
        h.Add("a", "あ")
        h.Add("i", "い")
        h.Add("u", "う")
        h.Add("e", "え")
        h.Add("o", "お")
        h.Add("ka", "か")
        h.Add("ki", "き")
        h.Add("ku", "く")
        h.Add("ke", "け")
        h.Add("ko", "こ")
        h.Add("sa", "さ")
        h.Add("si", "し")
        h.Add("su", "す")
        h.Add("se", "せ")
        h.Add("so", "そ")
        h.Add("shi", "し")
        h.Add("ta", "た")
        h.Add("ti", "ち")
        h.Add("tu", "つ")
        h.Add("te", "て")
        h.Add("to", "と")
        h.Add("chi", "ち")
        h.Add("tsu", "つ")
        h.Add("na", "な")
        h.Add("ni", "に")
        h.Add("nu", "ぬ")
        h.Add("ne", "ね")
        h.Add("no", "の")
        h.Add("ha", "は")
        h.Add("hi", "ひ")
        h.Add("hu", "ふ")
        h.Add("he", "へ")
        h.Add("ho", "ほ")
        h.Add("fu", "ふ")
        h.Add("ma", "ま")
        h.Add("mi", "み")
        h.Add("mu", "む")
        h.Add("me", "め")
        h.Add("mo", "も")
        h.Add("ya", "や")
        h.Add("yu", "ゆ")
        h.Add("yo", "よ")
        h.Add("lya", "ゃ")
        h.Add("lyu", "ゅ")
        h.Add("lyo", "ょ")
        h.Add("ra", "ら")
        h.Add("ri", "り")
        h.Add("ru", "る")
        h.Add("re", "れ")
        h.Add("ro", "ろ")
        h.Add("wa", "わ")
        h.Add("wo", "を")
        h.Add("nn", "ん")
        h.Add("ga", "が")
        h.Add("gi", "ぎ")
        h.Add("gu", "ぐ")
        h.Add("ge", "げ")
        h.Add("go", "ご")
        h.Add("za", "ざ")
        h.Add("zi", "じ")
        h.Add("zu", "ず")
        h.Add("ze", "ぜ")
        h.Add("zo", "ぞ")
        h.Add("da", "だ")
        h.Add("di", "ぢ")
        h.Add("du", "づ")
        h.Add("de", "で")
        h.Add("do", "ど")
        h.Add("ba", "ば")
        h.Add("bi", "び")
        h.Add("bu", "ぶ")
        h.Add("be", "べ")
        h.Add("bo", "ぼ")
        h.Add("pa", "ぱ")
        h.Add("pi", "ぴ")
        h.Add("pu", "ぷ")
        h.Add("pe", "ぺ")
        h.Add("po", "ぽ")
        h.Add("la", "ぁ")
        h.Add("li", "ぃ")
        h.Add("lu", "ぅ")
        h.Add("le", "ぇ")
        h.Add("lo", "ぉ")
        h.Add("ltu", "っ")
        h.Add("ltsu", "っ")
        h.Add("wha", "うぁ")
        h.Add("whi", "うぃ")
        h.Add("whe", "うぇ")
        h.Add("who", "うぉ")
        h.Add("kya", "きゃ")
        h.Add("kyi", "きぃ")
        h.Add("kyu", "きゅ")
        h.Add("kye", "きぇ")
        h.Add("kyo", "きょ")
        h.Add("gya", "ぎゃ")
        h.Add("gyi", "ぎぃ")
        h.Add("gyu", "ぎゅ")
        h.Add("gye", "ぎぇ")
        h.Add("gyo", "ぎょ")
        h.Add("sya", "しゃ")
        h.Add("syi", "しぃ")
        h.Add("syu", "しゅ")
        h.Add("sye", "しぇ")
        h.Add("syo", "しょ")
        h.Add("zya", "じゃ")
        h.Add("zyi", "じぃ")
        h.Add("zyu", "じゅ")
        h.Add("zye", "じぇ")
        h.Add("zyo", "じょ")
        h.Add("ja", "じゃ")
        h.Add("ji", "じ")
        h.Add("ju", "じゅ")
        h.Add("je", "じぇ")
        h.Add("jo", "じょ")
        h.Add("tya", "ちゃ")
        h.Add("tyi", "ちぃ")
        h.Add("tyu", "ちゅ")
        h.Add("tye", "ちぇ")
        h.Add("tyo", "ちょ")
        h.Add("tha", "てゃ")
        h.Add("thi", "てぃ")
        h.Add("thu", "てゅ")
        h.Add("the", "てぇ")
        h.Add("tho", "てょ")
        h.Add("dha", "でゃ")
        h.Add("dhi", "でぃ")
        h.Add("dhu", "でゅ")
        h.Add("dhe", "でぇ")
        h.Add("dho", "でょ")
        h.Add("hya", "ひゃ")
        h.Add("hyi", "ひぃ")
        h.Add("hyu", "ひゅ")
        h.Add("hye", "ひぇ")
        h.Add("hyo", "ひょ")
        h.Add("bya", "びゃ")
        h.Add("byi", "びぃ")
        h.Add("byu", "びゅ")
        h.Add("bye", "びぇ")
        h.Add("byo", "びょ")
        h.Add("pya", "ぴゃ")
        h.Add("pyi", "ぴぃ")
        h.Add("pyu", "ぴゅ")
        h.Add("pye", "ぴぇ")
        h.Add("pyo", "ぴょ")
        h.Add("fa", "ふぁ")
        h.Add("fi", "ふぃ")
        h.Add("fe", "ふぇ")
        h.Add("fo", "ふぉ")
        h.Add("mya", "みゃ")
        h.Add("myi", "みぃ")
        h.Add("myu", "みゅ")
        h.Add("mye", "みぇ")
        h.Add("myo", "みょ")
        h.Add("ye", "いぇ")
        h.Add("rya", "りゃ")
        h.Add("ryi", "りぃ")
        h.Add("ryu", "りゅ")
        h.Add("rye", "りぇ")
        h.Add("ryo", "りょ")

        If h.ContainsKey(strRomaji) Then
            strKana = CStr(h.Item(strRomaji))
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    '''間違えた単語たちを書き込む
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub writeInCorrectWordToFile()
        ' Missed words go to "i" + level + lesson inside the category 2 folder under category 1;
        ' showWord, getWordsFromFile and registStatus read the same name.
        Dim strLogWordsPath, strFilePath As String
        strFilePath = GC_DIR_LOG_LEARN + strCategoryCode1 + "\" + strCategoryCode2
        strLogWordsPath = strFilePath + "\i" + GC_STUDY_LEVEL + strLesson + ".txt"

        ' In the three RECHG statuses no word is logged, and registStatus leaves the status
        ' unchanged as well.
        If strLsnStus = GC_LESSON_STUS_RECHG _
                Or strLsnStus = GC_LESSON_STUS_RECHG_START_COMPLETE _
                Or strLsnStus = GC_LESSON_STUS_RECHG_CHK_COMPLETE Then
            ' ４つ以上のライトを獲得している場合何もしない
            Exit Sub
        End If

        ' The helper receives the folder, the log path, the list with the current index, and the
        ' current row's GC_WORD_CODE field.
        ComFunc.writeWordToFile(strFilePath, strLogWordsPath, myAL, intPoint, myAL(intPoint)(GC_WORD_CODE))

        Exit Sub
    End Sub

    ''' <summary>
    ''' 正解した単語を書き込む
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub writeCorrectWordToFile()
        ' Same as the missed-word writer, but the target is the "c" file, which showWord's skip
        ' loop reads.
        Dim strLogWordsPathC, strFilePath As String
        strFilePath = GC_DIR_LOG_LEARN + strCategoryCode1 + "\" + strCategoryCode2
        strLogWordsPathC = strFilePath + "\c" + GC_STUDY_LEVEL + strLesson + ".txt"

        If strLsnStus = GC_LESSON_STUS_RECHG _
                Or strLsnStus = GC_LESSON_STUS_RECHG_START_COMPLETE _
                Or strLsnStus = GC_LESSON_STUS_RECHG_CHK_COMPLETE Then
            ' ４つ以上のライトを獲得している場合何もしない
            Exit Sub
        End If

        ComFunc.writeWordToFile(strFilePath, strLogWordsPathC, myAL, intPoint, myAL(intPoint)(GC_WORD_CODE))

        Exit Sub
    End Sub

    ''' <summary>
    ''' 学習履歴を更新する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub registStatus()
        ' ３つ以上のカテゴリでレッスンが完了していた場合はステータスを更新しない
        If strLsnStus = GC_LESSON_STUS_RECHG _
                Or strLsnStus = GC_LESSON_STUS_RECHG_START_COMPLETE _
                Or strLsnStus = GC_LESSON_STUS_RECHG_CHK_COMPLETE Then
            Exit Sub
        End If

        Dim strPathTop As String = GC_DIR_LOG_LEARN + strCategoryCode1
        Dim strLogFilePath As String = strPathTop + "\s" + GC_STUDY_LEVEL + strCategoryCode1 + ".txt"

        ' ディレクトリが存在しない場合は作成する
        If My.Computer.FileSystem.DirectoryExists(strPathTop) = False Then
            ' The folder and an empty status file are created first, so the reader below always
            ' has a file to open.
            My.Computer.FileSystem.CreateDirectory(strPathTop)
        End If

        ' ファイルが存在しない場合は作成する
        If My.Computer.FileSystem.FileExists(strLogFilePath) = False Then
            'ファイルを新規作成
            Dim fs1 As IO.FileStream = System.IO.File.Create(strLogFilePath)
            'ストリームを閉じる
            fs1.Close()
        End If

        ' 学習履歴格納用
        Dim log_data As New Hashtable
        ' Reads every category 2 row into log_data; a repeated code throws from Hashtable.Add, as
        ' in getLessonStatusFromFile.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strLogFilePath)
            Dim fields() As String

            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            '以下の部分は読み込みたいファイルの行数だけ繰り返されます
            While Not MyReader.EndOfData
                Try
                    'CSVファイル一行分を、フィールドの配列として読み込む
                    fields = MyReader.ReadFields()

                    log_data.Add(fields(0), fields(1))
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException

                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
        End Using

        ' For an existing row, the new status depends on the lesson and, in lessons 1 and 2, on
        ' whether this lesson's i log exists. Example: lesson 2 ending with no i log stores
        ' GC_LESSON_STUS_CHK_COMPLETE; with one it stores GC_LESSON_STUS_CHK, from which lesson 3
        ' runs the skip loop.
        If log_data.Contains(strCategoryCode2) Then
            Dim logLsnFile As String
            logLsnFile = GC_DIR_LOG_LEARN + strCategoryCode1 + "\" + strCategoryCode2 + "\i" + GC_STUDY_LEVEL + strLesson + ".txt"
            If strLesson = "1" Then
                ' 閲覧していない単語がない場合は 5 で完了
                If My.Computer.FileSystem.FileExists(logLsnFile) = False Then
                    log_data(strCategoryCode2) = GC_LESSON_STUS_START_COMPLETE
                Else
                    ' 閲覧していな単語がある場合
                    log_data(strCategoryCode2) = GC_LESSON_STUS_START
                End If
            End If

            If strLesson = "2" Then
                If My.Computer.FileSystem.FileExists(logLsnFile) = False Then
                    log_data(strCategoryCode2) = GC_LESSON_STUS_CHK_COMPLETE
                Else
                    log_data(strCategoryCode2) = GC_LESSON_STUS_CHK
                End If
            End If

            If strLesson = "3" Then
                log_data(strCategoryCode2) = strLesson
            End If

            ' Lesson 4 turns either completed state into its RECHG_ variant; any other earlier
            ' value becomes "4".
            If strLesson = "4" Then
                If log_data(strCategoryCode2) = GC_LESSON_STUS_START_COMPLETE Then
                    log_data(strCategoryCode2) = GC_LESSON_STUS_RECHG_START_COMPLETE
                ElseIf log_data(strCategoryCode2) = GC_LESSON_STUS_CHK_COMPLETE Then
                    log_data(strCategoryCode2) = GC_LESSON_STUS_RECHG_CHK_COMPLETE
                Else
                    log_data(strCategoryCode2) = strLesson
                End If
            End If

        Else
            ' 新規レコード
            Dim strLogWordsPath, strFilePath As String
            ' For a new row, lessons 1 and 2 store the *_COMPLETE value when their i log is absent
            ' and the lesson digit when it exists. Lesson 3 stores "3", and lesson 4 adds no row.
            strFilePath = GC_DIR_LOG_LEARN + strCategoryCode1 + "\" + strCategoryCode2
            strLogWordsPath = strFilePath + "\i" + GC_STUDY_LEVEL + strLesson + ".txt"

            If strLesson = "1" Then
                If My.Computer.FileSystem.FileExists(strLogWordsPath) = False Then
                    log_data.Add(strCategoryCode2, GC_LESSON_STUS_START_COMPLETE)
                Else
                    log_data.Add(strCategoryCode2, strLesson)
                End If
            End If

            If strLesson = "2" Then
                If My.Computer.FileSystem.FileExists(strLogWordsPath) = False Then
                    log_data.Add(strCategoryCode2, GC_LESSON_STUS_CHK_COMPLETE)
                Else
                    log_data.Add(strCategoryCode2, strLesson)
                End If
            End If

            If strLesson = "3" Then
                log_data.Add(strCategoryCode2, strLesson)
            End If
        End If

        ' すべて書き込み（上書き）
        Dim blInit As Boolean = True
        ' The whole table is written back as one "code,status" line per entry: the first
        ' overwrites the file and the rest are appended. Lines come out in Hashtable enumeration
        ' order, not read order. With log_data empty, the file is left untouched.
        For Each h As DictionaryEntry In log_data
            If blInit = True Then
                My.Computer.FileSystem.WriteAllText(strLogFilePath, h.Key + "," + h.Value + vbCrLf, False)
                blInit = False
            Else
                My.Computer.FileSystem.WriteAllText(strLogFilePath, h.Key + "," + h.Value + vbCrLf, True)
            End If
        Next

    End Sub


    ''' <summary>
    ''' 「表示する」チェックボックスの変更が合った時、テキストボックスの表示の設定をする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbShowThai_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbShowThai.CheckedChanged
        ' Ignored until init has finished, so the Checked values that setShowTHai assigns during
        ' init write nothing back. After that, a change updates the label and the shared
        ' GC_SHOW_THAI flag that the next setShowTHai reads.
        If blInitFinish Then
            If cbShowThai.Checked Then
                GC_SHOW_THAI = GC_FLG_SHOW
                lbThai.Visible = True
            Else
                GC_SHOW_THAI = GC_FLG_NO_SHOW
                lbThai.Visible = False
            End If
        End If
    End Sub

    Private Sub cbShowPhon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbShowPhon.CheckedChanged
        ' Same pattern for the phonetic label and GC_SHOW_PHON.
        If blInitFinish Then
            If cbShowPhon.Checked Then
                GC_SHOW_PHON = GC_FLG_SHOW
                lbPhonetic.Visible = True
            Else
                GC_SHOW_PHON = GC_FLG_NO_SHOW
                lbPhonetic.Visible = False
            End If
        End If
    End Sub

    Private Sub cbShowThaiKana_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbShowThaiKana.CheckedChanged
        ' Same pattern for the kana label and GC_SHOW_THAI_KANA.
        If blInitFinish Then
            If cbShowThaiKana.Checked Then
                GC_SHOW_THAI_KANA = GC_FLG_SHOW
                lbThaiKana.Visible = True
            Else
                GC_SHOW_THAI_KANA = GC_FLG_NO_SHOW
                lbThaiKana.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hides this form while frmImprove runs modally with this form as owner, then disposes
    ''' frmImprove and shows this form again.
    ''' </summary>
    Private Sub btImprove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprove.Click
        Dim frmIm As New frmImprove
        ' 自分を隠す
        Me.Hide()
        ' 所有者を指定してShowDialogする
        frmIm.ShowDialog(Me)
        frmIm.Dispose()
        ' 自分を表示する
        Me.Show()
        ' Focus is moved off the button when it still has it, so that a later Enter press does not
        ' click the button again.
        If btImprove.Focused Then
            cbShowThai.Focus()
        End If

    End Sub
End Class
