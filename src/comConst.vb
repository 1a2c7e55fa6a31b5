''' <summary>
''' Holds the program's shared settings as module-level values: fixed codes and column positions as
''' constants, plus writable fields (nickname, study level, directory paths, display flags, file
''' names) that other code can change at runtime. ComFunc reads comma-separated files by
''' concatenating GC_DIR_PATH_FILE with a file name here, then picks fields from each parsed row by
''' using these string constants as array indexes.
''' </summary>
Public Module comConst

    '単語/初期設定名称画学
    Public GC_STUDY_NICKNAME As String
    Public GC_STUDY_LEVEL As String
    Public Const GC_STUDY_LEVEL_1 As String = "1" '平常
    Public Const GC_STUDY_LEVEL_2 As String = "2"   '重要

    '表示フラグ
    Public Const GC_FLG_SHOW As String = "1"
    Public Const GC_FLG_NO_SHOW As String = "2"

    'ファイルパス関連定数
    Public GC_DIR_PATH_FILE As String
    Public GC_DIR_LOG_LEARN As String

    '単語定数（短縮形1桁：定数見やすく）
    Public Const GC_WORD_CODE As String = "0"
    ''' <summary>
    ''' Column positions are stored as numeric strings and converted implicitly when used as array
    ''' indexes; GC_WORD_LEVEL "10" selects the eleventh field of a word row.
    ''' </summary>
    Public Const GC_WORD_THAI As String = "1"
    Public Const GC_WORD_PHON As String = "2"
    Public Const GC_WORD_THAI_KANA As String = "3"
    Public Const GC_WORD_JP As String = "4"
    Public Const GC_WORD_JP_KANA As String = "5"
    Public Const GC_WORD_COMMENT As String = "6"
    Public Const GC_WORD_CAT1 As String = "7"
    Public Const GC_WORD_CAT2 As String = "8"
    Public Const GC_WORD_ORDER As String = "9"
    Public Const GC_WORD_LEVEL As String = "10"

    ''' <summary>
    ''' The test word file uses its own column order, so Thai is column 5 here but column 1 in the
    ''' word file; don't mix the two sets.
    ''' </summary>
    Public Const GC_WORD_TEST_CODE As String = "0"
    Public Const GC_WORD_TEST_JP As String = "1"
    Public Const GC_WORD_TEST_GP As String = "2"
    Public Const GC_WORD_TEST_CAT1 As String = "3"
    Public Const GC_WORD_TEST_CAT2 As String = "4"
    Public Const GC_WORD_TEST_THAI As String = "5"
    Public Const GC_WORD_TEST_PHON As String = "6"
    Public Const GC_WORD_TEST_THAI_KANA As String = "7"
    Public Const GC_WORD_TEST_JP2 As String = "8"
    Public Const GC_WORD_TEST_LEVEL As String = "9"

    '種別定数
    Public Const GC_CAT1_CODE As String = "0"           '第一カテゴリーコードカラム
    Public Const GC_CAT1_NAME As String = "1"           '第一カテゴリー名称カラム
    ''' <summary>
    ''' GetCategory2List(alCat, strCat1) matches a category-2 row's parent using GC_CAT1_CODE, which
    ''' is also column 0, and keys its result by GC_CAT2_CODE2 (column 1).
    ''' </summary>
    Public Const GC_CAT2_CODE1 As String = "0"          '第二カテゴリーコード0カラム
    Public Const GC_CAT2_CODE2 As String = "1"          '第二カテゴリーコード1カラム
    Public Const GC_CAT2_NAME As String = "2"           '第二カテゴリー名称カラム
    '学習状況
    Public Const GC_LESSON_STUS_START As String = "1"           '初回レッスン
    Public Const GC_LESSON_STUS_CHK As String = "2"             'レッスン確認(三回連続正答しても学習を継続き言う)
    Public Const GC_LESSON_STUS_RECHK As String = "3"          '単語再確認（一度でも不正解がでた場合に設定）
    Public Const GC_LESSON_STUS_RECHG As String = "4"          '単語再学習(再確認にて不正解の場合に設定する)
    Public Const GC_LESSON_STUS_START_COMPLETE As String = "5"          '初回単語学習後１回目テスト完了
    Public Const GC_LESSON_STUS_CHK_COMPLETE As String = "6"          '初回単語学習後再学習完了
    Public Const GC_LESSON_STUS_RECHG_START_COMPLETE As String = "7"          'レッスン再確認５回通常完了
    Public Const GC_LESSON_STUS_RECHG_CHK_COMPLETE As String = "8"          '単語再確認時不正解にて再学習後不正解数まで再確認完了

    '正誤判定結果
    Public Const GC_CORRECT_CORRECT As String = "○"            '正解
    Public Const GC_CORRECT_INCORRECT As String = "×"          '不正解


    '単語データ表示
    'define show param-メニュー画面の表示制御に使用
    Public GC_SHOW_THAI As String = GC_FLG_SHOW
    ''' <summary>
    ''' All three start as shown ("1") and can be switched to GC_FLG_NO_SHOW.
    ''' </summary>
    Public GC_SHOW_PHON As String = GC_FLG_SHOW
    Public GC_SHOW_THAI_KANA As String = GC_FLG_SHOW

    'ファイル名
    Public GC_FILE_NAME_WORDS As String = "tblWord.txt"         '単語
    'define test words file name
    Public GC_FILE_NAME_WORDS_TEST As String = "tblWordT.txt"         '単語-テスト用
    ''' <summary>
    ''' ComFunc joins this to GC_DIR_PATH_FILE with plain concatenation, so that directory value
    ''' must already end with a path separator.
    ''' </summary>
    Public GC_FILE_NAME_CAT1 As String = "tblCategory1.txt"         '第一カテゴリー
    Public GC_FILE_NAME_CAT2 As String = "tblCategory2.txt"         '第二カテゴリー
    Public GC_FILE_NAME_INI As String = "ini.txt"            '初期設定ファイル

End Module
