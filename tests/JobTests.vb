''' <summary>
''' One test a job, through the forms as the program joins them, on the data shipped with it.
''' </summary>
Public Class JobTests

    <Fact>
    Public Sub StartFormSetsFoldersAndLevelAndOpensBothMenus()
        Dim start As New frmSelectLevel
        ' Show raises Load, and Load is what sets GC_DIR_PATH_FILE and GC_DIR_LOG_LEARN under the
        ' base directory. The two asserts below rely on that.
        start.Show()
        Assert.True(File.Exists(GC_DIR_PATH_FILE & GC_FILE_NAME_WORDS))
        Assert.EndsWith(Path.DirectorySeparatorChar, GC_DIR_LOG_LEARN)

        ' showFrm reads rbLevel2 only when a button is clicked, so the radio button must be
        ' checked before the click. Both buttons are children of the form, so checking one
        ' unchecks the other.
        CType(Ctl(start, "rbLevel2"), RadioButton).Checked = True
        ' The click blocks inside showFrm's ShowDialog. OnDialog's timer finds the new frmMenu
        ' from within that modal loop, and closing the menu lets PerformClick return.
        OnDialog(Of frmMenu)(AddressOf CType(Ctl(start, "btLearn"), Button).PerformClick,
            Sub(menu)
                ' showFrm hides the start form before ShowDialog, so it stays invisible while the
                ' menu is open.
                Assert.False(start.Visible)
                menu.Close()
            End Sub)
        ' The level was stored before the dialog opened. The start form is shown again only after
        ' the dialog closes and is disposed.
        Assert.Equal(GC_STUDY_LEVEL_2, GC_STUDY_LEVEL)
        Assert.True(start.Visible)

        CType(Ctl(start, "rbLevel1"), RadioButton).Checked = True
        ' With rbLevel1 checked, showFrm takes its Else branch and stores GC_STUDY_LEVEL_1.
        OnDialog(Of frmMenuTest)(AddressOf CType(Ctl(start, "btTest"), Button).PerformClick, Sub(menu) menu.Close())
        Assert.Equal(GC_STUDY_LEVEL_1, GC_STUDY_LEVEL)
        start.Close()
    End Sub

    <Fact>
    Public Sub LessonIsAnsweredToItsEndAndTheSubmenuShowsTheProgress()
        UseShippedData(GC_STUDY_LEVEL_1)
        Dim menu As New frmMenu
        OnDialog(Of frmSubMenu)(Sub() menu.showFrm("1"),
            Sub(subMenu)
                Assert.Contains("あいさつ[2]", Labels(subMenu))
                ' With no progress file yet, only the leftmost button, スタート, is enabled.
                Assert.Equal("スタート+ チェック- 再チェック- 再チャレンジ-", RowState(subMenu, "1"))
                ' Row orders buttons by Left, so index 0 is the start button, which opens the
                ' lesson.
                OnDialog(Of frmLearn)(AddressOf Row(subMenu, "1")(0).PerformClick,
                    Sub(learn)
                        ' W001 こんにちは: Enter gives up, then three right answers; W002 ありがとう: right.
                        Press(learn, vbCr & vbCr & "ko" & vbCr & "ko" & vbCr & "ko" & vbCr)
                        ' Enter moves on only after the third right answer, here to the second of
                        ' the lesson's two words.
                        Assert.Equal("2/2", Ctl(learn, "lbWordCnt").Text)
                        ' Nothing else ends frmLearn's modal loop, so the test relies on the last
                        ' right answer closing the lesson form.
                        Press(learn, "a" & vbCr)
                    End Sub)
                ' Word logs sit under a category folder and then a subcategory folder. The file
                ' name ends with the lesson number: i for wrong words, c for right ones.
                Assert.Contains("W001", Log("1\1\i11.txt"))
                Assert.Equal("W002", Log("1\1\c11.txt"))
                ' The status line is the subcategory code and then its status. After lesson 1 with
                ' a wrong word, the status is 1, as in RuleTests' StatusCases.
                Assert.Equal("1,1", Log("1\s11.txt"))
                Assert.Equal("スタート(完)+ チェック+ 再チェック- 再チャレンジ-", RowState(subMenu, "1"))
                subMenu.Close()
            End Sub)
        menu.Close()
    End Sub

    <Fact>
    Public Sub EveryCategoryListsItsSubcategoriesWithWordsAtBothLevels()
        For Each level As String In {GC_STUDY_LEVEL_1, GC_STUDY_LEVEL_2}
            UseShippedData(level)
            ' Every category from 1 to 14 is checked, with both submenus, at both levels.
            For cat As Integer = 1 To 14
                Dim learn As New frmSubMenu
                learn.setStrCategoryCode(CStr(cat))
                learn.init()
                Dim test As New frmSubMenuTest
                test.setStrCategoryCode(CStr(cat))
                test.init()
                ' A subcategory label carries its word count in brackets. Each category must show
                ' at least one such label, and none may count zero.
                For Each counts As String() In {Labels(learn), Labels(test)}
                    Assert.Contains(counts, Function(t) t.EndsWith("]"))
                    Assert.DoesNotContain(counts, Function(t) t.EndsWith("[0]"))
                Next
            Next
        Next
    End Sub

    <Fact>
    Public Sub TestIsAnsweredWithKeysOneToFourAndTheSubmenuShowsTheProgress()
        UseShippedData(GC_STUDY_LEVEL_2)
        Dim menu As New frmMenuTest
        OnDialog(Of frmSubMenuTest)(Sub() menu.showFrm("2"),
            Sub(subMenu)
                ' Category 2's first subcategory has four test words at level 2, matching the four
                ' questions below.
                Assert.Contains("数[4]", Labels(subMenu))
                OnDialog(Of frmLearnTest)(AddressOf Row(subMenu, "1")(0).PerformClick,
                    Sub(test)
                        For i As Integer = 1 To 4
                            ' Each Enter moves to the next question, so question i reads i/4.
                            Assert.Equal(i & "/4", Ctl(test, "lbWordCnt").Text)
                            ' The right choice is the one whose lbCorrect label holds ○. The
                            ' expression (right Mod 4) + 1 always picks a different key from 1 to
                            ' 4: right = 4 gives 1, and right = 2 gives 3.
                            Dim right As Integer = Enumerable.Range(1, 4).First(Function(n) Ctl(test, "lbCorrect" & n).Text = "○")
                            ' The first question is answered wrong, the rest right.
                            Press(test, If(i = 1, (right Mod 4) + 1, right) & vbCr)
                        Next
                    End Sub)
                ' Only the first question, answered wrong, is in the wrong log ti1. The other
                ' three are in tc1, in the order asked.
                Assert.Equal("W009", Log("2\1\ti1.txt"))
                Assert.Equal("W010,W011,W012", Log("2\1\tc1.txt"))
                Assert.Equal("1,1", Log("2\ts2.txt"))
                Assert.Equal("スタート(完)+ チェック+ 再チェック- 再チャレンジ-", RowState(subMenu, "1"))
                subMenu.Close()
            End Sub)
        menu.Close()
    End Sub

    <Fact>
    Public Sub ImproveDialogAppendsTheWordCodeAndTheSuggestion()
        UseShippedData(GC_STUDY_LEVEL_1)
        Dim learn As New frmLearn
        learn.setStrCategoryCode1("6")
        learn.setStrCategoryCode2("1")
        learn.setStrLesson("1")
        learn.init()
        ' btImprove opens frmImprove, whose Load reads the owner's myAL at intPoint. init must
        ' therefore have loaded the words before the click.
        learn.Show()
        OnDialog(Of frmImprove)(AddressOf CType(Ctl(learn, "btImprove"), Button).PerformClick,
            Sub(improve)
                ' lbWord holds fields 0, 1 and 4 of the current row, so the Thai word appears in
                ' it.
                Assert.Contains("ข้าว", Ctl(improve, "lbWord").Text)
                ' An empty suggestion saves nothing and leaves the dialog open with a message.
                CType(Ctl(improve, "btSave"), Button).PerformClick()
                Assert.True(improve.Visible)
                Assert.NotEqual("", Ctl(improve, "lbMessage").Text)
                ' btSave exits before creating the folder or the file, so Log finds nothing and
                ' returns "".
                Assert.Equal("", Log("improve.txt"))
                Ctl(improve, "tbImprove").Text = "お米とも訳せる"
                ' A non-blank suggestion is appended as "code,text" with CRLF and closes the
                ' dialog, which ends OnDialog.
                CType(Ctl(improve, "btSave"), Button).PerformClick()
            End Sub)
        ' Log trims the trailing CRLF that btSave writes.
        Assert.Equal("W025,お米とも訳せる", Log("improve.txt"))
        learn.Close()
    End Sub

    <Fact>
    Public Sub MictestButtonsLeaveAWaveFileOfTheRecordedLength()
        ' aaa.wav is looked up relative to the working directory, and it is deleted first so an
        ' old recording can't satisfy the asserts.
        File.Delete("aaa.wav")
        Dim start As New frmSelectLevel
        start.Show()
        OnDialog(Of mictest)(AddressOf CType(Ctl(start, "btMic"), Button).PerformClick,
            Sub(mic)
                Dim click = Sub(b As String) CType(Ctl(mic, b), Button).PerformClick()
                click("Button1")
                Threading.Thread.Sleep(500)
                click("Button2")
                Dim wav() As Byte = File.ReadAllBytes("aaa.wav")
                ' A canonical 44-byte WAV header has "RIFF" at byte 0 and "WAVE" at byte 8, and
                ' the data chunk size at byte 40.
                Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(wav, 0, 4))
                Assert.Equal("WAVE", Text.Encoding.ASCII.GetString(wav, 8, 4))
                ' 44100 samples of 16 bits a second: 0.5 s is 44100 bytes
                Assert.InRange(BitConverter.ToInt32(wav, 40), 44100, 88200)
                ' Played twice and never stopped, the file is still saved over by a new recording.
                click("Button3")
                click("Button3")
                click("Button1")
                click("Button2")
                ' Button1 followed at once by Button2 must give under a quarter second of data:
                ' 22050 bytes at 88200 bytes a second.
                Assert.InRange(BitConverter.ToInt32(File.ReadAllBytes("aaa.wav"), 40), 0, 22050)
                click("Button4")
                mic.Close()
            End Sub)
        start.Close()
    End Sub
End Class
