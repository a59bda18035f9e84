' Holds one scoring configuration: a title, a rate, five per-piece point values, four bonus tables
' and one count table, each table a List(Of Integer) that round-trips through comma-separated text
' in its DataText property. Values come from Clear (run by the constructor), from one of the three
' shared preset factories, or from LoadFile, which reads key=value lines only inside the "[得点計算]"
' section; SaveFile writes that header and the same keys back. Copy duplicates the tables through
' their DataText text, so the copy gets its own lists. Lookups use a 1-based number through
' GetBonus or GetCount, and GetBonusSum clamps a summed bonus to 1..999.
Option Strict On
Option Explicit On
Option Compare Binary

Imports System.Collections.Generic
Imports System.IO

''' <summary>
''' 得点計算
''' </summary>
Public Class CScoreBonus

    ''' <summary>
    ''' ボーナス得点テーブル(主に連結)
    ''' </summary>
    Public Class CBonus
        Inherits List(Of Integer)

        ''' <summary>
        ''' データテキスト
        ''' </summary>
        Public Property DataText() As String
            Get
                ' Joins each entry's decimal text with commas, e.g. {0,8,16} gives "0,8,16"; for
                ' an empty list n-1 is -1, so ss has zero length and the result is an empty
                ' string, which the setter reads back as an empty table.
                Dim n As Integer = Me.Count
                Dim ss(n - 1) As String
                For i As Integer = 0 To n - 1
                    ss(i) = Me.Item(i).ToString
                Next
                Return String.Join(",", ss)
            End Get
            Set(value As String)
                ' Clearing first makes the setter replace the table rather than append to it; an
                ' empty string leaves the table empty.
                Me.Clear()
                If value.Length > 0 Then
                    ' Split keeps empty pieces, so "1,,3" yields three entries and the middle one
                    ' becomes 0 below.
                    Dim ss() As String = value.Split(New Char() {","c})
                    Dim n As Integer = ss.Length
                    Dim bonus As Integer
                    For i As Integer = 0 To n - 1
                        ' A piece that does not parse ("" or "x") becomes 0 instead of being
                        ' dropped, which keeps later entries at their positions; parsed values are
                        ' clamped to 0..999, so "1200" stores 999 and "-5" stores 0.
                        If Integer.TryParse(ss(i), bonus) Then
                            bonus = Math.Max(0, Math.Min(999, bonus))
                        Else
                            bonus = 0
                        End If
                        Add(bonus)
                    Next
                End If
            End Set
        End Property

        ''' <summary>
        ''' データテキスト
        ''' </summary>
        Public Overrides Function ToString() As String
            ' Returns the same text as DataText, so string conversion matches what SaveFile
            ' writes.
            Return Me.DataText
        End Function

        ''' <summary>
        ''' ボーナスを取得
        ''' </summary>
        ''' <param name="no">連鎖数,色数,連結数,箇所数</param>
        Public Function GetBonus(no As Integer) As Integer
            ' The number is 1-based, and an empty table gives 0 for any number.
            Dim n As Integer = Me.Count : If n <= 0 Then Return 0
            Dim i As Integer = no - 1
            Select Case i
                ' A number of 0 or less maps to a negative index and gives 0.
                Case Is < 0
                    Return 0
                ' Past the end the last entry repeats: with "0,8,16,32", no=6 gives i=5, which is
                ' >= 4, so the result is 32.
                Case Is >= n
                    Return Me.Item(n - 1)
                ' In range, no=2 reads index 1, giving 8 for the table above.
                Case Else
                    Return Me.Item(i)
            End Select
        End Function

    End Class

    ''' <summary>
    ''' 予告得点個数テーブル
    ''' </summary>
    Public Class CYokoku
        Inherits List(Of Integer)

        ''' <summary>
        ''' データテキスト
        ''' </summary>
        Public Property DataText() As String
            Get
                ' Same comma-joined form as CBonus; an empty table gives an empty string.
                Dim n As Integer = Me.Count
                Dim ss(n - 1) As String
                For i As Integer = 0 To n - 1
                    ss(i) = Me.Item(i).ToString
                Next
                Return String.Join(",", ss)
            End Get
            Set(value As String)
                Me.Clear()
                If value.Length > 0 Then
                    Dim ss() As String = value.Split(New Char() {","c})
                    Dim n As Integer = ss.Length
                    Dim bonus As Integer
                    For i As Integer = 0 To n - 1
                        If Integer.TryParse(ss(i), bonus) Then
                            ' Clamps to 0..99999, a wider range than CBonus's 0..999; unparsable
                            ' pieces still become 0.
                            bonus = Math.Max(0, Math.Min(99999, bonus))
                        Else
                            bonus = 0
                        End If
                        Add(bonus)
                    Next
                End If
            End Set
        End Property

        ''' <summary>
        ''' データテキスト
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Me.DataText
        End Function

        ''' <summary>
        ''' 予告得点個数を取得
        ''' </summary>
        ''' <param name="no">連鎖数</param>
        Public Function GetCount(no As Integer) As Integer
            ' Unlike GetBonus, a number past the end gives 0 instead of repeating the last entry:
            ' with "1,6,30", no=3 gives 30 and no=4 gives 0.
            Dim n As Integer = Me.Count : If n <= 0 Then Return 0
            Dim i As Integer = no - 1
            Select Case i
                Case Is < 0
                    Return 0
                Case Is >= n
                    Return 0
                Case Else
                    Return Me.Item(i)
            End Select
        End Function

    End Class

    ''' <summary>
    ''' タイトル
    ''' </summary>
    Private mTitle As String
    ''' <summary>
    ''' レート
    ''' </summary>
    Private mRate As Integer
    ''' <summary>
    ''' 色ぷよ一つの得点[点]
    ''' </summary>
    Private mPuyoScore As Integer '色ぷよ一つの得点[点]
    ''' <summary>
    ''' おじゃまぷよ一つの得点[点]
    ''' </summary>
    Private mOjyamaScore As Integer 'おじゃまぷよ一つの得点[点]
    ''' <summary>
    ''' 固ぷよ一つの得点[点]
    ''' </summary>
    Private mKataScore As Integer '固ぷよ一つの得点[点]
    ''' <summary>
    ''' 固ぷよ一発消しの得点[点]
    ''' </summary>
    Private mIppatuScore As Integer '固ぷよ一発消しの得点[点]
    ''' <summary>
    ''' 固ぷよ一発消しのボーナス[点]
    ''' </summary>
    Private mIppatuBonus As Integer '固ぷよ一発消しのボーナス[点]
    ''' <summary>
    ''' 連鎖ボーナス
    ''' </summary>
    ''' <remarks>-連鎖[個]</remarks>
    Private mBonusA As New CBonus
    ''' <summary>
    ''' 多色ボーナス 
    ''' </summary>
    ''' <remarks>-色数[個]</remarks>
    Private mBonusB As New CBonus
    ''' <summary>
    ''' 連結ボーナス
    ''' </summary>
    ''' <remarks>-連結数[個]</remarks>
    Private mBonusC As New CBonus
    ''' <summary>
    ''' 箇所ボーナス
    ''' </summary>
    Private mBonusD As New CBonus '箇所ボーナス
    ''' <summary>
    ''' 予告ぷよ個数
    ''' </summary>
    ''' <remarks>-連鎖[個]</remarks>
    Private mYokoku As New CYokoku

    '定数
    ''' <summary>
    ''' ファイル配置上でのセクション名
    ''' </summary>
    Private Const SECTION_NAME As String = "[得点計算]"
    ''' <summary>
    ''' These keys are compared exactly, with binary comparison, against the text before the first
    ''' "=" in LoadFile and are written by SaveFile, so both methods depend on the same spelling; a
    ''' key followed by spaces before "=" is not recognized.
    ''' </summary>
    Private Const NAME_TITLE As String = "タイトル"
    Private Const NAME_PUYO_SCORE As String = "色ぷよ点数"
    Private Const NAME_OJYAMA_SCORE As String = "おじゃまぷよ点数"
    Private Const NAME_KATA_SCORE As String = "固ぷよ点数"
    Private Const NAME_IPPATU_SCORE As String = "固ぷよ一発消し点数"
    Private Const NAME_IPPATU_BONUS As String = "固ぷよ一発消しボーナス"
    Private Const NAME_BONUSA As String = "連鎖ボーナス"
    Private Const NAME_BONUSB As String = "多色ボーナス"
    Private Const NAME_BONUSC As String = "連結ボーナス"
    Private Const NAME_BONUSD As String = "箇所ボーナス"
    Private Const NAME_RATE As String = "レート"
    Private Const NAME_YOKOKU As String = "予告ぷよ個数"

#Region "プロパティ"
    ''' <summary>
    ''' タイトル
    ''' </summary>
    Public Property Title() As String
        Get
            Return Me.mTitle
        End Get
        Set(value As String)
            Me.mTitle = value
        End Set
    End Property

    ''' <summary>
    ''' レート
    ''' </summary>
    Public Property Rate() As Integer
        Get
            ' The getter reports at least 1 even when the field holds 0 or a negative value,
            ' because the setter stores any value unchanged.
            Return Math.Max(1, mRate)
        End Get
        Set(value As Integer)
            ' No clamping here; only LoadFile limits the rate, to 1..999.
            mRate = value
        End Set
    End Property

    ''' <summary>
    ''' 色ぷよ一つの得点[点]
    ''' </summary>
    Public Property PuyoScore() As Integer
        Get
            Return Me.mPuyoScore
        End Get
        Set(value As Integer)
            Me.mPuyoScore = value
        End Set
    End Property

    ''' <summary>
    ''' おじゃまぷよ一つの得点[点]
    ''' </summary>
    Public Property OjyamaScore() As Integer
        Get
            Return Me.mOjyamaScore
        End Get
        Set(value As Integer)
            Me.mOjyamaScore = value
        End Set
    End Property

    ''' <summary>
    ''' 固ぷよ一つの得点[点]
    ''' </summary>
    Public Property KataScore() As Integer
        Get
            Return Me.mKataScore
        End Get
        Set(value As Integer)
            Me.mKataScore = value
        End Set
    End Property

    ''' <summary>
    ''' 固ぷよ一発消しの得点[点]
    ''' </summary>
    Public Property IppatuScore() As Integer
        Get
            Return Me.mIppatuScore
        End Get
        Set(value As Integer)
            Me.mIppatuScore = value
        End Set
    End Property

    ''' <summary>
    ''' 固ぷよ一発消しのボーナス[点]
    ''' </summary>
    Public Property IppatuBonus() As Integer
        Get
            Return Me.mIppatuBonus
        End Get
        Set(value As Integer)
            Me.mIppatuBonus = value
        End Set
    End Property

    ''' <summary>
    ''' 連鎖ボーナス
    ''' </summary>
    ''' <remarks>-連鎖[個]</remarks>
    Public ReadOnly Property BonusA() As CBonus
        Get
            ' Returns the live table, so edits made through this reference, for example by
            ' assigning DataText, change this instance; the reference itself never changes.
            Return Me.mBonusA
        End Get
    End Property

    ''' <summary>
    ''' 多色ボーナス
    ''' </summary>
    ''' <remarks>-色数[個]</remarks>
    Public ReadOnly Property BonusB() As CBonus
        Get
            Return Me.mBonusB
        End Get
    End Property

    ''' <summary>
    ''' 連結ボーナス
    ''' </summary>
    ''' <remarks>-連結数[個]</remarks>
    Public ReadOnly Property BonusC() As CBonus
        Get
            Return Me.mBonusC
        End Get
    End Property

    ''' <summary>
    ''' 箇所ボーナス
    ''' </summary>
    Public ReadOnly Property BonusD() As CBonus
        Get
            Return Me.mBonusD
        End Get
    End Property

    ''' <summary>
    ''' 予告ぷよ個数
    ''' </summary>
    ''' <remarks>-連鎖[個]</remarks>
    Public ReadOnly Property Yokoku() As CYokoku
        Get
            ' Returns the live count table, shared with any caller that holds it.
            Return Me.mYokoku
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Running Clear gives every new instance the default values and empty tables before any preset
    ''' or file overwrites them.
    ''' </summary>
    Public Sub New()
        Me.Clear()
    End Sub

    ''' <summary>
    ''' クリア
    ''' </summary>
    Public Sub Clear()
        ' With all tables empty after this, GetBonus and GetCount return 0 for every number until
        ' the tables are filled.
        mTitle = "新しい得点計算設定"
        mRate = 70
        Me.mPuyoScore = 10
        Me.mOjyamaScore = 0
        Me.mKataScore = 10
        Me.mIppatuScore = 80
        Me.mIppatuBonus = 0
        ' The tables are emptied in place rather than replaced, so references already handed out
        ' through BonusA to Yokoku stay attached to this instance.
        Me.mBonusA.Clear()
        Me.mBonusB.Clear()
        Me.mBonusC.Clear()
        Me.mBonusD.Clear()
        Me.mYokoku.Clear()
    End Sub

    ''' <summary>
    ''' 複製
    ''' </summary>
    Public Function Copy() As CScoreBonus
        ' The new instance's constructor runs Clear first, and every value is then overwritten
        ' below.
        Dim that As New CScoreBonus
        With that
            .Title = mTitle
            ' Passes the raw field, not the Rate getter, so a stored 0 stays 0 in the copy instead
            ' of becoming 1.
            .Rate = mRate
            .PuyoScore = Me.mPuyoScore : .OjyamaScore = Me.mOjyamaScore : .KataScore = Me.mKataScore
            .IppatuScore = Me.mIppatuScore : .IppatuBonus = Me.mIppatuBonus
            ' Copying as text gives the copy separate lists; entries added directly outside 0..999
            ' (0..99999 for Yokoku) come out clamped in the copy.
            .BonusA.DataText = Me.mBonusA.DataText : .BonusB.DataText = Me.mBonusB.DataText
            .BonusC.DataText = Me.mBonusC.DataText : .BonusD.DataText = Me.mBonusD.DataText
            .Yokoku.DataText = Me.mYokoku.DataText
        End With
        Return that
    End Function

    ''' <summary>
    ''' 連鎖,色数,連結数,箇所数ボーナスの合計を取得, 1～999の範囲に制限
    ''' </summary>
    ''' <param name="bonusA">連鎖数</param>
    ''' <param name="bonusB">色数</param>
    ''' <param name="bonusC">連結数</param>
    ''' <param name="bonusD">箇所数</param>
    Public Function GetBonusSum(bonusA As Integer, bonusB As Integer, bonusC As Integer, bonusD As Integer) As Integer
        ' Sums the four arguments as given and does no table lookup; e.g. 32+3+2+0 returns 37, all
        ' zeros return 1, and 999+24+10=1033 returns 999.
        Dim ret As Integer = bonusA + bonusB + bonusC + bonusD
        Select Case ret
            Case Is < 1
                Return 1
            Case Is > 999
                Return 999
            Case Else
                Return ret
        End Select
    End Function

    ''' <summary>
    ''' デフォルト設定(AC版ぷよぷよ)
    ''' </summary>
    Public Shared Function DefaultACPuyo1() As CScoreBonus
        ' Each preset starts from a fresh instance and sets every scalar and table, so nothing is
        ' left over from Clear.
        Dim instance As New CScoreBonus
        With instance
            .Title = "AC版ぷよぷよ"
            .Rate = 70
            .PuyoScore = 10
            .OjyamaScore = 0
            .KataScore = 0
            .IppatuScore = 0
            .IppatuBonus = 0
            ' With this table GetBonus(1) is 0, GetBonus(9) is 999, and any number above 9 repeats
            ' 999.
            .BonusA.DataText = "0,8,16,32,64,128,256,512,999"
            .BonusB.DataText = "0,3,6,12,24"
            .BonusC.DataText = "0,0,0,0,2,3,4,5,6,7,10"
            ' An empty text leaves the table empty, so GetBonus on it returns 0 for every number.
            .BonusD.DataText = ""
            ' Only three counts are set, so GetCount(4) and above return 0.
            .Yokoku.DataText = "1,6,30"
        End With
        Return instance
    End Function

    ''' <summary>
    ''' デフォルト設定(AC版ぷよぷよ通, CPU戦)
    ''' </summary>
    Public Shared Function DefaultACPuyo2CPU() As CScoreBonus
        Dim instance As New CScoreBonus
        With instance
            .Title = "AC版ぷよぷよ通(CPU戦)"
            .Rate = 120
            .PuyoScore = 10
            .OjyamaScore = 0
            .KataScore = 10
            .IppatuScore = 80
            .IppatuBonus = 0
            ' This table starts at 4, so GetBonus(1) is 4 rather than 0; it has 15 entries ending
            ' at 999.
            .BonusA.DataText = "4,20,24,32,48,96,160,240,320,480,600,700,800,900,999"
            .BonusB.DataText = "0,3,6,12,24"
            .BonusC.DataText = "0,0,0,0,2,3,4,5,6,7,10"
            .BonusD.DataText = ""
            .Yokoku.DataText = "1,6,30,200,300,400"
        End With
        Return instance
    End Function

    ''' <summary>
    ''' デフォルト設定(AC版ぷよぷよ通, 対戦)
    ''' </summary>
    Public Shared Function DefaultACPuyo2VS() As CScoreBonus
        Dim instance As New CScoreBonus
        With instance
            .Title = "AC版ぷよぷよ通(対戦)"
            .Rate = 70
            .PuyoScore = 10
            .OjyamaScore = 0
            .KataScore = 10
            .IppatuScore = 80
            .IppatuBonus = 0
            ' 24 entries; from the fifth entry (64) each step adds 32, up to 672, and numbers
            ' beyond 24 repeat 672.
            .BonusA.DataText = "0,8,16,32,64,96,128,160,192,224,256,288,320,352,384,416,448,480,512,544,576,608,640,672"
            .BonusB.DataText = "0,3,6,12,24"
            .BonusC.DataText = "0,0,0,0,2,3,4,5,6,7,10"
            .BonusD.DataText = ""
            .Yokoku.DataText = "1,6,30,200,300,400"
        End With
        Return instance
    End Function

    ''' <summary>
    ''' ファイルから設定を読み込む
    ''' </summary>
    ''' <param name="filePath"></param>
    Public Sub LoadFile(filePath As String)
        ' Marks whether the current line is inside the scoring section; it starts False, so lines
        ' before any header are ignored.
        Dim target As Boolean = False
        ' The whole text is read first through CFileText.OpenTextFile and then scanned line by
        ' line from memory.
        Dim fileContent As String = CFileText.OpenTextFile(filePath)
        Using sr As New StringReader(fileContent)
            Do While sr.Peek() >= 0
                ' Only leading whitespace is removed, so trailing spaces remain in the key and
                ' value; a title keeps them, and Val ignores them for numbers.
                Dim line As String = sr.ReadLine().TrimStart() 'TAB, SPACEの除去
                ' Any line starting with "[" is a header: the exact section name turns reading on
                ' and any other header turns it off, so same-named keys in other sections are not
                ' read; if the section appears twice, later values overwrite earlier ones.
                If line.Length > 0 AndAlso line.Substring(0, 1) = "[" Then
                    If line = SECTION_NAME Then
                        target = True
                    Else
                        target = False
                    End If
                ElseIf target Then
                    ' Limiting the split to 2 splits only at the first "=", so "タイトル=a=b" sets the
                    ' title to "a=b".
                    Dim strs() As String = Split(line, "=", 2)
                    ' Lines without "=" inside the section, such as blank lines, are skipped.
                    If strs.Length < 2 Then Continue Do
                    Dim value As String = strs(1)
                    ' Unknown keys are ignored, and because nothing is cleared first, keys missing
                    ' from the file keep their current values.
                    Select Case strs(0)
                        Case NAME_TITLE
                            Me.mTitle = value
                        Case NAME_PUYO_SCORE
                            ' Val reads the leading numeric part and gives 0 for text that is not
                            ' a number; CInt rounds halves to even ("12.5" gives 12); the result
                            ' is clamped to 0..999, so "abc" gives 0 and "1500" gives 999.
                            Me.mPuyoScore = Math.Max(0, Math.Min(999, CInt(Val(value))))
                        Case NAME_OJYAMA_SCORE
                            Me.mOjyamaScore = Math.Max(0, Math.Min(999, CInt(Val(value))))
                        Case NAME_KATA_SCORE
                            Me.mKataScore = Math.Max(0, Math.Min(999, CInt(Val(value))))
                        Case NAME_IPPATU_SCORE
                            Me.mIppatuScore = Math.Max(0, Math.Min(999, CInt(Val(value))))
                        Case NAME_IPPATU_BONUS
                            Me.mIppatuBonus = Math.Max(0, Math.Min(999, CInt(Val(value))))
                        Case NAME_BONUSA
                            ' The DataText setter replaces the whole table and applies its own
                            ' per-entry parsing and clamping.
                            Me.mBonusA.DataText = value
                        Case NAME_BONUSB
                            Me.mBonusB.DataText = value
                        Case NAME_BONUSC
                            Me.mBonusC.DataText = value
                        Case NAME_BONUSD
                            Me.mBonusD.DataText = value
                        Case NAME_RATE
                            ' Unlike the point values, the lower bound is 1, so "0" or "abc" gives
                            ' a rate of 1.
                            Me.mRate = Math.Max(1, Math.Min(999, CInt(Val(value))))
                        Case NAME_YOKOKU
                            Me.mYokoku.DataText = value
                    End Select
                End If
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' ファイルに保存
    ''' </summary>
    ''' <param name="filePath"></param>
    Public Sub SaveFile(filePath As String)
        ' Each setting goes out as key=value, the form LoadFile splits at the first "=".
        Dim FORMAT_DATA As String = "{0}={1}"
        ' False overwrites any existing file; the text is written as UTF-8.
        Using sw As New StreamWriter(filePath, False, System.Text.Encoding.UTF8)
            ' The header must come first so that LoadFile reads the lines that follow it.
            sw.WriteLine(SECTION_NAME)
            sw.WriteLine(String.Format(FORMAT_DATA, NAME_TITLE, Me.mTitle))
            sw.WriteLine(String.Format(FORMAT_DATA, NAME_PUYO_SCORE, Me.mPuyoScore))
            sw.WriteLine(String.Format(FORMAT_DATA, NAME_OJYAMA_SCORE, Me.mOjyamaScore))
            sw.WriteLine(String.Format(FORMAT_DATA, NAME_KATA_SCORE, Me.mKataScore))
            sw.WriteLine(String.Format(FORMAT_DATA, NAME_IPPATU_SCORE, Me.mIppatuScore))
            sw.WriteLine(String.Format(FORMAT_DATA, NAME_IPPATU_BONUS, Me.mIppatuBonus))
            sw.WriteLine(String.Format(FORMAT_DATA, NAME_BONUSA, Me.mBonusA.DataText))
            sw.WriteLine(String.Format(FORMAT_DATA, NAME_BONUSB, Me.mBonusB.DataText))
            sw.WriteLine(String.Format(FORMAT_DATA, NAME_BONUSC, Me.mBonusC.DataText))
            sw.WriteLine(String.Format(FORMAT_DATA, NAME_BONUSD, Me.mBonusD.DataText))
            ' Writes the raw field rather than the Rate getter, so a value set through Rate
            ' outside 1..999 is saved unchanged and is clamped by LoadFile only when read back.
            sw.WriteLine(String.Format(FORMAT_DATA, NAME_RATE, Me.mRate))
            sw.WriteLine(String.Format(FORMAT_DATA, NAME_YOKOKU, Me.mYokoku.DataText))
        End Using
    End Sub

End Class
