''' <summary>
''' The rules that the learning and test paths rest on, on small data that each test writes.
''' </summary>
Public Class RuleTests
    ' Category 1: subcategory 1 has L1 and L2 at level 1 and L3 at level 2; subcategory 2 has L4.
    Private Const Words As String =
        "L1;สวัสดี;sa wàt dii;サワッディー;こんにちは;こんにちは;;1;1;1;1" & vbLf &
        "L2;ทำ;tham;タム;する;～する,すし;;1;1;2;1" & vbLf &
        "L3;มา;maa;マー;来る;くる;;1;1;3;2" & vbLf &
        "L4;ไป;pay;パイ;行く;いく;;1;2;1;1" & vbLf
    ' Category 1, subcategory 1: T1 to T5 in group 7 and T6 in group 8; subcategory 2: T7.
    Private Const TestWords As String =
        "T1;一;7;1;1;หนึ่ง;nɯ̀ŋ;ヌン;一;1" & vbLf &
        "T2;二;7;1;1;สอง;sɔ̌ɔŋ;ソーン;二;1" & vbLf &
        "T3;三;7;1;1;สาม;sǎam;サーム;三;2" & vbLf &
        "T4;四;7;1;1;สี่;sìi;シー;四;2" & vbLf &
        "T5;五;7;1;1;ห้า;hâa;ハー;五;2" & vbLf &
        "T6;犬;8;1;1;หมา;mǎa;マー;犬;1" & vbLf &
        "T7;行く;9;1;2;ไป;pay;パイ;行く;1" & vbLf

    ''' <summary>
    ''' The codes must be set before init, which loads the lesson's words for them and for the
    ''' current GC_STUDY_LEVEL.
    ''' </summary>
    Private Shared Function NewLearn(ByVal lesson As String) As frmLearn
        Dim f As New frmLearn
        f.setStrCategoryCode1("1")
        f.setStrCategoryCode2("1")
        f.setStrLesson(lesson)
        f.init()
        Return f
    End Function

    ''' <summary>
    ''' This is the same setup as NewLearn, for the multiple-choice test form.
    ''' </summary>
    Private Shared Function NewLearnTest(ByVal lesson As String) As frmLearnTest
        Dim f As New frmLearnTest
        f.setStrCategoryCode1("1")
        f.setStrCategoryCode2("1")
        f.setStrLesson(lesson)
        f.init()
        Return f
    End Function

    ''' <summary>
    ''' Joins each row's first field, its word code: the rows of L1 and L2 give "L1,L2".
    ''' </summary>
    Private Shared Function Codes(ByVal rows As IEnumerable) As String
        Return String.Join(",", rows.Cast(Of String()).Select(Function(r) r(0)))
    End Function

    <Fact>
    Public Sub CategoryReadersAndWordCodeFiles()
        UseData(GC_STUDY_LEVEL_1, Words, TestWords)
        ' tblCategory1.txt from UseData has two lines, and the table is keyed by their first
        ' field.
        Dim cat1 As Hashtable = ComFunc.GetCategory1List()
        Assert.Equal(2, cat1.Count)
        Assert.Equal("数・時・暦", cat1("2"))
        Dim cat2 As ArrayList = ComFunc.GetCategory2List()
        ' Without arguments, each line of tblCategory2.txt is kept as its split fields. Index 2 is
        ' the third line, "1,2,動詞".
        Assert.Equal({"1", "2", "動詞"}, cat2(2))
        ' Lines are filtered on their first field, the category, and keyed by the subcategory.
        ' Category 1 has "1,1,あいさつ" and "1,2,動詞", so the count is 2.
        Dim ofCat1 As Hashtable = ComFunc.GetCategory2List(cat2, "1")
        Assert.Equal(2, ofCat1.Count)
        Assert.Equal("動詞", ofCat1("2"))
        Assert.Empty(ComFunc.GetCategory2List(cat2, "9"))

        ' A missing file gives an array holding one Nothing, not an empty array.
        Assert.Equal(New String() {Nothing}, ComFunc.GetWordCodeListFromFile(GC_DIR_LOG_LEARN & "none.txt"))
        WriteLog("codes.txt", "A1,A2" & vbLf & "B1,B2")
        ' Only the last line is returned, split on commas.
        Assert.Equal({"B1", "B2"}, ComFunc.GetWordCodeListFromFile(GC_DIR_LOG_LEARN & "codes.txt"))

        Dim dir As String = GC_DIR_LOG_LEARN & "x" & Path.DirectorySeparatorChar & "y"
        Dim rows As New ArrayList From {New String() {"A01", "x"}, New String() {"A02", "y"}}
        ' The nested x\y folder doesn't exist yet. Both calls append to the same line,
        ' comma-separated.
        ComFunc.writeWordToFile(dir, dir & Path.DirectorySeparatorChar & "i.txt", rows, 0, "A01")
        ComFunc.writeWordToFile(dir, dir & Path.DirectorySeparatorChar & "i.txt", rows, 1, "A02")
        Assert.Equal("A01,A02", Log("x\y\i.txt"))
    End Sub

    <Fact>
    Public Sub RomajiBecomesKanaAndTheFirstMatchingAnswerWins()
        UseData(GC_STUDY_LEVEL_1, Words, TestWords)
        Dim f As frmLearn = NewLearn("1")
        ' Complete romaji syllables are accepted, and "nn" is accepted while a lone "n" is not.
        Assert.True(f.kanaChk("shi"))
        Assert.True(f.kanaChk("nn"))
        Assert.False(f.kanaChk("n"))
        ' An unfinished consonant is shown as typed, and no judgement is made yet.
        Press(f, "k")
        Assert.Equal("k", Ctl(f, "lbJpKana").Text)
        ' か is not how こんにちは starts
        Press(f, "a")
        Assert.Equal("か", Ctl(f, "lbJpKana").Text)
        Assert.Equal("×", Ctl(f, "lbJudge").Text)

        ' L2 answers ～する,すし: the ～ is passed over and the first answer is shown
        f = NewLearn("1")
        ' Setting intPoint by hand moves to L2 without answering L1.
        f.intPoint = 1
        ' No answer of L2 begins with か.
        Assert.False(f.kanaMaching("か"))
        Press(f, "su")
        ' Matching passes over the leading ～, so す matches ～する. The label then shows that whole
        ' first answer, not only what was typed.
        Assert.Equal("～する", Ctl(f, "lbJpKana").Text)
        Assert.Equal("○", Ctl(f, "lbJudge").Text)
    End Sub

    <Fact>
    Public Sub LessonTakesWordsOfItsLevelAndLaterLessonsThePreviousWrongOnes()
        UseData(GC_STUDY_LEVEL_1, Words, TestWords)
        ' Level 1 takes L1 and L2, whose last field is 1, and leaves out L3.
        Assert.Equal("L1,L2", Codes(NewLearn("1").myAL))
        ' Lesson 2 takes only the words in lesson 1's wrong log i11.
        WriteLog("1\1\i11.txt", "L2")
        Assert.Equal("L2", Codes(NewLearn("2").myAL))
        ' Lesson 3 takes only the words in lesson 2's wrong log i12.
        WriteLog("1\1\i12.txt", "L1")
        Assert.Equal("L1", Codes(NewLearn("3").myAL))
        ' Level 2 takes every word of the subcategory.
        GC_STUDY_LEVEL = GC_STUDY_LEVEL_2
        Assert.Equal("L1,L2,L3", Codes(NewLearn("1").myAL))
    End Sub

    <Fact>
    Public Sub ResumedLessonSkipsTheAnsweredWordsButNotTheLast()
        UseData(GC_STUDY_LEVEL_1, Words, TestWords)
        ' Both words answered, the lesson left with Esc: it opens again on the last one.
        WriteLog("1\1\c11.txt", "L1")
        ' L1 is in the right log and L2 in the wrong log, so both words of lesson 1 have been
        ' answered.
        WriteLog("1\1\i11.txt", "L2")
        Dim f As frmLearn = NewLearn("1")
        Assert.Equal(1, f.intPoint)
        Assert.Equal("ทำ", Ctl(f, "lbThai").Text)

        ' Subcategory 1 at status 1: lesson 1 is done with a wrong word, so lesson 2 asks lesson
        ' 1's wrong words T1 and T2.
        WriteLog("1\ts1.txt", "1,1" & vbCrLf)
        WriteLog("1\1\ti1.txt", "T1,T2")
        ' Both questions are already in lesson 2's right log, so the test resumes on the last one,
        ' T2 (二).
        WriteLog("1\1\tc2.txt", "T1,T2")
        Dim t As frmLearnTest = NewLearnTest("2")
        Assert.Equal("2/2", Ctl(t, "lbWordCnt").Text)
        Assert.Equal("二", Ctl(t, "lbJp").Text)
        t.Show()
        Press(t, vbCr & vbCr)
        ' Status 1 becoming 6 is the StatusCases step for lesson 2 with no wrong word logged.
        Assert.Equal("1,6", Log("1\ts1.txt"))
    End Sub

    <Fact>
    Public Sub WrongAnswerNeedsThreeRightOnesBeforeEnterMovesOn()
        UseData(GC_STUDY_LEVEL_1, Words, TestWords)
        Dim f As frmLearn = NewLearn("1")
        ' After one wrong answer, two right answers followed by Enter still leave the form on the
        ' first word, and nothing is logged yet.
        Press(f, "ka" & vbCr & "ko" & vbCr & "ko" & vbCr)
        Assert.Equal(0, f.intPoint)
        Assert.Equal("", Log("1\1\i11.txt"))
        Press(f, "ko")
        ' The third right answer logs L1 as wrong straight away, before any Enter.
        Assert.Equal("L1", Log("1\1\i11.txt"))
        Press(f, vbCr)
        Assert.Equal(1, f.intPoint)
        Assert.Equal("2/2", Ctl(f, "lbWordCnt").Text)
        ' Enter with no answer shows it and logs the word as wrong
        Press(f, vbCr)
        ' The revealed answer is field 4, する, not the answer list ～する,すし.
        Assert.Equal("する", Ctl(f, "tbJp").Text)
        Assert.Equal("L1,L2", Log("1\1\i11.txt"))
    End Sub

    ''' <summary>
    ''' Each case: lesson, whether the lesson logged a wrong word, status before, status after.
    ''' </summary>
    Private Shared ReadOnly StatusCases As String() =
        {"1,,,5", "1,i,,1", "2,,1,6", "2,i,1,2", "3,,2,3", "4,,5,7", "4,,6,8", "4,,3,4", "2,i,4,4", "1,i,7,7", "3,,8,8"}

    ''' <summary>
    ''' Runs StatusCases on a new lesson form (frmLearn or frmLearnTest) of category 1, subcategory 1,
    ''' whose status file and wrong and right word logs are named as given; a log name is followed by
    ''' the lesson number.
    ''' </summary>
    Private Shared Sub AssertStatuses(ByVal newForm As Func(Of Object), ByVal statusFile As String, ByVal wrongLog As String, ByVal rightLog As String)
        ' In each case, lesson and status decide the new status. For example, "2,i,1,2" takes
        ' status 1 to 2 when lesson 2 logged a wrong word, while "2,,1,6" takes it to 6 when it
        ' didn't.
        For Each c As String In StatusCases
            Dim v() As String = c.Split(","c)
            ' A fresh log folder keeps the previous case's status file and logs from leaking in.
            GC_DIR_LOG_LEARN = NewLogDir()
            ' An empty status field means no status file exists before the lesson.
            If v(2) <> "" Then WriteLog(statusFile, "1," & v(2) & vbCrLf)
            If v(1) <> "" Then WriteLog(wrongLog & v(0) & ".txt", "W1")
            Dim f As Object = newForm()
            ' The status is set directly, as the form would have read it, and the members are
            ' late-bound through Object so one routine serves both forms.
            f.strLsnStus = v(2)
            f.setStrCategoryCode1("1")
            f.setStrCategoryCode2("1")
            f.setStrLesson(v(0))
            f.registStatus()
            ' The case text is prefixed so that a failure names the case.
            Assert.Equal(c & " 1," & v(3), c & " " & Log(statusFile))
            ' Once the status is 4, 7 or 8, answers are no longer logged.
            If v(2) <> "" AndAlso "478".Contains(v(2)) Then
                f.writeCorrectWordToFile()
                Assert.Equal("", Log(rightLog & v(0) & ".txt"))
            End If
        Next
    End Sub

    <Fact>
    Public Sub LearningStatusAfterEachLesson()
        ' GC_STUDY_LEVEL is fixed here because AssertStatuses doesn't call UseData.
        GC_STUDY_LEVEL = GC_STUDY_LEVEL_1
        AssertStatuses(Function() New frmLearn, "1\s11.txt", "1\1\i1", "1\1\c1")
    End Sub

    <Fact>
    Public Sub SubmenuButtonsFollowTheProgress()
        UseData(GC_STUDY_LEVEL_1, Words, TestWords)
        Dim expected As String() = {
            "スタート+ チェック- 再チェック- 再チャレンジ-",
            "スタート(完)+ チェック+ 再チェック- 再チャレンジ-",
            "スタート(完)+ チェック(完)+ 再チェック+ 再チャレンジ-",
            "スタート(完)+ チェック(完)+ 再チェック(完)+ 再チャレンジ+",
            "スタート(完)+ チェック(完)+ 再チェック(完)+ 再チャレンジ(完)+",
            "スタート(完)+ －- －- 再チャレンジ+",
            "スタート(完)+ チェック(完)+ －- 再チャレンジ+",
            "スタート(完)+ －- －- 再チャレンジ(完)+",
            "スタート(完)+ チェック(完)+ －- 再チャレンジ(完)+"}
        For v As Integer = 0 To 8
            GC_DIR_LOG_LEARN = NewLogDir()
            ' 0: no progress file yet
            If v > 0 Then WriteLog("1\s11.txt", "1," & v & vbCrLf)
            Dim f As New frmSubMenu
            f.setStrCategoryCode("1")
            f.init()
            ' Row 1 follows the status in the file. For example, status 5 shows check and recheck
            ' as a disabled "－" and leaves re-challenge enabled.
            Assert.Equal(v & " " & expected(v), v & " " & RowState(f, "1"))
            ' The file names only subcategory 1, so row 2 stays in its starting state.
            Assert.Equal(expected(0), RowState(f, "2"))
        Next
    End Sub

    <Fact>
    Public Sub QuestionsTakeThreeWrongChoicesOfTheSameGroup()
        UseData(GC_STUDY_LEVEL_1, Words, TestWords)
        ' Lesson 2 asks only T2, wrong in lesson 1; its choices still come from the whole subcategory.
        WriteLog("1\1\ti1.txt", "T2")
        Dim f As frmLearnTest = NewLearnTest("2")
        Assert.Equal("二", Ctl(f, "lbJp").Text)
        For i As Integer = 1 To 10
            ' Three choices are drawn from group 7, never the asked word T2. Ten draws make it
            ' less likely that one lucky draw passes.
            Dim choices As ArrayList = f.getQuestion(7)
            Assert.Equal(3, choices.Count)
            Assert.All(choices.Cast(Of String()), Sub(r) Assert.Equal("7", r(2)))
            Assert.DoesNotContain("T2", Codes(choices))
        Next

        ' A wrong choice shows its own Japanese once the answer is shown, also when lesson 1 is
        ' taken again.
        WriteLog("1\ts1.txt", "1,1" & vbCrLf)
        f = NewLearnTest("1")
        ' These are the Japanese texts shown for the three choices marked × once the answer is
        ' revealed.
        Dim shown As String() = Enumerable.Range(1, 4).Where(Function(n) Ctl(f, "lbCorrect" & n).Text = "×").Select(Function(n) Ctl(f, "tbAnsJp" & n).Text).ToArray()
        Assert.Equal(3, shown.Distinct().Count())
        ' 一 belongs to T1, the right answer of lesson 1's first question, so it never appears
        ' among the wrong choices.
        Assert.DoesNotContain("一", shown)
    End Sub

    <Fact>
    Public Sub KeyIsJudgedByTheMarkAndLogged()
        UseData(GC_STUDY_LEVEL_1, Words, TestWords)
        Dim f As frmLearnTest = NewLearnTest("1")
        f.Show()
        Dim right As Integer = Enumerable.Range(1, 4).First(Function(n) Ctl(f, "lbCorrect" & n).Text = "○")
        ' right Mod 4 + 1 is always a wrong key: right = 3 gives 4. The key alone logs T1 as wrong
        ' and reveals the ○ label.
        Press(f, CStr(right Mod 4 + 1))
        Assert.Equal("T1", Log("1\1\ti1.txt"))
        Assert.True(Ctl(f, "lbCorrect" & right).Visible)
        Press(f, vbCr)
        ' The second of lesson 1's six questions is now shown.
        Assert.Equal("2/6", Ctl(f, "lbWordCnt").Text)
        right = Enumerable.Range(1, 4).First(Function(n) Ctl(f, "lbCorrect" & n).Text = "○")
        Press(f, CStr(right))
        Assert.Equal("T2", Log("1\1\tc1.txt"))
        ' A right answer leaves the wrong log unchanged.
        Assert.Equal("T1", Log("1\1\ti1.txt"))
        f.Close()
    End Sub

    <Fact>
    Public Sub TestStatusAfterEachLesson()
        AssertStatuses(Function() New frmLearnTest, "1\ts1.txt", "1\1\ti", "1\1\tc")
    End Sub

    <Fact>
    Public Sub TestSubmenuCountsByLevelAndFollowsTheTestProgress()
        UseData(GC_STUDY_LEVEL_1, Words, TestWords)
        Dim f As New frmSubMenuTest
        f.setStrCategoryCode("1")
        f.init()
        ' At level 1, subcategory 1 counts only T1, T2 and T6, whose last field is 1.
        Assert.Contains("あいさつ[3]", Labels(f))
        Assert.Contains("動詞[1]", Labels(f))
        Assert.Equal("スタート+ チェック- 再チェック- 再チャレンジ-", RowState(f, "1"))

        GC_STUDY_LEVEL = GC_STUDY_LEVEL_2
        WriteLog("1\ts1.txt", "1,5" & vbCrLf)
        f = New frmSubMenuTest
        f.setStrCategoryCode("1")
        f.init()
        ' At level 2, all six test words of subcategory 1 count.
        Assert.Contains("あいさつ[6]", Labels(f))
        ' Test status 5 gives the same row state as learning status 5 in
        ' SubmenuButtonsFollowTheProgress.
        Assert.Equal("スタート(完)+ －- －- 再チャレンジ+", RowState(f, "1"))
        Assert.Equal("スタート+ チェック- 再チェック- 再チャレンジ-", RowState(f, "2"))
    End Sub
End Class
