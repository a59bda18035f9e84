' Holds one named set of output templates and turns a simulation's field and move list into HTML
' or plain text by filling those templates. Item tables (pieces, walls, digits, directions, end
' flags, on/off flags) live in fixed-size arrays. Each table is read and written either through
' one property per slot or as a single comma-joined string, and that string form is what Copy,
' LoadFile and SaveFile use. MakeHtml walks the field grid and then the move list, looking each
' value up through the Get*Html helpers and wrapping it with the configured prefix and suffix
' strings. GetHtml runs last and turns escape sequences into real line breaks and tabs.
Imports System.IO
Imports System.Text

''' <summary>
''' Html生成の各種設定
''' </summary>
Public Class COutputHtml
    ''' <summary>
    ''' Keys for the "key=value" lines that SaveFile writes and LoadFile matches, all under the
    ''' SECTION_NAME header. Renaming one breaks reading of files already saved under the old key.
    ''' </summary>
    Private Const SECTION_NAME As String = "[HTML出力]"
    Private Const NAME_TITLE As String = "タイトル"
    Private Const NAME_PUYO As String = "ぷよ"
    Private Const NAME_WALL As String = "壁"
    Private Const NAME_NUMBER As String = "番号"
    Private Const NAME_DIRECTION As String = "方向"
    Private Const NAME_ENDFLAG As String = "終了フラグ"
    Private Const NAME_IMAGE_EXT As String = "画像拡張子"
    Private Const NAME_IMAGE_FRONT As String = "画像の前"
    Private Const NAME_IMAGE_BACK As String = "画像の後"
    Private Const NAME_FIELD_FIRST As String = "ぷよ図の最初"
    Private Const NAME_FIELD_LAST As String = "ぷよ図の最後"
    Private Const NAME_FIELD_ROW_FIRST As String = "ぷよ図の段の最初"
    Private Const NAME_FIELD_ROW_LAST As String = "ぷよ図の段の最後"
    Private Const NAME_FIELD_COL_FIRST As String = "ぷよ図の列の最初"
    Private Const NAME_FIELD_COL_LAST As String = "ぷよ図の列の最後"
    Private Const NAME_ORDER_FIRST As String = "ぷよ譜の最初"
    Private Const NAME_ORDER_LAST As String = "ぷよ譜の最後"
    Private Const NAME_ORDER_LINE_FIRST As String = "ぷよ譜の行の最初"
    Private Const NAME_ORDER_LINE_LAST As String = "ぷよ譜の行の最後"
    Private Const NAME_ORDER_NO_FRONT As String = "ぷよ譜の番号の前"
    Private Const NAME_ORDER_NO_BACK As String = "ぷよ譜の番号の後"
    Private Const NAME_ORDER_COLOR_FRONT As String = "ぷよ譜の配色の前"
    Private Const NAME_ORDER_COLOR_BACK As String = "ぷよ譜の配色の後"
    Private Const NAME_ORDER_PUT_FRONT As String = "ぷよ譜の設置の前"
    Private Const NAME_ORDER_PUT_BACK As String = "ぷよ譜の設置の後"
    Private Const NAME_USE As String = "使用"

    ''' <summary>
    ''' VB array bounds are upper indexes, so these tables hold 11, 7, 10, 4, 4 and 6 slots. The
    ''' DataText setters and Clear size their loops from Length, so they follow any change here.
    ''' </summary>
    Private mPuyoItems(10) As String
    Private mWallItems(6) As String
    Private mNumItems(9) As String
    Private mDirItems(3) As String
    Private mEndItems(3) As String
    Private mUseItems(5) As Boolean

#Region " プロパティー "

    ''' <summary>名前</summary>
    Public Title As String

    ''' <summary>
    ''' Image entries are rendered as ImageFront + name + ImageExt + ImageBack. GetImage does this,
    ''' and only when the matching Use flag is on.
    ''' </summary>
    Public ImageExt As String
    Public ImageFront As String
    Public ImageBack As String
    ''' <summary>
    ''' Wrappers for the field grid: around the whole grid, around each row, and around every single
    ''' cell, including wall and next cells.
    ''' </summary>
    Public FieldFirst As String
    Public FieldLast As String
    Public FieldRowFirst As String
    Public FieldRowLast As String
    Public FieldColFirst As String
    Public FieldColLast As String
    ''' <summary>
    ''' Wrappers for the move list: around the whole list, around each line, and around its number,
    ''' color and placement columns.
    ''' </summary>
    Public OrderFirst As String
    Public OrderLast As String
    Public OrderLineFirst As String
    Public OrderLineLast As String
    Public OrderNoFront As String
    Public OrderNoBack As String
    Public OrderColorFront As String
    Public OrderColorBack As String
    Public OrderPutFront As String
    Public OrderPutBack As String

    ''' <summary>ぷよS</summary>
    Public Property PuyoS() As String
        Get
            ' Slot 0 is also the fallback that GetPuyoHtml uses for any color number outside 1 to
            ' 10. The blank cells of the next column use it as well.
            Return mPuyoItems(0)
        End Get
        Set(ByVal Value As String)
            mPuyoItems(0) = Value
        End Set
    End Property

    ''' <summary>ぷよR</summary>
    Public Property PuyoR() As String
        Get
            Return mPuyoItems(1)
        End Get
        Set(ByVal Value As String)
            mPuyoItems(1) = Value
        End Set
    End Property

    ''' <summary>ぷよG</summary>
    Public Property PuyoG() As String
        Get
            Return mPuyoItems(2)
        End Get
        Set(ByVal Value As String)
            mPuyoItems(2) = Value
        End Set
    End Property

    ''' <summary>ぷよB</summary>
    Public Property PuyoB() As String
        Get
            Return mPuyoItems(3)
        End Get
        Set(ByVal Value As String)
            mPuyoItems(3) = Value
        End Set
    End Property

    ''' <summary>ぷよY</summary>
    Public Property PuyoY() As String
        Get
            Return mPuyoItems(4)
        End Get
        Set(ByVal Value As String)
            mPuyoItems(4) = Value
        End Set
    End Property

    ''' <summary>ぷよP</summary>
    Public Property PuyoP() As String
        Get
            Return mPuyoItems(5)
        End Get
        Set(ByVal Value As String)
            mPuyoItems(5) = Value
        End Set
    End Property

    ''' <summary>ぷよO</summary>
    Public Property PuyoO() As String
        Get
            Return mPuyoItems(6)
        End Get
        Set(ByVal Value As String)
            mPuyoItems(6) = Value
        End Set
    End Property

    ''' <summary>おじゃまW(Wait)</summary>
    Public Property PuyoW() As String
        Get
            ' MakeHtml never asks for slots 7 to 10 by move color. They are reached only when a
            ' field cell returns 7 to 10.
            Return mPuyoItems(7)
        End Get
        Set(ByVal Value As String)
            mPuyoItems(7) = Value
        End Set
    End Property

    ''' <summary>おじゃま鉄(Titanium)</summary>
    Public Property PuyoT() As String
        Get
            Return mPuyoItems(8)
        End Get
        Set(ByVal Value As String)
            mPuyoItems(8) = Value
        End Set
    End Property

    ''' <summary>おじゃま固(Kotyo)</summary>
    Public Property PuyoK() As String
        Get
            Return mPuyoItems(9)
        End Get
        Set(ByVal Value As String)
            mPuyoItems(9) = Value
        End Set
    End Property

    ''' <summary>ひみつの色(Extra)</summary>
    Public Property PuyoE() As String
        Get
            Return mPuyoItems(10)
        End Get
        Set(ByVal Value As String)
            mPuyoItems(10) = Value
        End Set
    End Property

    ''' <summary>左上(Left Over)</summary>
    Public Property WallLO() As String
        Get
            ' Used for the left wall cell of row 1, the top row of the grid.
            Return mWallItems(0)
        End Get
        Set(ByVal Value As String)
            mWallItems(0) = Value
        End Set
    End Property

    ''' <summary>右上(Right Over)</summary>
    Public Property WallRO() As String
        Get
            Return mWallItems(1)
        End Get
        Set(ByVal Value As String)
            mWallItems(1) = Value
        End Set
    End Property

    ''' <summary>左(Left)</summary>
    Public Property WallL() As String
        Get
            Return mWallItems(2)
        End Get
        Set(ByVal Value As String)
            mWallItems(2) = Value
        End Set
    End Property

    ''' <summary>右(Right)</summary>
    Public Property WallR() As String
        Get
            Return mWallItems(3)
        End Get
        Set(ByVal Value As String)
            mWallItems(3) = Value
        End Set
    End Property

    ''' <summary>左下(Left Bottom)</summary>
    Public Property WallLB() As String
        Get
            Return mWallItems(4)
        End Get
        Set(ByVal Value As String)
            mWallItems(4) = Value
        End Set
    End Property

    ''' <summary>右下(Right Bottom)</summary>
    Public Property WallRB() As String
        Get
            Return mWallItems(5)
        End Get
        Set(ByVal Value As String)
            mWallItems(5) = Value
        End Set
    End Property

    ''' <summary>下(Bottom)</summary>
    Public Property WallB() As String
        Get
            Return mWallItems(6)
        End Get
        Set(ByVal Value As String)
            mWallItems(6) = Value
        End Set
    End Property

    ''' <summary>番号0</summary>
    Public Property Num0() As String
        Get
            ' Slot 0 is what GetNoHtml and GetNumHtml return for any value outside 1 to 9. This
            ' covers the digit 0 and counts of 10 or more.
            Return mNumItems(0)
        End Get
        Set(ByVal Value As String)
            mNumItems(0) = Value
        End Set
    End Property

    ''' <summary>番号1</summary>
    Public Property Num1() As String
        Get
            Return mNumItems(1)
        End Get
        Set(ByVal Value As String)
            mNumItems(1) = Value
        End Set
    End Property

    ''' <summary>番号2</summary>
    Public Property Num2() As String
        Get
            Return mNumItems(2)
        End Get
        Set(ByVal Value As String)
            mNumItems(2) = Value
        End Set
    End Property

    ''' <summary>番号3</summary>
    Public Property Num3() As String
        Get
            Return mNumItems(3)
        End Get
        Set(ByVal Value As String)
            mNumItems(3) = Value
        End Set
    End Property

    ''' <summary>番号4</summary>
    Public Property Num4() As String
        Get
            Return mNumItems(4)
        End Get
        Set(ByVal Value As String)
            mNumItems(4) = Value
        End Set
    End Property

    ''' <summary>番号5</summary>
    Public Property Num5() As String
        Get
            Return mNumItems(5)
        End Get
        Set(ByVal Value As String)
            mNumItems(5) = Value
        End Set
    End Property

    ''' <summary>番号6</summary>
    Public Property Num6() As String
        Get
            Return mNumItems(6)
        End Get
        Set(ByVal Value As String)
            mNumItems(6) = Value
        End Set
    End Property

    ''' <summary>番号7</summary>
    Public Property Num7() As String
        Get
            Return mNumItems(7)
        End Get
        Set(ByVal Value As String)
            mNumItems(7) = Value
        End Set
    End Property

    ''' <summary>番号8</summary>
    Public Property Num8() As String
        Get
            Return mNumItems(8)
        End Get
        Set(ByVal Value As String)
            mNumItems(8) = Value
        End Set
    End Property

    ''' <summary>番号9</summary>
    Public Property Num9() As String
        Get
            Return mNumItems(9)
        End Get
        Set(ByVal Value As String)
            mNumItems(9) = Value
        End Set
    End Property

    ''' <summary>上(Up)</summary>
    Public Property DirU() As String
        Get
            ' Slot 0 is the fallback that GetDirHtml uses for every direction other than 1 to 3.
            Return mDirItems(0)
        End Get
        Set(ByVal Value As String)
            mDirItems(0) = Value
        End Set
    End Property

    ''' <summary>右(Right)</summary>
    Public Property DirR() As String
        Get
            Return mDirItems(1)
        End Get
        Set(ByVal Value As String)
            mDirItems(1) = Value
        End Set
    End Property

    ''' <summary>下(Down)</summary>
    Public Property DirD() As String
        Get
            Return mDirItems(2)
        End Get
        Set(ByVal Value As String)
            mDirItems(2) = Value
        End Set
    End Property

    ''' <summary>左(Left)</summary>
    Public Property DirL() As String
        Get
            Return mDirItems(3)
        End Get
        Set(ByVal Value As String)
            mDirItems(3) = Value
        End Set
    End Property

    ''' <summary>通常(None)</summary>
    Public Property EndNone() As String
        Get
            ' MakeHtml only calls GetEndHtml with flags 1 to 3, so this slot is reached only
            ' through this property and EndDataText.
            Return mEndItems(0)
        End Get
        Set(ByVal Value As String)
            mEndItems(0) = Value
        End Set
    End Property

    ''' <summary>勝利(Win)</summary>
    Public Property EndWin() As String
        Get
            Return mEndItems(1)
        End Get
        Set(ByVal Value As String)
            mEndItems(1) = Value
        End Set
    End Property

    ''' <summary>敗北(Lose)</summary>
    Public Property EndLose() As String
        Get
            Return mEndItems(2)
        End Get
        Set(ByVal Value As String)
            mEndItems(2) = Value
        End Set
    End Property

    ''' <summary>終了(End)</summary>
    Public Property EndEnd() As String
        Get
            Return mEndItems(3)
        End Get
        Set(ByVal Value As String)
            mEndItems(3) = Value
        End Set
    End Property

    ''' <summary>ぷよ図の項目を使用するか</summary>
    Public Property UseField() As Boolean
        Get
            ' Slot order 0 to 5 is the order of the comma list in UseDataText: field, next, order,
            ' piece images, number images, placement images.
            Return mUseItems(0)
        End Get
        Set(ByVal Value As Boolean)
            mUseItems(0) = Value
        End Set
    End Property

    ''' <summary>ぷよ図にネクストを表示するか</summary>
    Public Property UseFieldNext() As Boolean
        Get
            ' Has an effect only when the configured player number is 1 (next column after the
            ' grid) or 2 (before it).
            Return mUseItems(1)
        End Get
        Set(ByVal Value As Boolean)
            mUseItems(1) = Value
        End Set
    End Property

    ''' <summary>ぷよ譜の項目を使用するか</summary>
    Public Property UseOrder() As Boolean
        Get
            Return mUseItems(2)
        End Get
        Set(ByVal Value As Boolean)
            mUseItems(2) = Value
        End Set
    End Property

    ''' <summary>ぷよの色を画像で表示するか</summary>
    Public Property UsePuyoImage() As Boolean
        Get
            ' GetWallHtml also checks this flag, so wall cells switch to images together with
            ' pieces.
            Return mUseItems(3)
        End Get
        Set(ByVal Value As Boolean)
            mUseItems(3) = Value
        End Set
    End Property

    ''' <summary>ぷよ譜の番号を画像で表示するか</summary>
    Public Property UseNoImage() As Boolean
        Get
            ' Controls how move numbers are drawn. GetNoHtml reads this flag, not UsePutImage.
            Return mUseItems(4)
        End Get
        Set(ByVal Value As Boolean)
            mUseItems(4) = Value
        End Set
    End Property

    ''' <summary>位置と方向を画像で表示するか</summary>
    Public Property UsePutImage() As Boolean
        Get
            ' Controls the whole placement column: column numbers, directions, end flags, the six
            ' counts of a color-6 move and wait digits.
            Return mUseItems(5)
        End Get
        Set(ByVal Value As Boolean)
            mUseItems(5) = Value
        End Set
    End Property

    ''' <summary>ぷよデータの文字列</summary>
    Public Property PuyoDataText() As String
        Get
            ' Joins all slots in index order, for example direction slots au, ar, ad, al give
            ' "au,ar,ad,al". A slot holding a comma would split into two items on the next set.
            Return Join(mPuyoItems, ",")
        End Get
        Set(ByVal Value As String)
            Dim AValue() As String
            AValue = Strings.Split(Value, ",")
            Dim i, Count As Integer

            ' Blanks every slot first, so a shorter list leaves the trailing slots empty rather
            ' than keeping earlier values.
            Count = mPuyoItems.Length
            For i = 0 To Count - 1
                mPuyoItems(i) = ""
            Next

            ' Extra items are ignored. For example, 12 values fill slots 0 to 10 and the twelfth
            ' is dropped, while "a,b" fills slots 0 and 1 only.
            Count = Math.Min(AValue.Length(), mPuyoItems.Length)
            For i = 0 To Count - 1
                mPuyoItems(i) = AValue(i)
            Next
        End Set
    End Property

    ''' <summary>壁データの文字列</summary>
    Public Property WallDataText() As String
        Get
            Return Join(mWallItems, ",")
        End Get
        Set(ByVal Value As String)
            Dim AValue() As String
            AValue = Strings.Split(Value, ",")
            Dim i, Count As Integer

            ' Same clear-then-fill pattern as PuyoDataText, over the seven wall slots.
            Count = mWallItems.Length
            For i = 0 To Count - 1
                mWallItems(i) = ""
            Next

            Count = Math.Min(AValue.Length(), mWallItems.Length)
            For i = 0 To Count - 1
                mWallItems(i) = AValue(i)
            Next
        End Set
    End Property

    ''' <summary>数字データの文字列</summary>
    Public Property NumDataText() As String
        Get
            Return Join(mNumItems, ",")
        End Get
        Set(ByVal Value As String)
            Dim AValue() As String
            AValue = Strings.Split(Value, ",")
            Dim i, Count As Integer

            ' Same clear-then-fill pattern, over the ten digit slots.
            Count = mNumItems.Length
            For i = 0 To Count - 1
                mNumItems(i) = ""
            Next

            Count = Math.Min(AValue.Length(), mNumItems.Length)
            For i = 0 To Count - 1
                mNumItems(i) = AValue(i)
            Next
        End Set
    End Property

    ''' <summary>方向データの文字列</summary>
    Public Property DirDataText() As String
        Get
            Return Join(mDirItems, ",")
        End Get
        Set(ByVal Value As String)
            Dim AValue() As String
            AValue = Strings.Split(Value, ",")
            Dim i, Count As Integer

            ' Same clear-then-fill pattern, over the four direction slots.
            Count = mDirItems.Length
            For i = 0 To Count - 1
                mDirItems(i) = ""
            Next

            Count = Math.Min(AValue.Length(), mDirItems.Length)
            For i = 0 To Count - 1
                mDirItems(i) = AValue(i)
            Next
        End Set
    End Property

    ''' <summary>終了フラグデータの文字列</summary>
    Public Property EndDataText() As String
        Get
            Return Join(mEndItems, ",")
        End Get
        Set(ByVal Value As String)
            Dim AValue() As String
            AValue = Strings.Split(Value, ",")
            Dim i, Count As Integer

            ' Same clear-then-fill pattern, over the four end-flag slots.
            Count = mEndItems.Length
            For i = 0 To Count - 1
                mEndItems(i) = ""
            Next

            Count = Math.Min(AValue.Length(), mEndItems.Length)
            For i = 0 To Count - 1
                mEndItems(i) = AValue(i)
            Next
        End Set
    End Property

    ''' <summary>使用データの文字列</summary>
    Public Property UseDataText() As String
        Get
            Dim Count As Integer = mUseItems.Length
            Dim AValue(Count - 1) As String
            Dim i As Integer

            ' Boolean.ToString gives "True" or "False", so a default set reads
            ' "True,True,True,False,False,False". The setter reads that back unchanged.
            For i = 0 To Count - 1
                AValue(i) = mUseItems(i).ToString()
            Next

            Return Join(AValue, ",")
        End Get
        Set(ByVal Value As String)
            Dim AValue() As String
            AValue = Strings.Split(Value, ",")
            Dim i, Count As Integer

            Count = mUseItems.Length
            For i = 0 To Count - 1
                ' Resets every flag to False first, so flags missing from a short list end up off.
                mUseItems(i) = False
            Next

            Count = Math.Min(AValue.Length(), mUseItems.Length)
            For i = 0 To Count - 1
                ' Only the first character is examined, case-folded. "True", "TRUE", "t", "1" and
                ' "-1" (VB's numeric True) turn a flag on. "False", "0" and an empty item, where
                ' Left returns "", turn it off.
                Select Case Strings.LCase(Strings.Left(AValue(i), 1))
                    Case "1", "-", "t"
                        mUseItems(i) = True
                    Case Else
                        mUseItems(i) = False
                End Select
            Next
        End Set
    End Property

#End Region


    ''' <summary>
    ''' オブジェクトの初期化
    ''' </summary>
    Public Sub New()
        ' Clear fills every table slot with an empty string rather than leaving Nothing. GetImage
        ' reads text.Length on whatever a slot holds.
        Clear()
    End Sub

    ''' <summary>
    ''' 初期化
    ''' </summary>
    Public Sub Clear()
        Dim Count As Integer

        Count = mPuyoItems.Length
        For i = 0 To Count - 1
            mPuyoItems(i) = ""
        Next

        Count = mWallItems.Length
        For i = 0 To Count - 1
            mWallItems(i) = ""
        Next

        Count = mNumItems.Length
        For i = 0 To Count - 1
            mNumItems(i) = ""
        Next

        Count = mDirItems.Length
        For i = 0 To Count - 1
            mDirItems(i) = ""
        Next

        Count = mEndItems.Length
        For i = 0 To Count - 1
            mEndItems(i) = ""
        Next

        Count = mUseItems.Length
        For i = 0 To Count - 1
            mUseItems(i) = False
        Next

        ' After Clear every Use flag is False, so MakeHtml on a freshly cleared object returns an
        ' empty string.
        With Me
            .Title = "新しいHTML出力設定"
            .ImageExt = ""
            .ImageFront = ""
            .ImageBack = ""
            .FieldFirst = ""
            .FieldLast = ""
            .FieldRowFirst = ""
            .FieldRowLast = ""
            .FieldColFirst = ""
            .FieldColLast = ""
            .OrderFirst = ""
            .OrderLast = ""
            .OrderLineFirst = ""
            .OrderLineLast = ""
            .OrderNoFront = ""
            .OrderNoBack = ""
            .OrderColorFront = ""
            .OrderColorBack = ""
            .OrderPutFront = ""
            .OrderPutBack = ""
        End With
    End Sub

    ''' <summary>
    ''' 複製を作成する
    ''' </summary>
    ''' <returns>作成されたHtml生成の設定データ</returns>
    Public Function Copy() As COutputHtml
        ' The new object runs its own Clear in New, and then every field and table below
        ' overwrites those defaults.
        Dim outHtml As New COutputHtml

        With outHtml
            .Title = Title
            .ImageExt = ImageExt
            .ImageFront = ImageFront
            .ImageBack = ImageBack
            .FieldFirst = FieldFirst
            .FieldLast = FieldLast
            .FieldRowFirst = FieldRowFirst
            .FieldRowLast = FieldRowLast
            .FieldColFirst = FieldColFirst
            .FieldColLast = FieldColLast
            .OrderFirst = OrderFirst
            .OrderLast = OrderLast
            .OrderLineFirst = OrderLineFirst
            .OrderLineLast = OrderLineLast
            .OrderNoFront = OrderNoFront
            .OrderNoBack = OrderNoBack
            .OrderColorFront = OrderColorFront
            .OrderColorBack = OrderColorBack
            .OrderPutFront = OrderPutFront
            .OrderPutBack = OrderPutBack
            ' Tables pass through their comma-joined text, so the copy gets its own arrays and
            ' later property sets on one object leave the other untouched.
            .PuyoDataText = PuyoDataText
            .WallDataText = WallDataText
            .NumDataText = NumDataText
            .DirDataText = DirDataText
            .EndDataText = EndDataText
            .UseDataText = UseDataText
        End With

        Return outHtml
    End Function

    ''' <summary>
    ''' Htmlテキストを生成する
    ''' </summary>
    ''' <param name="simuData">ぷよシミュレートデータ</param>
    ''' <returns>生成されたHtmlテキスト</returns>
    Public Function MakeHtml(ByVal simuData As CSimuData) As String
        Dim zText As New StringBuilder

        ' The grid part. Its output follows the Field* wrappers, the piece and wall tables, and
        ' the next-column option.
        If UseField = True Then
            ' 図を生成する

            Dim field As CField = simuData.Field
            ' Both upcoming pairs are fetched once before the loop. Only rows 3, 4, 6 and 7 of the
            ' next column read them.
            Dim nextPuyo1 As CKumiPuyo = simuData.GetNextPuyo(1, False)
            Dim nextPuyo2 As CKumiPuyo = simuData.GetNextPuyo(2, False)

            Dim row, rows, col, cols As Integer
            rows = field.Rows
            cols = field.Cols

            zText.Append(FieldFirst)
            ' The extra row rows + 1 is the bottom wall. For example, 12 field rows and 6 columns
            ' yield 13 output rows of 8 wall-and-cell entries each, plus one next cell per row
            ' when enabled.
            For row = 1 To rows + 1
                zText.Append(FieldRowFirst)

                ' Player 2 gets the next column before the left wall. Player 1 gets it after the
                ' right wall, further down. Any other player number gets none.
                If UseFieldNext AndAlso (App.Config.Puyo.PlayerNo = 2) Then
                    zText.Append(FieldColFirst)
                    ' Each pair is drawn with Puyo2 above Puyo1: rows 3 and 4 for the first pair,
                    ' rows 6 and 7 for the second. Every other row gets piece slot 0.
                    Select Case row
                        Case 3
                            zText.Append(GetPuyoHtml(nextPuyo1.Puyo2))
                        Case 4
                            zText.Append(GetPuyoHtml(nextPuyo1.Puyo1))
                        Case 6
                            zText.Append(GetPuyoHtml(nextPuyo2.Puyo2))
                        Case 7
                            zText.Append(GetPuyoHtml(nextPuyo2.Puyo1))
                        Case Else
                            zText.Append(GetPuyoHtml(0))
                    End Select
                    zText.Append(FieldColLast)
                End If

                ' Column 0 is the left wall and cols + 1 the right wall, so the field columns 1 to
                ' cols sit between them.
                For col = 0 To cols + 1
                    zText.Append(FieldColFirst)

                    Select Case col
                        Case 0
                            Select Case row
                                ' The loop starts at row 1, so this case matches only the top row,
                                ' which gets the corner items.
                                Case Is <= 1
                                    zText.Append(GetWallHtml(WallLO))
                                ' The bottom wall row uses the bottom corner items at both sides.
                                Case Is >= rows + 1
                                    zText.Append(GetWallHtml(WallLB))
                                Case Else
                                    zText.Append(GetWallHtml(WallL))
                            End Select
                        Case cols + 1
                            Select Case row
                                Case Is <= 1
                                    zText.Append(GetWallHtml(WallRO))
                                Case Is >= rows + 1
                                    zText.Append(GetWallHtml(WallRB))
                                Case Else
                                    zText.Append(GetWallHtml(WallR))
                            End Select
                        Case Else
                            ' Inside the walls, the bottom row is WallB and every other row reads
                            ' the field's value at (col, row). GetPuyoHtml then maps that value to
                            ' an entry.
                            Select Case row
                                Case Is >= rows + 1
                                    zText.Append(GetWallHtml(WallB))
                                Case Else
                                    zText.Append(GetPuyoHtml(field(col, row)))
                            End Select
                    End Select

                    zText.Append(FieldColLast)
                Next

                If UseFieldNext AndAlso (App.Config.Puyo.PlayerNo = 1) Then
                    zText.Append(FieldColFirst)
                    Select Case row
                        Case 3
                            zText.Append(GetPuyoHtml(nextPuyo1.Puyo2))
                        Case 4
                            zText.Append(GetPuyoHtml(nextPuyo1.Puyo1))
                        Case 6
                            zText.Append(GetPuyoHtml(nextPuyo2.Puyo2))
                        Case 7
                            zText.Append(GetPuyoHtml(nextPuyo2.Puyo1))
                        Case Else
                            zText.Append(GetPuyoHtml(0))
                    End Select
                    zText.Append(FieldColLast)
                End If

                zText.Append(FieldRowLast)
            Next
            zText.Append(FieldLast)
        End If

        ' A real line break separates the two parts only when both are produced.
        If UseField AndAlso UseOrder Then
            zText.AppendLine()
        End If

        If UseOrder Then
            ' 譜を生成する

            Dim zOrder As COrder = simuData.Order
            Dim zNum As Integer = zOrder.Count()
            Dim zOrderData As COrderData
            Dim no As Integer
            Dim index As Integer

            zText.Append(OrderFirst)
            ' The list index is zero-based, while the displayed number starts at 1.
            For index = 0 To zNum - 1
                zOrderData = zOrder.Item(index)
                no = index + 1

                zText.Append(OrderLineFirst)
                zText.Append(OrderNoFront)
                If UseNoImage Then
                    Dim Val_i As Integer
                    Dim sNo As String
                    Dim s As String
                    ' Format "00" pads to at least two digits: 7 becomes "07", 15 stays "15" and
                    ' 100 becomes "100". Each digit then becomes its own image.
                    sNo = no.ToString("00")
                    For Each s In sNo
                        Val_i = Val(s)
                        zText.Append(GetNoHtml(Val_i))
                    Next
                Else
                    zText.Append(no.ToString("00"))
                End If
                zText.Append(OrderNoBack)
                zText.Append(OrderColorFront)
                ' Colors 1 to 5 show both pieces of the pair. Color 6 shows piece slot 6 alone.
                ' Any other value leaves the color column empty.
                Select Case zOrderData.Puyo1
                    Case 1 To 5
                        zText.Append(GetPuyoHtml(zOrderData.Puyo1))
                        zText.Append(GetPuyoHtml(zOrderData.Puyo2))
                    Case 6
                        zText.Append(GetPuyoHtml(6))
                End Select
                zText.Append(OrderColorBack)

                zText.Append(OrderPutFront)
                If UsePutImage Then
                    Select Case zOrderData.Puyo1
                        Case 1 To 5
                            ' A column of 1 to 6 is written as column plus direction. Any other
                            ' column instead writes the end flag, and only when that flag is 1 to
                            ' 3.
                            Select Case zOrderData.Col
                                Case 1 To 6
                                    zText.Append(GetNumHtml(zOrderData.Col))
                                    zText.Append(GetDirHtml(zOrderData.Direction))
                                Case Else
                                    Select Case zOrderData.EndFlag
                                        Case 1 To 3
                                            zText.Append(GetEndHtml(zOrderData.EndFlag))
                                    End Select
                            End Select
                        Case 6
                            Dim aCount() As Integer
                            Dim i As Integer
                            ' Indexes 1 to 6 are read, so the array needs at least seven entries.
                            ' Each count becomes one number entry, and a count outside 1 to 9,
                            ' including 0, shows slot 0.
                            aCount = zOrderData.JyamaCounts
                            For i = 1 To 6
                                zText.Append(GetNumHtml(aCount(i)))
                            Next
                        Case 8
                            Dim Val_i As Integer
                            Dim sWaitCount As String
                            Dim s As String
                            ' Each decimal digit becomes one number entry, for example a wait of
                            ' 25 gives slots 2 and 5.
                            sWaitCount = zOrderData.WaitCount.ToString()
                            For Each s In sWaitCount
                                Val_i = Val(s)
                                zText.Append(GetNumHtml(Val_i))
                            Next
                        Case 7
                            ' なにもしない
                    End Select
                Else
                    Select Case zOrderData.Puyo1
                        Case 1 To 5
                            Select Case zOrderData.Col
                                Case 1 To 6
                                    ' StrConv Wide turns the column into a full-width digit, for
                                    ' example 3 becomes "３".
                                    zText.Append(StrConv(zOrderData.Col.ToString(), VbStrConv.Wide))

                                    ' Direction 0 and any value outside 1 to 3 show the up arrow.
                                    ' This matches GetDirHtml's fallback to slot 0.
                                    Select Case zOrderData.Direction
                                        Case 1
                                            zText.Append("→")
                                        Case 2
                                            zText.Append("↓")
                                        Case 3
                                            zText.Append("←")
                                        Case Else
                                            zText.Append("↑")
                                    End Select
                                Case Else
                                    Select Case zOrderData.EndFlag
                                        Case 1 To 3
                                            ' UsePutImage is False in this branch, so GetEndHtml
                                            ' returns the end entry as text.
                                            zText.Append(GetEndHtml(zOrderData.EndFlag))
                                    End Select
                            End Select
                        Case 6
                            ' Color-6 moves show the order data's own count text in square
                            ' brackets. Wait moves show their count inside WAIT( ).
                            zText.Append(String.Format("[{0}]", zOrderData.JyamaCountsText))
                        Case 8
                            zText.Append(String.Format("WAIT({0})", zOrderData.WaitCount))
                        Case 7
                            ' なにもしない
                    End Select
                End If
                zText.Append(OrderPutBack)
                zText.Append(OrderLineLast)
            Next
            zText.Append(OrderLast)
        End If

        ' Ends any non-empty output with a real line break.
        If UseField OrElse UseOrder Then
            zText.AppendLine()
        End If

        ' Escape sequences inside template strings and table entries are converted only here, once
        ' the whole text has been assembled.
        Return GetHtml(zText.ToString())
    End Function

    ''' <summary>
    ''' ぷよに対応するHtmlを取得する
    ''' </summary>
    ''' <param name="puyo">ぷよの色番号</param>
    ''' <returns>取得されたHtml</returns>
    Private Function GetPuyoHtml(ByVal puyo As Integer) As String
        Dim text As String

        ' Values 1 to 10 index the table directly. Zero, negatives and anything above 10 fall back
        ' to slot 0, so an out-of-range field value shows the slot-0 entry.
        Select Case puyo
            Case 1 To 10
                text = mPuyoItems(puyo)
            Case Else
                text = mPuyoItems(0)
        End Select

        If UsePuyoImage Then
            Return GetImage(text)
        Else
            Return text
        End If
    End Function

    ''' <summary>
    ''' 壁に対応するHtmlを取得する
    ''' </summary>
    ''' <param name="text">対応するHtmlの文字列</param>
    ''' <returns>取得されたHtml</returns>
    Private Function GetWallHtml(ByVal text As String) As String
        ' Walls have no flag of their own and follow the piece image setting.
        If UsePuyoImage Then
            Return GetImage(text)
        Else
            Return text
        End If
    End Function

    ''' <summary>
    ''' 番号に対応するHtmlを取得する
    ''' </summary>
    ''' <param name="no">番号</param>
    ''' <returns>取得されたHtml</returns>
    Private Function GetNoHtml(ByVal no As Integer) As String
        Dim text As String

        ' Shares the digit table with GetNumHtml but follows UseNoImage, so move numbers and
        ' placement numbers can differ in style.
        Select Case no
            Case 1 To 9
                text = mNumItems(no)
            Case Else
                text = mNumItems(0)
        End Select

        If UseNoImage Then
            Return GetImage(text)
        Else
            Return text
        End If
    End Function

    ''' <summary>
    ''' 設置位置に対応するHtmlを取得する
    ''' </summary>
    ''' <param name="num">設置位置</param>
    ''' <returns>取得されたHtml</returns>
    Private Function GetNumHtml(ByVal num As Integer) As String
        Dim text As String

        ' Used for columns, counts and wait digits. A value of 10 or more is not split into digits
        ' here, so it shows slot 0.
        Select Case num
            Case 1 To 9
                text = mNumItems(num)
            Case Else
                text = mNumItems(0)
        End Select

        If UsePutImage Then
            Return GetImage(text)
        Else
            Return text
        End If
    End Function

    ''' <summary>
    ''' 設置方向に対応するHtmlを取得する
    ''' </summary>
    ''' <param name="dir">設置方向</param>
    ''' <returns>取得されたHtml</returns>
    Private Function GetDirHtml(ByVal dir As Integer) As String
        Dim text As String

        ' The tables hold up in slot 0, so direction 0 and any value outside 1 to 3 both resolve
        ' to it.
        Select Case dir
            Case 1 To 3
                text = mDirItems(dir)
            Case Else
                text = mDirItems(0)
        End Select

        If UsePutImage Then
            Return GetImage(text)
        Else
            Return text
        End If
    End Function

    ''' <summary>
    ''' 終了フラグに対応するHtmlを取得する
    ''' </summary>
    ''' <param name="endFlag">終了フラグ</param>
    ''' <returns>取得されたHtml</returns>
    Private Function GetEndHtml(ByVal endFlag As Integer) As String
        Dim text As String

        ' Slot 0 is only the fallback. MakeHtml checks for 1 to 3 before calling.
        Select Case endFlag
            Case 1 To 3
                text = mEndItems(endFlag)
            Case Else
                text = mEndItems(0)
        End Select

        If UsePutImage Then
            Return GetImage(text)
        Else
            Return text
        End If
    End Function

    ''' <summary>
    ''' 画像HTMLを生成する
    ''' </summary>
    ''' <param name="text">設置したい画像の名称</param>
    ''' <returns>生成されたHTML文字列</returns>
    Private Function GetImage(ByVal text As String) As String
        ' An empty entry produces no tag at all, so blank table slots leave a gap instead of a
        ' broken image.
        If text.Length = 0 Then
            Return ""
        Else
            ' Placeholder 1 comes first: with the common defaults, entry "r" becomes <img
            ' src="r.png" />.
            Return String.Format("{1}{0}{2}{3}", text, ImageFront, ImageExt, ImageBack)
        End If
    End Function

    ''' <summary>
    ''' Html文字列を生成する
    ''' </summary>
    ''' <param name="text">文字列</param>
    ''' <returns>生成されたHtml文字列</returns>
    Private Function GetHtml(ByVal text As String) As String
        ' VB literals have no escapes, so "\t", "\r" and "\n" are two-character sequences typed
        ' into templates and entries. Here they become tab, CR and LF, and "\r\n" becomes a CRLF
        ' pair.
        Return text.Replace("\t", vbTab).Replace("\r", vbCr).Replace("\n", vbLf)
    End Function

    ''' <summary>
    ''' 初期値(テキスト)
    ''' </summary>
    Public Shared Function DefaultOutputHtmlText() As COutputHtml
        Dim obj As New COutputHtml

        With obj
            ' The common defaults go first. Only the entries that differ for plain text are
            ' overridden afterwards.
            .SetDefaultCommon()

            .Title = "テキスト"

            ' Turns on grid, next column and move list. Every image flag stays off.
            .UseDataText = "True,True,True,False,False,False"

            .PuyoDataText = "　,□,○,△,☆,◇,×,壁,鉄,固,　"
            .WallDataText = "　,　,┃,┃,┗,┛,━"
            ' Slot 0 is left empty. The other three are shown as plain words when a move ends with
            ' flag 1, 2 or 3.
            .EndDataText = ",Win,Lose,End"

            .FieldFirst = ""
            .FieldLast = ""
            .FieldRowFirst = ""
            ' Only row and line ends carry breaks, written as "\r\n" and converted by GetHtml, and
            ' the HTML table wrappers are blanked.
            .FieldRowLast = "\r\n"
            .FieldColFirst = ""
            .FieldColLast = ""

            ' The move list gets a plain heading line instead of a table header.
            .OrderFirst = "[ぷよ譜]\r\n"
            .OrderLast = ""
            .OrderLineFirst = ""
            .OrderLineLast = "\r\n"
            .OrderNoFront = ""
            .OrderNoBack = "："
            .OrderColorFront = ""
            .OrderColorBack = ""
            .OrderPutFront = ""
            .OrderPutBack = ""
        End With

        Return obj
    End Function

    ''' <summary>
    ''' 初期値(画像なし)
    ''' </summary>
    Public Shared Function DefaultOutputHtmlNoImage() As COutputHtml
        Dim obj As New COutputHtml

        With obj
            ' Keeps the common HTML table wrappers and changes only the title, flags and the text
            ' tables.
            .SetDefaultCommon()

            .Title = "画像なしHTML"

            .UseDataText = "True,True,True,False,False,False"

            .PuyoDataText = "　,□,○,△,☆,◇,×,壁,鉄,固,　"
            .WallDataText = "　,　,┃,┃,┗,┛,━"
            .EndDataText = ",Win,Lose,End"
        End With

        Return obj
    End Function

    ''' <summary>
    ''' 初期値(画像あり)
    ''' </summary>
    Public Shared Function DefaultOutputHtmlImage() As COutputHtml
        Dim obj As New COutputHtml

        With obj
            ' Keeps the common image wrapper and digit, direction and end names. Every Use flag is
            ' on, so those names become image files.
            .SetDefaultCommon()

            .Title = "画像ありHTML"

            .UseDataText = "True,True,True,True,True,True"

            ' Each entry is an image base name, for example slot 1 "r" renders as r.png through
            ' GetImage.
            .PuyoDataText = "s,r,g,b,y,p,o,w,t,k,e"
            ' The first two wall slots share one name, and the other five share another.
            .WallDataText = "s,s,w,w,w,w,w"
        End With

        Return obj
    End Function

    ''' <summary>
    ''' 初期値(共通)
    ''' </summary>
    Private Sub SetDefaultCommon()
        ' Called on the instance just created by each Default function, before that function's own
        ' overrides.
        With Me
            .Title = "無題"

            ' Every flag starts off, and each preset sets its own flag list afterwards.
            .UseDataText = "False,False,False,False,False,False"

            .PuyoDataText = "　,□,○,△,☆,◇,×,壁,鉄,固,　"
            .WallDataText = "　,　,┃,┃,┗,┛,━"
            ' These names serve only as image base names. Entry "n3" renders as n3.png once the
            ' matching image flag is on.
            .NumDataText = "n0,n1,n2,n3,n4,n5,n6,n7,n8,n9"
            .DirDataText = "au,ar,ad,al"
            .EndDataText = ",ew,el,ee"

            .ImageExt = ".png"
            ' ImageFront ends with a quote and ImageBack starts with one, so name and extension
            ' land inside the src attribute.
            .ImageFront = "<img src="""
            .ImageBack = """ />"

            ' "\r\n" is stored as typed and becomes a real line break only in GetHtml.
            .FieldFirst = "<table border=""0""><tr><td>\r\n"
            .FieldLast = "</td></tr></table>\r\n"
            .FieldRowFirst = ""
            .FieldRowLast = "<br />\r\n"
            .FieldColFirst = ""
            .FieldColLast = ""

            ' Three header columns match the three cells each move line writes: number, color and
            ' placement.
            .OrderFirst = "<table border=""1"">\r\n<tr><th colspan=""3"">ぷよ譜</th></tr>\r\n"
            .OrderLast = "</table>\r\n"
            .OrderLineFirst = "<tr>"
            .OrderLineLast = "</tr>\r\n"
            .OrderNoFront = "<td>"
            .OrderNoBack = "</td>"
            .OrderColorFront = "<td>"
            .OrderColorBack = "</td>"
            .OrderPutFront = "<td>"
            .OrderPutBack = "</td>"
        End With
    End Sub

    ''' <summary>
    ''' ファイルに保存された内容を読み込む
    ''' </summary>
    ''' <param name="filePath">ファイルパス</param>
    Public Sub LoadFile(ByVal filePath As String)
        ' Reading starts outside the target section. Keys found before its header are ignored.
        Dim isTargetSection As Boolean = False
        Dim Text As String

        ' Only the text reader below is shown here. It reads line by line until Peek reports no
        ' more characters.
        Text = CFileText.OpenTextFile(filePath)

        Using sr As New StringReader(Text)
            Dim line As String
            Dim result() As String
            Dim value As String
            Dim key As String

            While sr.Peek() >= 0
                ' Only leading whitespace is trimmed. A header or key with trailing spaces before
                ' its end or "=" will not match.
                line = sr.ReadLine().TrimStart()
                ' Any line starting with "[" is a header. A header other than the exact
                ' SECTION_NAME stops key reading until the section appears again.
                If (line.Length > 0) AndAlso (line.Substring(0, 1) = "[") Then
                    If line = SECTION_NAME Then
                        isTargetSection = True
                    Else
                        isTargetSection = False
                    End If
                Else
                    If isTargetSection = True Then
                        ' The limit of 2 keeps later "=" in the value: "画像の前=<img src=\"" gives
                        ' the key 画像の前 and the value <img src=". Lines without "=" are skipped.
                        result = Split(line, "=", 2)
                        If result.Length >= 2 Then
                            value = result(1)
                            key = result(0)
                            ' Keys are matched exactly. Unknown keys are ignored, and absent keys
                            ' keep their current values because nothing is cleared first. A key
                            ' that repeats ends with its last value.
                            If key = NAME_TITLE Then
                                Title = value

                            ElseIf key = NAME_PUYO Then
                                PuyoDataText = value
                            ElseIf key = NAME_WALL Then
                                WallDataText = value
                            ElseIf key = NAME_NUMBER Then
                                NumDataText = value
                            ElseIf key = NAME_DIRECTION Then
                                DirDataText = value
                            ElseIf key = NAME_ENDFLAG Then
                                EndDataText = value

                            ElseIf key = NAME_IMAGE_EXT Then
                                ImageExt = value
                            ElseIf key = NAME_IMAGE_FRONT Then
                                ImageFront = value
                            ElseIf key = NAME_IMAGE_BACK Then
                                ImageBack = value

                            ElseIf key = NAME_FIELD_FIRST Then
                                FieldFirst = value
                            ElseIf key = NAME_FIELD_LAST Then
                                FieldLast = value
                            ElseIf key = NAME_FIELD_ROW_FIRST Then
                                FieldRowFirst = value
                            ElseIf key = NAME_FIELD_ROW_LAST Then
                                FieldRowLast = value
                            ElseIf key = NAME_FIELD_COL_FIRST Then
                                FieldColFirst = value
                            ElseIf key = NAME_FIELD_COL_LAST Then
                                FieldColLast = value

                            ElseIf key = NAME_ORDER_FIRST Then
                                OrderFirst = value
                            ElseIf key = NAME_ORDER_LAST Then
                                OrderLast = value
                            ElseIf key = NAME_ORDER_LINE_FIRST Then
                                OrderLineFirst = value
                            ElseIf key = NAME_ORDER_LINE_LAST Then
                                OrderLineLast = value
                            ElseIf key = NAME_ORDER_NO_FRONT Then
                                OrderNoFront = value
                            ElseIf key = NAME_ORDER_NO_BACK Then
                                OrderNoBack = value
                            ElseIf key = NAME_ORDER_COLOR_FRONT Then
                                OrderColorFront = value
                            ElseIf key = NAME_ORDER_COLOR_BACK Then
                                OrderColorBack = value
                            ElseIf key = NAME_ORDER_PUT_FRONT Then
                                OrderPutFront = value
                            ElseIf key = NAME_ORDER_PUT_BACK Then
                                OrderPutBack = value
                            ElseIf key = NAME_USE Then
                                ' The flag list goes through UseDataText, so any first letter
                                ' other than 1, - or t reads as off.
                                UseDataText = value
                            End If
                        End If
                    End If
                End If
            End While
        End Using
    End Sub

    ''' <summary>
    ''' ファイルに内容を保存する
    ''' </summary>
    ''' <param name="filePath">ファイルパス</param>
    Public Sub SaveFile(ByVal filePath As String)
        Const FORMAT_CONFIG As String = "{0}={1}"

        ' Append is False, so an existing file is overwritten rather than extended. The text is
        ' written as UTF-8.
        Using sw As New StreamWriter(filePath, False, System.Text.Encoding.UTF8)
            ' The header comes first, so LoadFile treats every following key as part of this
            ' section.
            sw.WriteLine(SECTION_NAME)
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_TITLE, Title))

            ' Tables are written in their comma-joined form, the same strings the DataText setters
            ' split back apart on load.
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_PUYO, PuyoDataText))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_WALL, WallDataText))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_NUMBER, NumDataText))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_DIRECTION, DirDataText))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_ENDFLAG, EndDataText))

            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_IMAGE_EXT, ImageExt))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_IMAGE_FRONT, ImageFront))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_IMAGE_BACK, ImageBack))

            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_FIELD_FIRST, FieldFirst))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_FIELD_LAST, FieldLast))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_FIELD_ROW_FIRST, FieldRowFirst))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_FIELD_ROW_LAST, FieldRowLast))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_FIELD_COL_FIRST, FieldColFirst))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_FIELD_COL_LAST, FieldColLast))

            ' Template values keep their "\r\n" escapes as typed, so each value stays on one line
            ' and LoadFile reads it back unchanged.
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_ORDER_FIRST, OrderFirst))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_ORDER_LAST, OrderLast))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_ORDER_LINE_FIRST, OrderLineFirst))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_ORDER_LINE_LAST, OrderLineLast))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_ORDER_NO_FRONT, OrderNoFront))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_ORDER_NO_BACK, OrderNoBack))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_ORDER_COLOR_FRONT, OrderColorFront))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_ORDER_COLOR_BACK, OrderColorBack))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_ORDER_PUT_FRONT, OrderPutFront))
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_ORDER_PUT_BACK, OrderPutBack))

            ' The flags are written last, as "True"/"False" words that the UseDataText setter
            ' reads by first letter.
            sw.WriteLine(String.Format(FORMAT_CONFIG, NAME_USE, UseDataText))
        End Using
    End Sub

End Class
