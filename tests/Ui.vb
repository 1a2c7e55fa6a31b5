Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a user would: a modal dialog that the code under test opens is
''' handled by a timer inside that dialog's own message loop.
''' </summary>
Friend Module Ui
    Private failure As Exception

    ''' <summary>
    ''' Runs open, which shows a new dialog of type T, and runs action on it once it is shown.
    ''' An exception in action closes the dialog and is thrown again here.
    ''' </summary>
    Sub OnDialog(Of T As Form)(ByVal open As Action, ByVal action As Action(Of T))
        Dim before As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick,
            Sub()
                Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso Not before.Contains(x))
                If f Is Nothing Then Return
                tm.Stop()
                Try
                    action(f)
                Catch ex As Exception
                    failure = ex
                    f.Close()
                End Try
            End Sub
        failure = Nothing
        tm.Start()
        open()
        tm.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in " & GetType(T).Name, failure)
    End Sub

    ''' <summary>
    ''' Types the characters on the form, as its KeyPreview receives them.
    ''' </summary>
    Sub Press(ByVal f As Form, ByVal keys As String)
        Dim m As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic)
        For Each c As Char In keys
            m.Invoke(f, New Object() {New KeyPressEventArgs(c)})
        Next
    End Sub

    Function Ctl(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls(name)
    End Function

    Function Labels(ByVal f As Form) As String()
        Return f.Controls.OfType(Of Label)().Select(Function(l) l.Text).ToArray()
    End Function

    ''' <summary>
    ''' The four buttons of the submenu row whose Tag is the subcategory code, in screen order.
    ''' </summary>
    Function Row(ByVal f As Form, ByVal code As String) As Button()
        Return f.Controls.OfType(Of Button)().Where(Function(b) CStr(b.Tag) = code).OrderBy(Function(b) b.Left).ToArray()
    End Function

    ''' <summary>
    ''' Text and state of a row, such as "スタート(完)+ チェック+ 再チェック- 再チャレンジ-".
    ''' </summary>
    Function RowState(ByVal f As Form, ByVal code As String) As String
        Return String.Join(" ", Row(f, code).Select(Function(b) b.Text & If(b.Enabled, "+", "-")))
    End Function

    ''' <summary>
    ''' A new empty log folder, ending with a separator as the program's folders do.
    ''' </summary>
    Function NewLogDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "lt" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' Points the program at the data shipped beside it and at a new log folder.
    ''' </summary>
    Sub UseShippedData(ByVal level As String)
        GC_DIR_PATH_FILE = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data") & Path.DirectorySeparatorChar
        GC_DIR_LOG_LEARN = NewLogDir()
        GC_STUDY_LEVEL = level
    End Sub

    ''' <summary>
    ''' Points the program at small data written by the test: one category "1" with subcategories
    ''' "1" and "2", the given word rows and test word rows.
    ''' </summary>
    Sub UseData(ByVal level As String, ByVal words As String, ByVal testWords As String)
        Dim d As String = NewLogDir()
        File.WriteAllText(d & "tblCategory1.txt", "1,基本単語" & vbLf & "2,数・時・暦" & vbLf)
        File.WriteAllText(d & "tblCategory2.txt", "1,1,あいさつ" & vbLf & "2,1,数" & vbLf & "1,2,動詞" & vbLf)
        File.WriteAllText(d & "tblWord.txt", words)
        File.WriteAllText(d & "tblWordT.txt", testWords)
        GC_DIR_PATH_FILE = d
        GC_DIR_LOG_LEARN = NewLogDir()
        GC_STUDY_LEVEL = level
    End Sub

    ''' <summary>
    ''' Writes a log file under GC_DIR_LOG_LEARN, as the program would have left it.
    ''' </summary>
    Sub WriteLog(ByVal relative As String, ByVal text As String)
        Directory.CreateDirectory(Path.GetDirectoryName(LogPath(relative)))
        File.WriteAllText(LogPath(relative), text)
    End Sub

    ''' <summary>
    ''' Reads a log file that the program wrote under GC_DIR_LOG_LEARN, or "" where there is none.
    ''' </summary>
    Function Log(ByVal relative As String) As String
        Return If(File.Exists(LogPath(relative)), File.ReadAllText(LogPath(relative)).Trim(), "")
    End Function

    Private Function LogPath(ByVal relative As String) As String
        Return Path.Combine(GC_DIR_LOG_LEARN, relative.Replace("\"c, Path.DirectorySeparatorChar))
    End Function
End Module
