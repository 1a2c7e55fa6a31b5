''' <summary>
''' The category readers build paths from GC_DIR_PATH_FILE, while the word code methods take full
''' paths from the caller.
''' </summary>
Public Class ComFunc

    ''' <summary>
    ''' 第一カテゴリーのリストを返す
    ''' </summary>
    ''' <returns>第一カテゴリーのハッシュテーブル　key：コード value：名称</returns>
    ''' <remarks></remarks>
    Public Shared Function GetCategory1List() As Hashtable
        'ハッシュテーブルの定義
        Dim htCat1 As New Hashtable
        'テキストファイルのパス
        Dim strFilePath As String
        Dim delimitedFields() As String
        'ファイルパスの設定
        strFilePath = GC_DIR_PATH_FILE & GC_FILE_NAME_CAT1
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFilePath)
            'File cotains delimited fields, not fixed width
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            'Fields are delimited by commas
            MyReader.SetDelimiters(",")
            'Loop through the fields in the file. After this point, path must exist or an exception will be thrown
            While Not MyReader.EndOfData
                Try
                    'read in all the fields on the line
                    delimitedFields = MyReader.ReadFields
                    ' A repeated code makes Add throw, and only malformed lines are caught, so the
                    ' whole read stops. A line with fewer than two fields also stops it.
                    htCat1.Add(delimitedFields(GC_CAT1_CODE), delimitedFields(GC_CAT1_NAME))
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
        End Using
        'ハッシュテーブルを返す
        Return htCat1
    End Function
    ''' <summary>
    ''' 第二カテゴリーのリストを返す。
    ''' １次元目：第二カテゴリーの階層、２次元目：第二カテゴリーのコード、３次元目：第二カテゴリーの名称
    ''' </summary>
    ''' <returns>第二カテゴリーの配列　１次元目：第二カテゴリーの階層、２次元目：第二カテゴリーのコード、３次元目：第二カテゴリーの名称</returns>
    ''' <remarks></remarks>
    Public Shared Function GetCategory2List() As ArrayList
        Dim alCat2 As New ArrayList
        'テキストファイルのパス
        Dim strFilePath As String
        Dim delimitedFields() As String
        'ファイルパスの設定
        strFilePath = GC_DIR_PATH_FILE & GC_FILE_NAME_CAT2
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFilePath)
            'File cotains delimited fields, not fixed width
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            'Fields are delimited by commas
            MyReader.SetDelimiters(",")
            'Loop through the fields in the file. After this point, path must exist or an exception will be thrown
            While Not MyReader.EndOfData
                Try
                    'read in all the fields on the line
                    delimitedFields = MyReader.ReadFields
                    ' Whole rows are kept in file order so the overload below can filter them by
                    ' first category without reading the file again.
                    alCat2.Add(delimitedFields)
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
        End Using

        Return alCat2
    End Function
    ''' <summary>
    ''' 第２カテゴリーのリストにおり該当カテゴリーリストを作成する。
    ''' </summary>
    ''' <param name="alCat">第２カテゴリーリスト</param>
    ''' <param name="strCat1">第一カテゴリー</param>
    ''' <returns>第２カテゴリーのハッシュテーブル　Key=コード VATA=名称</returns>
    ''' <remarks></remarks>
    Public Shared Function GetCategory2List(ByVal alCat As ArrayList, ByVal strCat1 As String) As Hashtable
        Dim i As Integer
        'ハッシュテーブルの定義
        Dim htCat21 As New Hashtable
        Dim arrCat2() As String
        i = 0
        For i = 0 To alCat.Count - 1
            arrCat2 = alCat.Item(i)
            ' Column 0 of a category-2 row holds its first category code, so GC_CAT1_CODE is
            ' reused here. No match gives an empty table.
            If strCat1 = arrCat2(GC_CAT1_CODE) Then
                ' Subcategory codes must be unique within one first category, or Add throws.
                htCat21.Add(arrCat2(GC_CAT2_CODE2), arrCat2(GC_CAT2_NAME))
            End If
        Next

        Return htCat21
    End Function
    ''' <summary>
    ''' 単語コードを取得する
    ''' </summary>
    ''' <param name="strFilePath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetWordCodeListFromFile(ByVal strFilePath As String) As String()
        ' If the file is missing or empty, the result is a one-element array holding Nothing.
        Dim delimitedFields(0) As String
        'ファイルが存在するか確認
        If My.Computer.FileSystem.FileExists(strFilePath) Then
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFilePath)
                'File cotains delimited fields, not fixed width
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                'Fields are delimited by commas
                MyReader.SetDelimiters(",")
                'Loop through the fields in the file. After this point, path must exist or an exception will be thrown
                While Not MyReader.EndOfData
                    Try
                        'read in all the fields on the line
                        delimitedFields = MyReader.ReadFields()
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                End While
            End Using
        End If
        ' Each record overwrites the last one, so only the final line's fields are returned.
        ' writeWordToFile keeps all codes on one line.
        Return delimitedFields
    End Function
    Public Shared Sub writeWordToFile(ByVal strDirPath As String, ByVal strFilePath As String, ByVal myAL As ArrayList, ByVal intPoint As Integer, strWordCode As String)
        Dim strChangeTo As String
        'フォルダーが存在するか確認
        If Not My.Computer.FileSystem.DirectoryExists(strDirPath) Then
            '存在しなければ作成
            My.Computer.FileSystem.CreateDirectory(strDirPath)
        End If

        'ファイルが存在するか確認
        If Not My.Computer.FileSystem.FileExists(strFilePath) Then
            '新しいテキストファイルを作成 
            Dim stm As System.IO.FileStream = System.IO.File.Create(strFilePath)
            ' Closing the new empty file releases it before ReadAllText opens it.
            stm.Close()
        End If

        strChangeTo = My.Computer.FileSystem.ReadAllText(strFilePath)
        ' The comma goes only before later codes, so "A01" becomes "A01,A02" and the file never
        ' starts with a separator. Codes are appended without any check for duplicates.
        If strChangeTo = "" Then
            ' Only the first field of row intPoint in myAL is written.
            My.Computer.FileSystem.WriteAllText(strFilePath, myAL.Item(intPoint)(0), True)
        Else
            My.Computer.FileSystem.WriteAllText(strFilePath, "," + myAL.Item(intPoint)(0), True)
        End If


    End Sub
End Class
