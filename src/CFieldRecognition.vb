' Turns an image of a puyo field into a PuyoSet.CField by sampling colors at grid positions and
' sorting them into kinds. CreateField first stretches every channel between the image's darkest
' and brightest pixels. It then builds an 8×14 grid of CColorInfo cells (6×12 playing cells plus a
' ring around them), each filled from up to 100 pixels, and tests the 72 inner cells to choose
' between two field styles. Both paths group cells with CColorInfoGroup and map each group to a
' number: 0 for empty, 1 to 5 for the hue colors (red, green, blue, yellow, purple), and 6 to 9
' for the non-hue kinds. The class keeps no fields, and many helpers remove items from the lists
' they receive, so the order of calls decides which group each cell ends up in.
Option Strict On

''' <summary>
''' Has no instance fields, so one instance can serve any number of CreateField calls; only the
''' constants below are shared by the methods.
''' </summary>
Public Class CFieldRecognition

    ''' <summary>
    ''' フィールドの種類
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum EFieldType

        ''' <summary>
        ''' device 8.2.3.14
        ''' </summary>
        ''' <remarks></remarks>
        [Default]

        ''' <summary>
        ''' ぷよシュミレータ Ver.2.6.3
        ''' </summary>
        ''' <remarks></remarks>
        PuyoSimu
    End Enum

    ''' <summary>
    ''' 色情報のグループを収集するタイプ 
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum EPopGroupType

        ''' <summary>
        ''' 背景色
        ''' </summary>
        ''' <remarks></remarks>
        Background

        ''' <summary>
        ''' じゃまぷよ(透明)
        ''' </summary>
        ''' <remarks></remarks>
        JyamaPuyo = 6

        ''' <summary>
        ''' カタぷよ
        ''' </summary>
        ''' <remarks></remarks>
        KataPuyo = 9
    End Enum

    ''' <summary>
    ''' ぷよの色をどちら側の色相を優先するかのモード
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum EPuyoColorMode

        ''' <summary>
        ''' なし(対象外の色)
        ''' </summary>
        ''' <remarks></remarks>
        None

        ''' <summary>
        ''' 左優先
        ''' </summary>
        ''' <remarks></remarks>
        Left

        ''' <summary>
        ''' 右優先
        ''' </summary>
        ''' <remarks></remarks>
        Right

        ''' <summary>
        ''' 中間優先
        ''' </summary>
        ''' <remarks></remarks>
        Center
    End Enum

    ''' <summary>
    ''' フィールドの列数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const FIELD_COLS As Integer = 6

    ''' <summary>
    ''' フィールドの行数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const FIELD_ROWS As Integer = 12

    ''' <summary>
    ''' 赤色の色相MAX
    ''' </summary>
    ''' <remarks></remarks>
    Private Const R_MAX As Integer = 15

    ''' <summary>
    ''' じゃま(黄)色の色相MIN
    ''' </summary>
    ''' <remarks></remarks>
    Private Const Y_MIN As Integer = 35

    ''' <summary>
    ''' じゃま(黄)色の色相MAX
    ''' </summary>
    ''' <remarks></remarks>
    Private Const Y_MAX As Integer = 75

    ''' <summary>
    ''' 緑色の色相MIN
    ''' </summary>
    ''' <remarks></remarks>
    Private Const G_MIN As Integer = 85

    ''' <summary>
    ''' 緑色の色相MAX
    ''' </summary>
    ''' <remarks></remarks>
    Private Const G_MAX As Integer = 150

    ''' <summary>
    ''' 青色の色相MIN
    ''' </summary>
    ''' <remarks></remarks>
    Private Const B_MIN As Integer = 185

    ''' <summary>
    ''' 青色の色相MAX
    ''' </summary>
    ''' <remarks></remarks>
    Private Const B_MAX As Integer = 230

    ''' <summary>
    ''' 紫色の色相MIN
    ''' </summary>
    ''' <remarks></remarks>
    Private Const P_MIN As Integer = 255

    ''' <summary>
    ''' 紫色の色相MAX
    ''' </summary>
    ''' <remarks></remarks>
    Private Const P_MAX As Integer = 290

    ''' <summary>
    ''' 赤色の色相MIN
    ''' </summary>
    ''' <remarks></remarks>
    Private Const R_MIN As Integer = 330

    ''' <summary>
    ''' フィールドを生成する
    ''' </summary>
    ''' <param name="bmp">対象のビットマップ</param>
    ''' <returns>生成したフィールド</returns>
    ''' <remarks></remarks>
    Public Function CreateField(ByVal bmp As Bitmap) As PuyoSet.CField
        ' Wraps the bitmap in a CColorData and passes it to the overload below, which does all the
        ' work.
        Return CreateField(New CColorData(bmp))
    End Function

    ''' <summary>
    ''' フィールドを生成する
    ''' </summary>
    ''' <param name="colorData">対象の色情報</param>
    ''' <returns>生成したフィールド</returns>
    ''' <remarks></remarks>
    Public Function CreateField(ByVal colorData As CColorData) As PuyoSet.CField

        ' ConvFitSub returns a new CColorData, so the caller's color data is left unchanged and
        ' only the stretched copy is sampled from here on.
        colorData = ConvFitWK(colorData)

        'フィールドからぷよの配置位置を特定して色情報を取得
        Dim ciData As CColorInfoData = GetFieldColorInfoData(colorData, FIELD_COLS, FIELD_ROWS)

        'フィールドの内側色情報を取得
        Dim ciList As List(Of CColorInfo) = GetFieldInsideColorInfoList(ciData)

        'フィールドの種類ごとに固有の処理を実施してフィールドを生成
        Select Case CheckFieldType(ciList)
            ' If even one inner cell passes the white test in CheckFieldType, the whole image
            ' takes the simulator path; otherwise the default path runs. Either path consumes
            ' ciList while grouping it.
            Case EFieldType.PuyoSimu
                Return CreatePuyoSimuField(ciData, ciList)
            Case Else
                Return CreateDefaultField(ciData, ciList)
        End Select
    End Function

#Region "適正色の調整"

    ''' <summary>
    ''' 適正色への調整
    ''' </summary>
    ''' <param name="source"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ConvFitWK(ByVal source As CColorData) As CColorData
        ' Finds the darkest and the brightest pixel by R+G+B sum and passes their channel values
        ' to ConvFitSub as stretch bounds. The bounds come from those two whole pixels, not from
        ' separate per-channel minima and maxima.
        Dim width As Integer = source.Width
        Dim height As Integer = source.Height
        ' 765 is 3×255, the largest possible sum, so the first pixel always sets the minimum. Both
        ' tests are strict, so on ties the first pixel met in row-major order is kept.
        Dim minSum As Integer = 765
        Dim minR As Byte = P_MIN
        Dim minG As Byte = P_MIN
        Dim minB As Byte = P_MIN
        Dim maxSum As Integer = 0
        Dim maxR As Byte = 0
        Dim maxG As Byte = 0
        Dim maxB As Byte = 0

        For y As Integer = 0 To height - 1
            For x As Integer = 0 To width - 1
                Dim color As Color = source(x, y)
                Dim sum As Integer = CInt(color.R) + CInt(color.G) + CInt(color.B)
                If sum < minSum Then
                    minSum = sum
                    minR = color.R
                    minG = color.G
                    minB = color.B
                End If
                If sum > maxSum Then
                    maxSum = sum
                    maxR = color.R
                    maxG = color.G
                    maxB = color.B
                End If
            Next x
        Next y
        Return ConvFitSub(source, minR, minG, minB, maxR, maxG, maxB)
    End Function

    ''' <summary>
    ''' Maps each channel on its own. Values at or below the dark bound become 0, values at or above
    ''' the bright bound become P_MIN (255), and values in between scale linearly. The scaling case
    ''' needs r0 &lt; value &lt; rF, so the division never gets a zero or negative span; when rF ≤
    ''' r0, every value falls into one of the two clamp cases.
    ''' </summary>
    Private Function ConvFitSub(ByVal source As CColorData, _
            ByVal r0 As Byte, ByVal g0 As Byte, ByVal b0 As Byte, _
            ByVal rF As Byte, ByVal gF As Byte, ByVal bF As Byte) As CColorData
        Dim width As Integer = source.Width
        Dim height As Integer = source.Height
        ' The output has the same size as the input and is written pixel by pixel; the source is
        ' only read.
        Dim ret As New CColorData(width, height)
        Dim r As Byte = r0
        Dim g As Byte = g0
        Dim b As Byte = b0
        For y As Integer = 0 To height - 1
            For x As Integer = 0 To width - 1
                Dim color As Color = source(x, y)
                Select Case color.R
                    Case Is <= r0
                        r = 0
                    Case Is >= rF
                        r = P_MIN
                    Case Else
                        ' Worked example: with r0 20 and rF 220, an R of 120 gives 100/200×255 =
                        ' 127.5, which CByte rounds to the even value 128.
                        r = CByte((CInt(color.R) - CInt(r0)) / (rF - r0) * 255)
                End Select
                Select Case color.G
                    Case Is <= g0
                        g = 0
                    Case Is >= gF
                        g = P_MIN
                    Case Else
                        g = CByte((CInt(color.G) - CInt(g0)) / (gF - g0) * 255)
                End Select
                Select Case color.B
                    Case Is <= b0
                        b = 0
                    Case Is >= bF
                        b = P_MIN
                    Case Else
                        b = CByte((CInt(color.B) - CInt(b0)) / (bF - b0) * 255)
                End Select
                ' FromArgb with three arguments gives a fully opaque color.
                ret(x, y) = Color.FromArgb(r, g, b)
            Next x
        Next y
        Return ret
    End Function

#End Region

#Region "共通処理"

    ''' <summary>
    ''' フィールドからぷよの配置位置を特定して色情報を取得
    ''' </summary>
    ''' <param name="colorData">色情報</param>
    ''' <param name="cols">列数</param>
    ''' <param name="rows">行数</param>
    ''' <returns>色情報データ</returns>
    ''' <remarks>取得した色情報データは配置位置を各列１行追加した内容(全体で+2列+2行)</remarks>
    Private Function GetFieldColorInfoData( _
                    ByVal colorData As CColorData, _
                    ByVal cols As Integer, _
                    ByVal rows As Integer) As CColorInfoData

        '対象となるぷよの配置位置の色情報も含めた使用できる色情報を調査
        Dim usePuyoData(,) As Boolean = GetUseCellData(GetUsePuyoCellData)

        '配置位置を各列１行追加した色情報データを作成
        Dim ciData As New CColorInfoData(cols + 2, rows + 2)

        '配置間隔を算出
        Dim intervalCols As Integer = colorData.Width \ ciData.Width
        ' Integer division spreads the 8×14 grid evenly. For a 400×700 image, the steps are 50
        ' pixels both ways, so cell (c, r) is anchored at (50c, 50r), and column 0 and row 0 sit
        ' on the image's left and top edges.
        Dim intervalRows As Integer = colorData.Height \ ciData.Height

        '上記で算出した配置位置から色情報を取得
        For r As Integer = 0 To rows + 1
            For c As Integer = 0 To cols + 1
                ' Grid row 0 lies above the playing rows, columns 0 and cols+1 are the side walls,
                ' and row rows+1 is the floor. The inside, outside and wall helpers below read the
                ' grid this way.
                Dim center As New Point(intervalCols * c, intervalRows * r)
                ' The same mask is applied at every anchor, so each cell gets the same pattern of
                ' sample offsets.
                Dim ci As CColorInfo = GetUseColorInfo(colorData, center, usePuyoData)
                ciData(c, r) = ci
            Next c
        Next r

        Return ciData
    End Function

    ''' <summary>
    ''' 使用するセルのデータを返す
    ''' </summary>
    ''' <param name="useList">データのリストデータ</param>
    ''' <returns>使用するセルのデータ配列</returns>
    ''' <remarks></remarks>
    Private Function GetUseCellData(ByVal useList As List(Of String)) As Boolean(,)

        '使用するセルの行数
        Dim rows As Integer = useList.Count

        ' An empty mask list yields a 2×2 all-False array, and GetUseColorInfo would then add no
        ' samples to any cell.
        If rows >= 1 Then
            '使用するセルの列数
            Dim cols As Integer = useList(0).Length

            '使用するセルからデータ配列を作成
            Dim ret(cols - 1, rows - 1) As Boolean
            For row As Integer = 0 To rows - 1
                Dim useRowData As String = useList(row)

                ' Rows shorter than the first one leave their missing columns False; characters
                ' past the first row's length are ignored.
                Dim minLen As Integer = Math.Min(cols, useRowData.Length) - 1

                For col As Integer = 0 To minLen
                    ' Only the character "1" enables an offset; any other character leaves it
                    ' unused.
                    Select Case useRowData.Substring(col, 1)
                        Case "1"
                            ret(col, row) = True
                        Case Else
                            ret(col, row) = False
                    End Select
                Next col
            Next row
            Return ret
        Else
            Return New Boolean(1, 1) {}
        End If
    End Function

    ''' <summary>
    ''' 対象となるぷよの配置位置の色情報も含めた使用できる色情報リストを返す
    ''' </summary>
    ''' <returns>1:使用できる/0:使用しない</returns>
    ''' <remarks></remarks>
    Private Function GetUsePuyoCellData() As List(Of String)
        ' A 16×16 mask of pixel offsets from a cell's anchor, one string per row. Rows 4 to 10
        ' enable columns 3 to 12. Rows 11 to 14 narrow from the left with 9, 8, 7 and 6 ones. That
        ' gives 100 sampled pixels, with a zero border all round.
        Dim ret As New List(Of String)
        With ret
            .Add("0000000000000000")
            .Add("0000000000000000")
            .Add("0000000000000000")
            .Add("0000000000000000")
            .Add("0001111111111000")
            .Add("0001111111111000")
            .Add("0001111111111000")
            .Add("0001111111111000")
            .Add("0001111111111000")
            .Add("0001111111111000")
            .Add("0001111111111000")
            .Add("0000111111111000")
            .Add("0000011111111000")
            .Add("0000001111111000")
            .Add("0000000111111000")
            .Add("0000000000000000")
        End With
        Return ret
    End Function

    ''' <summary>
    ''' ぷよの配置位置を中心とした使用できる色情報を返す
    ''' </summary>
    ''' <param name="cd">色情報</param>
    ''' <param name="point">ぷよの配置位置</param>
    ''' <param name="useData">使用できる相対座標</param>
    ''' <returns>色情報</returns>
    ''' <remarks></remarks>
    Private Function GetUseColorInfo( _
                        ByVal cd As CColorData, _
                        ByVal point As Point, _
                        ByVal useData(,) As Boolean) As CColorInfo

        ' Offsets are added to the anchor, so the samples lie right of and below it rather than
        ' around it. Each coordinate is clamped into the image, so cells at the right or bottom
        ' edge repeat edge pixels instead of reading out of range.
        Dim centerX As Integer = point.X
        Dim centerY As Integer = point.Y
        Dim cols As Integer = useData.GetLength(0)
        Dim rows As Integer = useData.GetLength(1)
        Dim ret As New CColorInfo

            For r As Integer = 0 To rows - 1
                For c As Integer = 0 To cols - 1
                    ' Only offsets the mask enables are added, so with the standard mask each
                    ' CColorInfo receives exactly 100 colors, duplicates included where clamping
                    ' applies.
                    If useData(c, r) = True Then
                        Dim x As Integer = Math.Max(0, Math.Min(cd.Width - 1, centerX + c))
                        Dim y As Integer = Math.Max(0, Math.Min(cd.Height - 1, centerY + r))
                        ret.Add(cd(x, y))
                    End If
                Next c
            Next r
            Return ret
    End Function

    ''' <summary>
    ''' フィールドの内側色情報リストを返す
    ''' </summary>
    ''' <param name="ciData"></param>
    ''' <returns>内側色情報リスト</returns>
    ''' <remarks></remarks>
    Private Shared Function GetFieldInsideColorInfoList(ByVal ciData As CColorInfoData) As List(Of CColorInfo)
        ' Returns the 6×12 inner cells in row-major order from the top-left: 72 entries. The type
        ' detection and both field builders read them in this order.
        Dim cols As Integer = ciData.Width - 2
        Dim rows As Integer = ciData.Height - 2
        Dim ret As New List(Of CColorInfo)
        For row As Integer = 1 To rows
            For col As Integer = 1 To cols
                Dim ci As CColorInfo = ciData(col, row)
                ret.Add(ci)
            Next col
        Next row
        Return ret
    End Function

    ''' <summary>
    ''' フィールドの外側色情報リストを返す
    ''' </summary>
    ''' <param name="ciData"></param>
    ''' <returns>外側色情報リスト</returns>
    ''' <remarks></remarks>
    Private Shared Function GetFieldOutsideColorInfoList(ByVal ciData As CColorInfoData) As List(Of CColorInfo)
        ' Returns only the 6 cells of grid row 0 above the inner columns; the corners belong to
        ' neither this list nor the inner list.
        Dim cols As Integer = ciData.Width - 2
        Dim ret As New List(Of CColorInfo)
        Dim row As Integer = 0
        For col As Integer = 1 To cols
            Dim ci As CColorInfo = ciData(col, row)
            ret.Add(ci)
        Next col
        Return ret
    End Function

    ''' <summary>
    ''' フィールドの外枠(壁)色情報リストを返す
    ''' </summary>
    ''' <param name="ciData"></param>
    ''' <returns>外枠色情報リスト</returns>
    ''' <remarks></remarks>
    Private Shared Function GetFieldWallColorInfoList(ByVal ciData As CColorInfoData) As List(Of CColorInfo)
        ' Returns 12 left/right wall pairs, then the 8 floor cells including both corners: 32
        ' cells.
        Dim cols As Integer = ciData.Width - 2
        Dim rows As Integer = ciData.Height - 2
        Dim ret As New List(Of CColorInfo)
        For row As Integer = 1 To rows
            Dim ciL As CColorInfo = ciData(0, row)
            ret.Add(ciL)
            Dim ciR As CColorInfo = ciData(cols + 1, row)
            ret.Add(ciR)
        Next row
        For col As Integer = 0 To cols + 1
            Dim ciB As CColorInfo = ciData(col, rows + 1)
            ret.Add(ciB)
        Next col
        Return ret
    End Function

    ''' <summary>
    ''' 色情報のグループリストを返す
    ''' </summary>
    ''' <param name="ciList">色情報リスト</param>
    ''' <returns>色情報のグループリスト</returns>
    ''' <remarks></remarks>
    Private Shared Function GetColorInfoGroupList(ByVal ciList As List(Of CColorInfo)) As List(Of CColorInfoGroup)

        ' Groups greedily. The first remaining cell seeds a group, then the list is scanned from
        ' the start after every addition, taking the first cell that group.Check accepts, until a
        ' full pass finds none. Results therefore depend on Check and on the seed order. The list
        ' passed in is emptied, so callers cannot reuse it afterwards.
        Dim groupList As List(Of CColorInfoGroup) = New List(Of CColorInfoGroup)

        With ciList
            While .Count > 0

                '1つめの色情報を新しいグループに収集
                Dim group As New CColorInfoGroup
                group.Add(.Item(0))
                .RemoveAt(0)

                '色情報リストに残っている色情報から同じグループに入る色情報を収集する
                Dim ciConnect As CColorInfo = Nothing
                Do
                    ciConnect = Nothing
                    Dim ciCount As Integer = .Count

                    ' Exit For right after RemoveAt keeps the loop from indexing past the
                    ' shortened list; the surrounding Do restarts the scan.
                    For idx As Integer = 0 To ciCount - 1
                        Dim ci As CColorInfo = .Item(idx)
                        If group.Check(ci) = True Then
                            ciConnect = ci
                            .RemoveAt(idx)
                            Exit For
                        End If
                    Next idx

                    '収集する色情報が見つかればグループに追加
                    If ciConnect IsNot Nothing Then
                        group.Add(ciConnect)
                    End If

                    'グループに入る色情報が見つからなくなるまで繰り返し
                Loop While ciConnect IsNot Nothing

                '収集完了したグループをリストに追加
                groupList.Add(group)
            End While

        End With
        Return groupList
    End Function

    ''' <summary>
    ''' フィールドの外壁の色情報グループを返す
    ''' </summary>
    ''' <param name="ciData">色情報データ</param>
    ''' <returns>色情報グループ</returns>
    ''' <remarks>外枠が複数のグループだった場合は、nullを返す</remarks>
    Private Function GetFieldWallColorInfoGroup(ByVal ciData As CColorInfoData) As CColorInfoGroup

        Dim ciList As List(Of CColorInfo) = GetFieldWallColorInfoList(ciData)   '外枠の色情報を取得
        Dim groupList As List(Of CColorInfoGroup) = GetColorInfoGroupList(ciList)   '外枠の色情報をグループ分け

        ' Returns Nothing when the 32 wall cells split into more than one group.
        ' CreatePuyoSimuField then marks no cell as wall.
        If groupList.Count = 1 Then
            '外枠の色情報グループが1つならそのグループを返す
            Return groupList(0)
        Else
            '複数にグループ化された場合はnullを返す
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' ぷよ色の色相最小値を返す
    ''' </summary>
    ''' <param name="puyoColorNo">ぷよ色No</param>
    ''' <returns>色相最小値</returns>
    ''' <remarks></remarks>
    Private Function GetHueMin(ByVal puyoColorNo As Integer) As Double
        ' Numbers follow GetPuyoColorNo: 1 red, 2 green, 3 blue, 4 yellow, 5 purple. Red's minimum
        ' is 330 because its range wraps through 0. Any other number gives 0.0.
        Select Case puyoColorNo
            Case 1
                Return CDbl(R_MIN)
            Case 2
                Return CDbl(G_MIN)
            Case 3
                Return CDbl(B_MIN)
            Case 4
                Return CDbl(Y_MIN)
            Case 5
                Return CDbl(P_MIN)
            Case Else
                Return 0.0
        End Select
    End Function

    ''' <summary>
    ''' ぷよ色の色相最大値を返す
    ''' </summary>
    ''' <param name="puyoColorNo">ぷよ色No</param>
    ''' <returns>色相最大値</returns>
    ''' <remarks></remarks>
    Private Function GetHueMax(ByVal puyoColorNo As Integer) As Double
        ' Returns the upper edge of the same ranges; red's is 15, past the wrap. Any other number
        ' gives 0.0.
        Select Case puyoColorNo
            Case 1
                Return CDbl(R_MAX)
            Case 2
                Return CDbl(G_MAX)
            Case 3
                Return CDbl(B_MAX)
            Case 4
                Return CDbl(Y_MAX)
            Case 5
                Return CDbl(P_MAX)
            Case Else
                Return 0.0
        End Select
    End Function

#End Region

#Region "ぷよ色No取得関連処理"

    ''' <summary>
    ''' 色相からぷよの色Noを返す
    ''' </summary>
    ''' <param name="hue">色相(0～359)</param>
    ''' <param name="puyoColorMode">色相範囲外の場合の判定優先モード</param>
    ''' <returns>ぷよ色No / 0:範囲外の色</returns>
    ''' <remarks></remarks>
    Private Function GetPuyoColorNo(ByVal hue As Double, ByVal puyoColorMode As EPuyoColorMode) As Integer

        '指定色相を補正
        hue = (hue + 360.0) Mod 360.0

        '通常色範囲
        Select Case hue
            ' The hue was first folded into 0–360 by adding 360 and taking Mod, so -10 becomes
            ' 350. Select Case stops at the first match, so an edge value belongs to the first
            ' range listed: 15 is red, and 35 and 75 are yellow. The gaps 15–35, 75–85, 150–185,
            ' 230–255 and 290–330 fall through to the mode handling below.
            Case Is <= R_MAX
                Return 1
            Case Y_MIN To Y_MAX
                Return 4
            Case G_MIN To G_MAX
                Return 2
            Case B_MIN To B_MAX
                Return 3
            Case P_MIN To P_MAX
                Return 5
            Case Is >= R_MIN
                Return 1
        End Select

        ' In a gap, Left picks the color whose range ends below the hue, and Right picks the one
        ' whose range starts above it, going round the wheel red, yellow, green, blue, purple,
        ' red. For example, hue 80 gives yellow under Left and green under Right.
        Select Case puyoColorMode
            Case EPuyoColorMode.Left
                '隣接色範囲(L優先)
                Select Case hue
                    Case R_MAX To Y_MIN
                        Return 1
                    Case Y_MAX To G_MIN
                        Return 4
                    Case G_MAX To B_MIN
                        Return 2
                    Case B_MAX To P_MIN
                        Return 3
                    Case P_MAX To R_MIN
                        Return 5
                End Select

            Case EPuyoColorMode.Right
                '隣接色範囲(R優先)
                Select Case hue
                    Case R_MAX To Y_MIN
                        Return 4
                    Case Y_MAX To G_MIN
                        Return 2
                    Case G_MAX To B_MIN
                        Return 3
                    Case B_MAX To P_MIN
                        Return 5
                    Case P_MAX To R_MIN
                        Return 1
                End Select

            Case EPuyoColorMode.Center
                '隣接色範囲(中間優先)
                Select Case hue
                    Case R_MAX To Y_MIN
                        ' Each threshold is the sum of the gap's two edges, so hue*2 < sum
                        ' compares the hue with the gap's midpoint. Hue 24 gives 48 < 50 and is
                        ' red; hue 25 is yellow. In the 150–185 gap the midpoint is 167.5, so 167
                        ' is green and 168 is blue.
                        If hue * 2 < 50 Then
                            Return 1
                        Else
                            Return 4
                        End If
                    Case Y_MAX To G_MIN
                        If hue * 2 < 160 Then
                            Return 4
                        Else
                            Return 2
                        End If
                    Case G_MAX To B_MIN
                        If hue * 2 < 335 Then
                            Return 2
                        Else
                            Return 3
                        End If
                    Case B_MAX To P_MIN
                        If hue * 2 < 485 Then
                            Return 3
                        Else
                            Return 5
                        End If
                    Case P_MAX To R_MIN
                        If hue * 2 < 620 Then
                            Return 5
                        Else
                            Return 1
                        End If
                End Select
        End Select

        ' Reached only for a gap hue when the mode is None or any mode not handled above.
        Return 0
    End Function

    ''' <summary>
    ''' ジャマぷよであればtrueを返す
    ''' </summary>
    ''' <param name="ciGroup">色情報</param>
    ''' <returns>true:ジャマぷよ</returns>
    ''' <remarks></remarks>
    Private Function CheckJyamaPuyo(ByVal ciGroup As CColorInfoGroup) As Boolean

        '指定色情報グループのPureの最大割合が一定以下であればジャマ条件を満たす
        With ciGroup
            ' Rejects a group whose PureMax exceeds 0.6 or whose LPerMin is under 55. It then
            ' checks both ends of the group's hue span against per-band limits, and both ends must
            ' pass.
            If .PureMax > 0.6 Then
                Return False
            ElseIf .LPerMin < 55.0 Then
                Return False
            Else
                Dim hues(1) As Double
                hues(0) = .HueMin
                hues(1) = .HueMax
                For idx As Integer = 0 To 1
                    Dim pureMaxRate As Double = 0.0
                    Dim kPerMaxRate As Double = 100.0
                    ' Bands share their edges and the first match wins, so 60 uses the first band
                    ' and 120 the second. A hue above 250 and below 340 has no band and rejects
                    ' the group at once.
                    Select Case hues(idx)
                        Case Is <= 60.0
                            pureMaxRate = 20.0
                            kPerMaxRate = 44.0
                        Case 60.0 To 120.0
                            pureMaxRate = 36.0
                            kPerMaxRate = 34.0
                        Case 120.0 To 180.0
                            pureMaxRate = 29.0
                            kPerMaxRate = 37.0
                        Case 180.0 To 250.0
                            pureMaxRate = 41.0
                            kPerMaxRate = 25.0
                        Case Is >= 340.0
                            pureMaxRate = 20.0
                            kPerMaxRate = 44.0
                        Case Else
                            Return False
                    End Select
                    ' Allows one point of slack above the band's pure limit and two points below
                    ' its K limit. For example, HueMin 100 needs PurePerMax ≤ 37 and KPerMin ≥ 32.
                    ' Both ends are compared with the same group-wide values, so the stricter band
                    ' decides.
                    If .PurePerMax > pureMaxRate + 1 Then
                        Return False
                    ElseIf .KPerMin < kPerMaxRate - 2 Then
                        Return False
                    End If
                Next idx
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' カタぷよであればtrueを返す
    ''' </summary>
    ''' <param name="ciGroup">色情報</param>
    ''' <returns>true:カタぷよ</returns>
    ''' <remarks></remarks>
    Private Function CheckKataPuyo(ByVal ciGroup As CColorInfoGroup) As Boolean

        'ぷよ条件を満たすかどうかのチェック
        With ciGroup
            ' Accepts only when all of these hold: PureMax ≤ 10, DPerMax ≤ 5, WPerMin at least 85,
            ' and the whole hue span inside 90–190.
            If .PureMax > 10.0 Then
                Return False
            ElseIf .DPerMax > 5.0 Then
                Return False
            ElseIf .WPerMin < 45.0 Then
                Return False
            ElseIf .WPerMin < 85.0 Then
                Return False
            ElseIf .HueMin < 90.0 Then
                Return False
            ElseIf .HueMax > 190.0 Then
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' 背景色であればtrueを返す
    ''' </summary>
    ''' <param name="ciGroup"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckBlackBackground(ByVal ciGroup As CColorInfoGroup) As Boolean

        '黒条件を満たすかどうかのチェック
        With ciGroup
            ' A dark group needs only an LPerMin under 50; no hue is checked.
            If .LPerMin < 50.0 Then
                Return True
            End If
        End With
        Return False
    End Function

    ''' <summary>
    ''' 背景色であればtrueを返す
    ''' </summary>
    ''' <param name="ciGroup"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckWhiteBackground(ByVal ciGroup As CColorInfoGroup) As Boolean

        '白条件を満たすかどうかのチェック
        With ciGroup
            ' Needs both a high KWPerMin and a high WWPerMin. The default path's background pull
            ' uses only the dark test above; this test is used only by the simulator path.
            If .KWPerMin > 90.0 AndAlso .WWPerMin >= 85.0 Then
                Return True
            End If
        End With
        Return False
    End Function

    ''' <summary>
    ''' 色情報の色相を確認して含まれているぷよ色Noを返す
    ''' </summary>
    ''' <param name="ciGroup">色情報グループ</param>
    ''' <returns>ぷよ色Noリスト</returns>
    ''' <remarks></remarks>
    Public Function GetPuyoColorNoList(ByVal ciGroup As CColorInfoGroup) As List(Of Integer)
        ' Classifies each cell with None mode, so cells whose hue lies in a gap add nothing. Each
        ' color appears once, in first-seen order. An empty list means no cell had an in-range
        ' hue. A single entry marks a group as unambiguous, which PopColorGroups and
        ' PopJyamapColorGroupLists rely on.
        Dim noList As New List(Of Integer)
        For Each ci As CColorInfo In ciGroup
            Dim puyoColorNo As Integer = GetPuyoColorNo(ci.Hue, EPuyoColorMode.None)
            If puyoColorNo > 0 Then
                Dim isAdd As Boolean = False
                For Each colorNo As Integer In noList
                    If colorNo = puyoColorNo Then
                        isAdd = True
                        Exit For
                    End If
                Next colorNo
                If isAdd = False Then
                    noList.Add(puyoColorNo)
                End If
            End If
        Next ci
        Return noList
    End Function

#End Region

#Region "フィールドの生成"

    ''' <summary>
    ''' フィールドの種類を返す
    ''' </summary>
    ''' <param name="ciList"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckFieldType(ByVal ciList As List(Of CColorInfo)) As EFieldType
        ' Tests single cells, not groups, and returns on the first hit. Example: KPer 3 and WPer
        ' 90 give 93 > 90 and 87 ≥ 85, so the image is treated as the simulator style.
        For Each ci As CColorInfo In ciList
            If ci.KPer + ci.WPer > 90.0 AndAlso ci.WPer - ci.KPer >= 85.0 Then
                Return EFieldType.PuyoSimu
            End If
        Next ci
        Return EFieldType.Default
    End Function

    ''' <summary>
    ''' 色情報の位置を調べてフィールドにぷよ色Noをセットする
    ''' </summary>
    ''' <param name="field"></param>
    ''' <param name="ciData">色情報データ</param>
    ''' <param name="ci">色情報</param>
    ''' <param name="puyo">ぷよ色No</param>
    ''' <remarks></remarks>
    Private Sub SetPuyo(ByVal field As PuyoSet.CField, ByVal ciData As CColorInfoData, ByVal ci As CColorInfo, ByVal puyo As Integer)
        ' The cell's grid position comes from ciData.Find, not from the group. A cell that is not
        ' placed at a valid position writes nothing.
        Dim point As Point = ciData.Find(ci)
        ' Only grid columns 1–6 and rows 0–12 are written, so wall and floor cells are skipped.
        ' Grid row r lands in field row r+1: the row above the playfield becomes field row 1, and
        ' inner row 12 becomes field row 13. A later call for the same cell overwrites an earlier
        ' one, so the order of writes in the callers matters.
        If point.X >= 1 AndAlso point.X <= FIELD_COLS Then
            If point.Y >= 0 AndAlso point.Y <= FIELD_ROWS Then
                field(point.X, point.Y + 1) = puyo
            End If
        End If
    End Sub

#Region "ぷよシュミレータ処理"

#If True Then  'ぷよシュミレータ処理
    ''' <summary>
    ''' ぷよシュミレータのフィールドを生成する
    ''' </summary>
    ''' <param name="ciData">色情報データ</param>
    ''' <param name="ciList">内部色情報リスト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreatePuyoSimuField(ByVal ciData As CColorInfoData, ByVal ciList As List(Of CColorInfo)) As PuyoSet.CField

        Const cols As Integer = 6
        Const rows As Integer = 12
        Dim ret As New PuyoSet.CField

        '色情報のグループ化
        Dim ciListA As List(Of CColorInfo) = ciList
        ' ciListA is the same list object as ciList, so the 6 cells above the field are appended
        ' to the caller's inner list, giving 78 cells. GetColorInfoGroupList then empties that
        ' list.
        For Each ci As CColorInfo In GetFieldOutsideColorInfoList(ciData)
            ciListA.Add(ci)
        Next ci
        Dim groupList As List(Of CColorInfoGroup) = GetColorInfoGroupList(ciListA)

        '外壁の色情報グループ
        Dim wallGroup As CColorInfoGroup = GetFieldWallColorInfoGroup(ciData)

        ' Each group gets one number from GetPuyoSimuPuyoNo. Cells that the wall group's Check
        ' accepts become 7 instead, judged cell by cell, so one group can mix 7 with its own
        ' number.
        For Each group As CColorInfoGroup In groupList
            '色の設定
            Dim puyoNo As Integer = GetPuyoSimuPuyoNo(group)
            For Each ci As CColorInfo In group
                If wallGroup IsNot Nothing AndAlso wallGroup.Check(ci) Then
                    '外壁の場合
                    SetPuyo(ret, ciData, ci, 7)
                Else
                    SetPuyo(ret, ciData, ci, puyoNo)
                End If
            Next ci
        Next group
        Return ret
    End Function

    ''' <summary>
    ''' 色相からぷよの色No決める(ぷよシュミレータ専用)
    ''' </summary>
    ''' <param name="ciGroup">色情報グループ</param>
    ''' <returns>ぷよ色No</returns>
    ''' <remarks></remarks>
    Private Function GetPuyoSimuPuyoNo(ByVal ciGroup As CColorInfoGroup) As Integer

        '色相平均
        Dim hue As Double = 0.0

        With ciGroup

            '背景色の場合は0を返す
            If CheckWhiteBackground(ciGroup) Then
                Return 0
            End If

            'Pure率の最大が一定未満であれば無彩色のぷよ
            If .PurePerMax < 10.0 Then
                ' A group whose PurePerMax is under 10 is treated as achromatic and split by
                ' WWPerMin. An edge value goes to the first branch listed: -15 gives 8, 32 gives
                ' 6, and 58 gives 9.
                Dim gray As Double = .WWPerMin
                If gray <= -15.0 Then
                    Return 8
                ElseIf gray >= -15.0 AndAlso gray <= 32.0 Then
                    Return 6                    '透明
                ElseIf gray >= 32.0 AndAlso gray <= 58.0 Then
                    Return 9                    '灰
                ElseIf gray >= 58.0 Then
                    Return 6                    '透明
                End If
            End If

            '色相の平均
            hue = (.HueMax + .HueMin) / 2.0
        End With

        ' Otherwise the midpoint of HueMin and HueMax is classified in Center mode, which covers
        ' every gap, so an in-range midpoint always gets a color from 1 to 5. Example: HueMin 100
        ' and HueMax 140 give 120, which is green.
        Return GetPuyoColorNo(hue, EPuyoColorMode.Center)
    End Function

#End If
#End Region

#Region "デフォルト処理(device 8.2.3)"

#If True Then  'デフォルト処理(device 8.2.3)

    ''' <summary>
    ''' デフォルトのフィールドを生成する
    ''' </summary>
    ''' <param name="ciData">色情報データ</param>
    ''' <param name="ciList">内部色情報リスト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateDefaultField(ByVal ciData As CColorInfoData, ByVal ciList As List(Of CColorInfo)) As PuyoSet.CField

        Const cols As Integer = 6
        Const rows As Integer = 12
        ' Background, kata and jyama groups are pulled from groupList in that order. A group that
        ' passes more than one test goes to the first, and only the groups left over are treated
        ' as colored.
        Dim ret As New PuyoSet.CField

        '色情報のグループ化
        Dim groupList As List(Of CColorInfoGroup) = GetColorInfoGroupList(ciList)

        '背景色のグループを取得
        Dim backGroundList As List(Of CColorInfoGroup) = PopGroupList(groupList, EPopGroupType.Background)

        'カタぷよグループの収集
        Dim kataList As List(Of CColorInfoGroup) = PopGroupList(groupList, EPopGroupType.KataPuyo)

        '透明ぷよ判定
        Dim jyamaList As List(Of CColorInfoGroup) = PopGroupList(groupList, EPopGroupType.JyamaPuyo)

        '有効色数が0で透明ぷよ有りの場合は最も色情報割合が多いぷよを1色として採用
        If groupList.Count = 0 AndAlso jyamaList.Count > 0 Then

            ' When every group was pulled out but jyama groups exist, the jyama group with the
            ' highest PureMax is moved back and goes through color assignment like any other
            ' colored group.
            groupList.Add(PopPureMaxGroup(jyamaList))
        End If

        '背景色ならば透明色化
        For Each backGroupList As CColorInfoGroup In backGroundList
            ' Background cells are written first, as 0; any later write to the same cell replaces
            ' this value.
            For Each ci As CColorInfo In backGroupList
                SetPuyo(ret, ciData, ci, 0)
            Next ci
        Next backGroupList

        For Each kataGroup As CColorInfoGroup In kataList
            For Each ci As CColorInfo In kataGroup
                ' Kata groups become 9 before any color is written, so a color write for the same
                ' cell would replace this value.
                SetPuyo(ret, ciData, ci, 9)
            Next ci
        Next kataGroup

        '色情報のグループから色情報+PureMaxの色情報を取得
        Dim ciGroups() As CColorInfoGroup = PopColorGroups(groupList)

        '透明色ありのグループの解析
        With jyamaList
            ' Walks backward so RemoveAt does not shift items not yet visited. A jyama group with
            ' at least 4 orthogonally connected cells on the grid is fixed as 6 and dropped. The
            ' rest are matched to colors next.
            For iGroupJyaml As Integer = .Count - 1 To 0 Step -1
                Dim jyamaGroup As CColorInfoGroup = .Item(iGroupJyaml)

                '指定数以上つながっているグループはじゃまぷよとして確定
                If CheckGroupConnect(jyamaGroup, ciData, 4) Then
                    For Each ci As CColorInfo In jyamaGroup
                        SetPuyo(ret, ciData, ci, 6)
                    Next ci
                    .RemoveAt(iGroupJyaml)
                End If
            Next iGroupJyaml
        End With

        '透明ぷよの色情報をPurePerMaxの色に追加
        Dim jyamaGroupLists() As List(Of CColorInfoGroup) = PopJyamapColorGroupLists(jyamaList, _
                                                                                     ciGroups)
        ' For each color that already has a group, the jyama groups linked to it are taken from
        ' the highest PurePerMax down. A group whose PurePerMax is below the color group's
        ' PurePerMin becomes 6; otherwise its cells join that color. Only slots 1–5 of the
        ' returned lists are read.
        For idx As Integer = 1 To 5
            If jyamaGroupLists(idx).Count > 0 AndAlso _
                     ciGroups(idx) IsNot Nothing Then
                '透明色のPure最大色をグループから取得
                Dim jyamaGroup As CColorInfoGroup = PopPurePerMaxGroup(jyamaGroupLists(idx))
                ' PopPurePerMaxGroup returns Nothing once the list is empty, which ends the loop.
                Do While jyamaGroup IsNot Nothing
                    '透明色バレの判定
                    If jyamaGroup.PurePerMax + 0.0 < ciGroups(idx).PurePerMin Then
                        For Each ci As CColorInfo In jyamaGroup
                            SetPuyo(ret, ciData, ci, 6)
                        Next ci
                    Else
                        For Each ci As CColorInfo In jyamaGroup
                            ciGroups(idx).Add(ci)
                        Next ci
                    End If
                    jyamaGroup = PopPurePerMaxGroup(jyamaGroupLists(idx))
                Loop
            End If
        Next idx

        'PureMin最小値を取得
        Dim purePerMin As Double = GetColorPurePerMin(ciGroups)

        '透明ぷよ(カタぷよに混在したぷよ)の色を判定
        For idx As Integer = 1 To 5
            ' Colors with no group of their own compare their jyama groups with the lowest
            ' PurePerMin over all found colors. That value is 999 when no color was found, so such
            ' groups then become 6 unless their PurePerMax reaches 999.
            If jyamaGroupLists(idx).Count > 0 AndAlso _
                    ciGroups(idx) Is Nothing Then

                For Each group As CColorInfoGroup In jyamaGroupLists(idx)

                    '透明色バレの判定
                    If group.PurePerMax < purePerMin Then
                        For Each ci As CColorInfo In group
                            SetPuyo(ret, ciData, ci, 6)
                        Next ci
                    Else
                        ' The first accepted group creates the color's group; later accepted
                        ' groups for the same color are added to it.
                        If ciGroups(idx) Is Nothing Then
                            ciGroups(idx) = New CColorInfoGroup
                        End If
                        For Each ci As CColorInfo In group
                            ciGroups(idx).Add(ci)
                        Next ci
                    End If
                Next group
            End If
        Next idx

        '各色の色情報をフィールドにセット
        For idx As Integer = 1 To 5
            ' Colors are written after background, kata and jyama, so they replace earlier values
            ' at the same cells. EraseFloatNoise then clears colored cells that float above an
            ' empty cell.
            Dim group As CColorInfoGroup = ciGroups(idx)
            If group Is Nothing Then
                Continue For
            End If
            For Each ci As CColorInfo In group
                SetPuyo(ret, ciData, ci, idx)
            Next ci
        Next idx

        'フィールドのうしろの不要部分を削除
        EraseFloatNoise(ret, ciData)

        Return ret
    End Function

    ''' <summary>
    ''' グループの外枠が指定数以上繋がっているかをチェックする
    ''' </summary>
    ''' <param name="ciGroup">チェック対象</param>
    ''' <param name="ciData">フィールドの色情報データ</param>
    ''' <param name="checkCount">繋がっている色情報数の閾値</param>
    ''' <returns>true:繋がっている/false:繋がっていない</returns>
    ''' <remarks></remarks>
    Private Function CheckGroupConnect(ByVal ciGroup As CColorInfoGroup, ByVal ciData As CColorInfoData, ByVal checkCount As Integer) As Boolean
        ' Copies the group's cells into a grid-sized array by their Find position, skipping
        ' negative positions. It then flood-fills from each filled inner slot with an explicit
        ' stack, clearing each slot when it is pushed so that every cell is counted once.
        Dim width As Integer = ciData.Width
        Dim height As Integer = ciData.Height
        Dim ciBudget(width - 1, height - 1) As CColorInfo
        For Each ci As CColorInfo In ciGroup

            'groupに含まれシートに乗っている色情報をワークの配列にセット
            Dim ptWork As Point = ciData.Find(ci)
            If ptWork.X < 0 OrElse ptWork.Y < 0 Then
            Else
                ciBudget(ptWork.X, ptWork.Y) = ci
            End If

        Next ci

        '枠内の位置を確認
        For y As Integer = 1 To height - 2
            ' Searches start only from inner positions, and the count restarts for each connected
            ' component. The result is True only when one component alone reaches checkCount
            ' cells.
            For x As Integer = 1 To width - 2

                'チェック対象のワークから色情報があればその位置から連結数を検索するコードに入る
                If ciBudget(x, y) IsNot Nothing Then

                    Dim stackPT As New Stack(Of Point)
                    stackPT.Push(New Point(x, y))
                    ciBudget(x, y) = Nothing
                    Dim count As Integer = 1

                    '積まれた座標がなくなるまで繰り返し
                    Dim rangePT As Point
                    Do While stackPT.Count > 0

                        '積まれたままの最上位の座標
                        rangePT = stackPT.Pop

                        '上下左右の座標に色情報がある場合それをスタックに積む(積んだ位置は消す)
                        For i As Integer = 0 To 3

                            Dim xSubstitute As Integer        'ワーク用のx座標
                            Dim ySubstitute As Integer        'ワーク用のy座標

                            ' i = 0 falls into Case Else and checks up; 1, 2 and 3 check right,
                            ' down and left.
                            Select Case i
                                Case 1
                                    'x+1
                                    xSubstitute = rangePT.X + 1
                                    ySubstitute = rangePT.Y
                                Case 2
                                    'y+1
                                    xSubstitute = rangePT.X
                                    ySubstitute = rangePT.Y + 1
                                Case 3
                                    'x-1
                                    xSubstitute = rangePT.X - 1
                                    ySubstitute = rangePT.Y
                                Case Else
                                    'y-1
                                    xSubstitute = rangePT.X
                                    ySubstitute = rangePT.Y - 1
                            End Select

                            'ワーク用のx,y座標に色情報があればスタックに積む(x,yはワークの位置そのまま)
                            If ciBudget(xSubstitute, ySubstitute) IsNot Nothing Then
                                stackPT.Push(New Point(xSubstitute, ySubstitute))
                                ciBudget(xSubstitute, ySubstitute) = Nothing
                                count += 1
                                '指定回数に達する場合はtrueをreturn
                                If count >= checkCount Then
                                    Return True
                                End If
                            End If
                        Next i
                    Loop
                End If
            Next x
        Next y
        ' Also False for an empty group or one with no cell inside the field.
        Return False
    End Function

    ''' <summary>
    ''' フィールドの末尾の無駄な部分を削除する
    ''' </summary>
    ''' <param name="field">フィールド</param>
    ''' <param name="ciData">色情報データ</param>
    ''' <remarks></remarks>
    Private Sub EraseFloatNoise(ByVal field As PuyoSet.CField, ByVal ciData As CColorInfoData)
        ' Ten slots, one for each field value from 0 to 9, with slot 0 gathering all colors
        ' together. Every value read from the field must be within 0–9, because it is used as an
        ' index.
        Const listCount As Integer = 10

        '各色の色情報リスト
        Dim ciEraseLists(listCount - 1) As List(Of CColorInfo)  '削除候補の色情報のリスト
        Dim ciEnableLists(listCount - 1) As List(Of CColorInfo) '実際に描画されている色情報のリスト
        Dim kPerC(listCount - 1) As Double
        Dim wPerC(listCount - 1) As Double
        For idx As Integer = 0 To listCount - 1
            ciEraseLists(idx) = New List(Of CColorInfo)
            ciEnableLists(idx) = New List(Of CColorInfo)
            kPerC(idx) = 0.0
            wPerC(idx) = 0.0
        Next

        Dim colLength As Integer = field.Cols
        Dim rowLength As Integer = field.Rows
        Dim ci As CColorInfo
        ' Scans each column from the bottom field row up to row 2. Once an empty cell appears,
        ' every non-empty cell above it becomes an erase candidate. Cells below the first gap
        ' count as supported and set the per-color maxima of KPer and WPer.
        For x As Integer = 1 To colLength
            Dim isCanceling As Boolean = False  '下から見て空セルが出現したかのフラグ
            For y As Integer = rowLength To 2 Step -1

                'フィールドの座標を色情報データの座標に変換(行は1つずれる)
                Dim field_x As Integer = x
                ' Field row y maps back to grid row y−1, the reverse of SetPuyo. Field row 1, the
                ' row above the playfield, is never scanned.
                Dim field_y As Integer = y - 1

                Dim color As Integer = field(x, y)
                '空セルの判定
                If color = 0 Then

                    '空セルが来たらtrue
                    isCanceling = True
                Else
                    ci = ciData(field_x, field_y)
                    If isCanceling Then

                        '空セルより上にある色情報は削除候補とする
                        ciEraseLists(color).Add(ci)
                        ciEraseLists(0).Add(ci)
                    Else
                        ciEnableLists(color).Add(ci)
                        If kPerC(color) < ci.KPer Then kPerC(color) = ci.KPer
                        If wPerC(color) < ci.WPer Then wPerC(color) = ci.WPer
                        ciEnableLists(0).Add(ci)
                        If kPerC(0) < ci.KPer Then kPerC(0) = ci.KPer
                        If wPerC(0) < ci.WPer Then wPerC(0) = ci.WPer
                    End If
                End If
            Next
        Next

        ' Nothing is erased unless the field has both supported cells and candidates.
        If ciEnableLists(0).Count > 0 AndAlso _
                ciEraseLists(0).Count > 0 Then

            For idx As Integer = 1 To 9
                ' A color with fewer than 4 supported cells is judged by the all-color maxima
                ' instead. Example: supported red cells have a highest KPer of 40, so a floating
                ' red with KPer 45 is cleared and one with 38 stays.
                If ciEnableLists(idx).Count < 4 Then
                    kPerC(idx) = kPerC(0)
                    wPerC(idx) = wPerC(0)
                End If
                For Each ci In ciEraseLists(idx)

                    ' Colors 1–5 are judged on KPer only; 6 is also cleared on WPer. Values 7, 8
                    ' and 9 are never cleared here. Clearing goes through SetPuyo, which finds the
                    ' cell's position again.
                    Select Case idx
                        Case 1 To 5
                            If kPerC(idx) < ci.KPer Then
                                SetPuyo(field, ciData, ci, 0)
                            End If
                        Case 6
                            If kPerC(idx) < ci.KPer OrElse wPerC(idx) < ci.WPer Then
                                SetPuyo(field, ciData, ci, 0)
                            End If
                    End Select
                Next
            Next idx
        End If
    End Sub

    ''' <summary>
    ''' 指定色に該当する色情報リストを取得、返されたリストの要素数が0なら色情報の指定色はない
    ''' </summary>
    ''' <param name="ciGroupList">色情報</param>
    ''' <param name="popGroupType">収集する色相</param>
    ''' <returns>色具合のリスト</returns>
    ''' <remarks></remarks>
    Private Function PopGroupList(ByVal ciGroupList As List(Of CColorInfoGroup), _
                                  ByVal popGroupType As EPopGroupType) As List(Of CColorInfoGroup)
        ' Walks backward so RemoveAt leaves the unvisited indexes in place. Matching groups are
        ' removed from the caller's list and returned in the reverse of their original order.
        Dim ret As New List(Of CColorInfoGroup)
        With ciGroupList
            Dim groupCount As Integer = ciGroupList.Count

            'ぷよグループの数分だけ調査
            For idx As Integer = groupCount - 1 To 0 Step -1
                Dim ciGroup As CColorInfoGroup = .Item(idx)
                Dim result As Boolean = False
                Select Case popGroupType
                    Case EPopGroupType.Background
                        result = CheckBlackBackground(ciGroup)
                    Case EPopGroupType.JyamaPuyo
                        result = CheckJyamaPuyo(ciGroup)
                    Case EPopGroupType.KataPuyo
                        result = CheckKataPuyo(ciGroup)
                End Select
                If result Then
                    ret.Add(ciGroup)
                    .RemoveAt(idx)
                End If
            Next idx
        End With
        Return ret
    End Function

    ''' <summary>
    ''' 一番推定色情報PureMAX値が高い推定色情報グループか反映した色情報グループを取得
    ''' </summary>
    ''' <param name="ciGroupList">色情報</param>
    ''' <returns>一番推定色情報PureMAX値が高い推定色情報グループ</returns>
    ''' <remarks></remarks>
    Private Function PopPureMaxGroup(ByVal ciGroupList As List(Of CColorInfoGroup)) As CColorInfoGroup
        ' The strict < keeps the first group on ties. The winner is removed from the list, and an
        ' empty list gives Nothing.
        Dim retGroup As CColorInfoGroup = Nothing
        For Each ciGroup As CColorInfoGroup In ciGroupList
            If retGroup Is Nothing OrElse _
                    retGroup.PureMax < ciGroup.PureMax Then
                retGroup = ciGroup
            End If
        Next
        If retGroup IsNot Nothing Then
            ciGroupList.Remove(retGroup)
        End If
        Return retGroup
    End Function

    ''' <summary>
    ''' 一番推定色情報PurePerMAX値が高い推定色情報グループか反映した色情報グループを取得
    ''' </summary>
    ''' <param name="ciGroupList">色情報</param>
    ''' <returns>一番推定色情報PurePerMAX値が高い推定色情報グループ</returns>
    ''' <remarks></remarks>
    Private Shared Function PopPurePerMaxGroup(ByVal ciGroupList As List(Of CColorInfoGroup)) As CColorInfoGroup
        ' Same as PopPureMaxGroup but ranked by PurePerMax; calling it repeatedly drains a list in
        ' descending PurePerMax order.
        Dim retGroup As CColorInfoGroup = Nothing
        For Each ciGroup As CColorInfoGroup In ciGroupList
            If retGroup Is Nothing OrElse _
                    retGroup.PurePerMax < ciGroup.PurePerMax Then
                retGroup = ciGroup
            End If
        Next
        If retGroup IsNot Nothing Then
            ciGroupList.Remove(retGroup)
        End If
        Return retGroup
    End Function

    ''' <summary>
    ''' 色情報グループリストの色範囲内でのPurePerの最小値を取得
    ''' </summary>
    ''' <param name="ciColorGroups">色情報リスト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetColorPurePerMin(ByVal ciColorGroups() As CColorInfoGroup) As Double
        ' Looks only at colors 1–5 and skips empty slots; the result 999 means no color group
        ' exists.
        Dim result As Double = 999.0
        For idx As Integer = 1 To 5
            Dim colorInfo As CColorInfoGroup = ciColorGroups(idx)
            If colorInfo Is Nothing Then
            ElseIf result > colorInfo.PurePerMin Then
                result = colorInfo.PurePerMin
            End If
        Next idx
        Return result
    End Function

    ''' <summary>
    ''' 指定色情報グループリストから最低最大地点と色範囲内のそれぞれの最大PureCount値を取得
    ''' </summary>
    ''' <param name="ciGroupList">色情報グループリスト</param>
    ''' <returns>指定色情報グループリストから最低最大地点と色範囲内のそれぞれの最大PureCount値</returns>
    ''' <remarks></remarks>
    Private Function PopColorGroups(ByVal ciGroupList As List(Of CColorInfoGroup)) As CColorInfoGroup()
        ' Slots 0–9 are indexed by color number, but only 1–5 can be filled, because every
        ' assignment below uses a hue color number.
        Dim RetGroups(9) As CColorInfoGroup
        Dim groupCount As Integer = ciGroupList.Count

        '色が決定するグループを先に収集
        For idx As Integer = groupCount - 1 To 0 Step -1
            Dim ciG As CColorInfoGroup = ciGroupList.Item(idx)
            Dim noList As List(Of Integer) = GetPuyoColorNoList(ciG)
            ' First pass: a group whose in-range cells all name one color is assigned to it
            ' (merged if that color already has a group) and removed. Groups with no color or
            ' several colors stay for the neighbour pass.
            If noList.Count = 1 Then
                Dim puyoColorNo As Integer = noList(0)
                If RetGroups(puyoColorNo) Is Nothing Then
                    RetGroups(puyoColorNo) = ciG
                Else
                    For Each ci As CColorInfo In ciG
                        RetGroups(puyoColorNo).Add(ci)
                    Next ci
                End If
                ciGroupList.RemoveAt(idx)
            End If
        Next idx
        ' Second pass settles the leftover groups between hue neighbours. idx is passed as the
        ' left color and the mapped number as the right, giving the pairs red–yellow, green–blue,
        ' blue–purple, yellow–green and purple–red, in that order.
        For idx As Integer = 1 To 5
            Dim clgs() As List(Of CColorInfoGroup)
            Dim puyoL As Integer
            Select Case idx
                Case 1
                    puyoL = 4
                Case 4
                    puyoL = 2
                Case 2
                    puyoL = 3
                Case 3
                    puyoL = 5
                Case 5
                    puyoL = 1
                Case Else
                    puyoL = 1
            End Select
            ' PopColorGroupLists works on copies of RetGroups, so its picks come back as lists and
            ' are merged here. Groups still unassigned after all five pairs stay in ciGroupList,
            ' and CreateDefaultField never writes them.
            clgs = PopColorGroupLists(ciGroupList, RetGroups, idx, puyoL)
            For iGroup As Integer = 0 To 9
                With clgs(iGroup)
                    If .Count > 0 Then
                        Dim ciGWork As CColorInfoGroup = RetGroups(iGroup)
                        If ciGWork Is Nothing Then
                            ciGWork = New CColorInfoGroup
                        End If
                        For Each ciGroupA As CColorInfoGroup In clgs(iGroup)
                            For Each ci As CColorInfo In ciGroupA
                                ciGWork.Add(ci)
                            Next
                        Next
                        RetGroups(iGroup) = ciGWork
                    End If
                End With
            Next iGroup
        Next idx
        Return RetGroups
    End Function

    ''' <summary>
    ''' 透明色グループの推定色情報色グループが確定した色情報グループの該当色を返す
    ''' </summary>
    ''' <param name="ciGroupList"></param>
    ''' <param name="ciColorGroups"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PopJyamapColorGroupLists(ByVal ciGroupList As List(Of CColorInfoGroup),
                                              ByVal ciColorGroups() As CColorInfoGroup) _
                                              As List(Of CColorInfoGroup)()
        ' Copies the confirmed color groups, so the hue anchors can grow with jyama cells without
        ' changing the caller's ciGroups. CreateDefaultField decides later whether those cells
        ' really join a color.
        Dim RetGroups(9) As CColorInfoGroup

        '先に確定している色のグループを複製しておく
        For idx As Integer = 0 To 9
            If ciColorGroups(idx) Is Nothing Then
                Continue For
            End If
            Dim ciG As New CColorInfoGroup
            For Each ci As CColorInfo In ciColorGroups(idx)
                ciG.Add(ci)
            Next ci
            RetGroups(idx) = ciG
        Next

        '色具合グループからどの色かが判明したグループを収集
        Dim colorGroupLists(9) As List(Of CColorInfoGroup)
        For idx As Integer = 0 To 9
            colorGroupLists(idx) = New List(Of CColorInfoGroup)
        Next idx
        With ciGroupList
            For idx As Integer = .Count - 1 To 0 Step -1
                Dim ciG As CColorInfoGroup = .Item(idx)
                '対象のグループのぷよ色Noをチェックしてグループに含める
                Dim cNoList As List(Of Integer) = GetPuyoColorNoList(ciG)
                ' A jyama group that names exactly one color goes into that color's list and is
                ' removed from the caller's jyama list.
                If cNoList.Count = 1 Then
                    Dim puyoColorNo As Integer = cNoList(0)
                    colorGroupLists(puyoColorNo).Add(ciG)
                    .RemoveAt(idx)
                End If
            Next idx
        End With

        '左隣が存在し、右隣のあるグループに色を当てはめる
        For idx As Integer = 1 To 5
            Dim puyoL As Integer
            Select Case idx
                Case 1
                    puyoL = 4
                Case 4
                    puyoL = 2
                Case 2
                    puyoL = 3
                Case 3
                    puyoL = 5
                Case 5
                    puyoL = 1
                Case Else
                    puyoL = 1
            End Select
            ' Uses the same neighbour pairs as PopColorGroups. Each picked group is listed for its
            ' color and merged into the local anchor copy, so the pairs that follow see the
            ' widened hue span.
            Dim jyamaGroups() As List(Of CColorInfoGroup) = PopColorGroupLists(ciGroupList, RetGroups, idx, puyoL)
            For iGroup As Integer = 0 To 9
                Dim groups As List(Of CColorInfoGroup) = jyamaGroups(iGroup)
                If groups.Count > 0 Then
                    Dim ciGWork As CColorInfoGroup = RetGroups(iGroup)
                    If ciGWork Is Nothing Then
                        ciGWork = New CColorInfoGroup
                    End If
                    For Each ciGroupA As CColorInfoGroup In groups
                        colorGroupLists(iGroup).Add(ciGroupA)
                        For Each ci As CColorInfo In ciGroupA
                            ciGWork.Add(ci)
                        Next
                    Next
                    RetGroups(iGroup) = ciGWork
                End If
            Next iGroup
        Next idx
        ' Returns lists indexed by color. Jyama groups matched nowhere stay in ciGroupList, and
        ' CreateDefaultField never writes them.
        Return colorGroupLists
    End Function


    ''' <summary>
    ''' 色情報グループを色情報グループリストを収集
    ''' </summary>
    ''' <param name="ciGroupList">色情報グループリスト</param>
    ''' <param name="ciColorGroups">色情報グループの初期値</param>
    ''' <param name="puyoL">色相の左隣の色No</param>
    ''' <param name="puyoR">色相の右隣の色No</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PopColorGroupLists(ByVal ciGroupList As List(Of CColorInfoGroup),
                                     ByVal ciColorGroups() As CColorInfoGroup,
                                     ByVal puyoL As Integer,
                                     ByVal puyoR As Integer) _
                                     As List(Of CColorInfoGroup)()

        ' 既に返す配列の初期値を作っておく
        Dim RetGroups(9) As CColorInfoGroup
        ' Clones the incoming groups so that adding cells below does not touch the caller's array.
        ' The caller passes its current color as puyoL and the next color round the wheel as
        ' puyoR.
        For puyo As Integer = 0 To 9
            If ciColorGroups(puyo) Is Nothing Then
                Continue For
            End If
            Dim ciG As New CColorInfoGroup
            For Each ci As CColorInfo In ciColorGroups(puyo)
                ciG.Add(ci)
            Next ci
            RetGroups(puyo) = ciG
        Next

        ' 収集始める
        Dim curHue As Double    '収集中の色の色相
        ' The starting edges are the left color's current HueMax (or its range maximum) and the
        ' right color's HueMin (or its range minimum). For red then yellow with no groups yet, the
        ' search starts at 15 and 35.
        If RetGroups(puyoL) IsNot Nothing Then
            '指定色の蓄積色情報があればグループを探して参照
            curHue = RetGroups(puyoL).HueMax
        Else
            '蓄積色がなければ指定色の色相最大値を対象とする
            curHue = GetHueMax(puyoL)
        End If
        Dim curHueR As Double       '収集中の色の色相
        If RetGroups(puyoR) IsNot Nothing Then
            'グループを探して参照
            curHueR = RetGroups(puyoR).HueMin
        Else
            curHueR = GetHueMin(puyoR)
        End If
        Dim colorGroupLists(9) As List(Of CColorInfoGroup)
        For cg As Integer = 0 To 9
            colorGroupLists(cg) = New List(Of CColorInfoGroup)
        Next cg
        ' Each round assigns at most one group and removes it, so the loop ends when no remaining
        ' group qualifies for either side.
        While True
            Dim ciGAdd As CColorInfoGroup = Nothing
            Dim ciGAddR As CColorInfoGroup = Nothing
            Dim rangeL As Double = 361.0
            Dim rangeR As Double = 361.0
            For Each ciG As CColorInfoGroup In ciGroupList
                With ciG
                    Dim toColorNo As Integer = GetPuyoColorNo(.HueMin, EPuyoColorMode.Left)
                    ' The distance also tries HueMin+360 to cover red's wrap: HueMin 5 against
                    ' curHue 350 gives 15 instead of 345.
                    Dim work As Double = Math.Min(Math.Abs(.HueMin - curHue), Math.Abs((.HueMin + 360.0) - curHue))
                    ' A left candidate's HueMin, classified in Left mode, must be the left color,
                    ' which also counts hues inside that color's own range. The one nearest curHue
                    ' wins, the first on ties.
                    If toColorNo = puyoL AndAlso rangeL > work Then
                        ciGAdd = ciG
                        rangeL = work
                    End If
                    toColorNo = GetPuyoColorNo(.HueMax, EPuyoColorMode.Right)
                    work = Math.Min(Math.Abs(curHueR - .HueMax), Math.Abs((curHueR + 360.0) - .HueMax))
                    ' A right candidate's HueMax, classified in Right mode, must be the right
                    ' color; the one nearest the right edge wins.
                    If toColorNo = puyoR AndAlso rangeR > work Then
                        ciGAddR = ciG
                        rangeR = work
                    End If
                End With
            Next ciG
            If ciGAdd IsNot Nothing OrElse ciGAddR IsNot Nothing Then
                Dim cgL As CColorInfoGroup = RetGroups(puyoL)
                Dim cgR As CColorInfoGroup = RetGroups(puyoR)
                If cgL Is Nothing AndAlso cgR IsNot Nothing AndAlso cgR.HueMin - curHueR >= 20 Then
                    rangeL = 0
                ElseIf cgL IsNot Nothing AndAlso cgR Is Nothing AndAlso curHue - cgL.HueMax >= 20 Then
                    rangeR = 0
                End If
                ' The nearer side takes its group, with ties going right; a side with no candidate
                ' keeps distance 361 and loses. Example for red–yellow: a group with HueMin 20 and
                ' HueMax 25 is 5 from the left edge and 10 from the right, so it joins red, and
                ' curHue moves to the red group's HueMax.
                If rangeL < rangeR Then
                    If cgL Is Nothing Then
                        cgL = New CColorInfoGroup
                        RetGroups(puyoL) = cgL
                    End If
                    For Each ci As CColorInfo In ciGAdd
                        cgL.Add(ci)
                    Next
                    colorGroupLists(puyoL).Add(ciGAdd)
                    curHue = cgL.HueMax
                Else
                    ciGAdd = ciGAddR
                    If cgR Is Nothing Then
                        cgR = New CColorInfoGroup
                        RetGroups(puyoR) = cgR
                    End If
                    For Each ci As CColorInfo In ciGAdd
                        cgR.Add(ci)
                    Next
                    colorGroupLists(puyoR).Add(ciGAdd)
                    curHueR = cgR.HueMin
                End If
                ' The chosen group leaves the caller's list, so no group is assigned twice.
                ciGroupList.Remove(ciGAdd)
            Else
                Exit While
            End If
        End While

        ' Only the puyoL and puyoR slots can be non-empty.
        Return colorGroupLists
    End Function

#End If
#End Region

#End Region

End Class
