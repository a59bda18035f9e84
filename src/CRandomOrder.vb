' Holds the settings for random color orders, builds a pair order from them, and reads and writes
' them as one section of a key=value file. MakeOrder picks the colors in use and fills a source
' list from shuffled blocks that hold each color equally often. It can rewrite the first pairs to
' use fewer colors, then cuts the list into pairs. Every random choice comes from Shuffle or
' App.Random. Unparsable Boolean values load as True.
Option Strict On

Imports System.IO

Public Class CRandomOrder

#Region " フィールド "
    Private Const SECTION_NAME As String = "[ランダム配色の生成]"
    Private Const NAME_TITLE As String = "タイトル"
    Private Const NAME_USE_RED As String = "赤ぷよ使用"
    Private Const NAME_USE_GREEN As String = "緑ぷよ使用"
    Private Const NAME_USE_BLUE As String = "青ぷよ使用"
    Private Const NAME_USE_YELLOW As String = "黄ぷよ使用"
    Private Const NAME_USE_PURPLE As String = "紫ぷよ使用"
    Private Const NAME_USE_COLOR As String = "使用色数"
    Private Const NAME_MAKE_COUNT As String = "生成手数"
    Private Const NAME_CORRECT_COUNT As String = "各色個数"
    Private Const NAME_LIMIT_COLOR As String = "制限色数"
    Private Const NAME_LIMIT_COUNT As String = "制限手数"
#End Region

#Region " プロパティ "

    Public Title As String
    Public UseRed As Boolean
    Public UseGreen As Boolean
    Public UseBlue As Boolean
    Public UseYellow As Boolean
    Public UsePurple As Boolean
    ''' <summary>
    ''' Upper limit on how many enabled colors are kept; a value below 1 still keeps one color.
    ''' </summary>
    Public UseColor As Integer
    Public MakeCount As Integer
    ''' <summary>
    ''' Copies of each color in every shuffled block; values below 1 are treated as 1.
    ''' </summary>
    Public CorrectCount As Integer
    ''' <summary>
    ''' LimitColor and LimitCount together restrict the first LimitCount pairs to at most LimitColor
    ''' of the colors in use.
    ''' </summary>
    Public LimitColor As Integer
    Public LimitCount As Integer

#End Region

#Region " 初期化 "

    Public Sub New()
        MyBase.New()
        Clear()
    End Sub

#End Region

#Region " メソッド "

    ''' <summary>
    ''' Defaults: all five colors enabled, 4 used, 128 pairs, 64 of each color per block, and the
    ''' first 3 pairs limited to 3 colors.
    ''' </summary>
    Public Sub Clear()
        With Me
            .Title = "新しいランダム配色設定"
            .UseRed = True
            .UseGreen = True
            .UseBlue = True
            .UseYellow = True
            .UsePurple = True
            .UseColor = 4
            .MakeCount = 128
            .CorrectCount = 64
            .LimitColor = 3
            .LimitCount = 3
        End With
    End Sub

    ''' <summary>
    ''' The constructor clears the new instance, and then every field is copied over.
    ''' </summary>
    Public Function Copy() As CRandomOrder
        Dim order As New CRandomOrder()
        With order
            .Title = Me.Title
            .UseRed = Me.UseRed
            .UseGreen = Me.UseGreen
            .UseBlue = Me.UseBlue
            .UseYellow = Me.UseYellow
            .UsePurple = Me.UsePurple
            .UseColor = Me.UseColor
            .MakeCount = Me.MakeCount
            .CorrectCount = Me.CorrectCount
            .LimitColor = Me.LimitColor
            .LimitCount = Me.LimitCount
        End With
        Return order
    End Function

    ''' <summary>
    ''' Fills and returns the given order, or a new one when Nothing is passed; pairs already in it
    ''' are removed. With the defaults, 4 colors of 64 each make one 256-puyo block, exactly the 128
    ''' * 2 needed, so each color appears 64 times apart from the rewritten first pairs.
    ''' </summary>
    Public Function MakeOrder(ByVal order As COrder) As COrder
        If (order Is Nothing) Then
            order = New PuyoSet.COrder()
        End If

        Dim colors As New List(Of Integer)

        '----- 使用するぷよの種類 -----
        With colors
            If (Me.UseRed) Then .Add(1)
            If (Me.UseGreen) Then .Add(2)
            If (Me.UseBlue) Then .Add(3)
            If (Me.UseYellow) Then .Add(4)
            If (Me.UsePurple) Then .Add(5)
            ' With no color enabled, 0 is the only value used.
            If (.Count = 0) Then .Add(0)
        End With

        Shuffle(colors)
        ' Keeps a random subset of at most UseColor colors, and never fewer than one.
        While (colors.Count > 1 AndAlso colors.Count > Me.UseColor)
            colors.RemoveAt(0)
        End While

        Dim useColorCount As Integer = colors.Count                     '使用する色の数
        Dim orderCount As Integer = Me.MakeCount                        '生成する手数
        Dim eachColorCount As Integer = Math.Max(1, Me.CorrectCount)    '各色の個数
        Dim letterSource As New List(Of Integer)                        '列の元となる色配列
        Dim letter As List(Of Integer)                                  '列
        Dim limitOrderCount As Integer                                  '制限手数
        Dim limitColorCount As Integer                                  '制限色数
        Dim color As Integer

        With letterSource
            ' Whole blocks are added until there are at least two puyos per pair, and only the
            ' first orderCount * 2 are used. A MakeCount of 0 or less adds no block and gives an
            ' empty order.
            Do While (.Count < (orderCount * 2))
                letter = New List(Of Integer)
                For c As Integer = 0 To useColorCount - 1
                    color = colors(c)
                    For n As Integer = 0 To eachColorCount - 1
                        letter.Add(color)
                    Next
                Next
                Shuffle(letter)
                For Each n As Integer In letter
                    .Add(n)
                Next
            Loop

            '----- 制限手数制限色数確認 -----
            limitOrderCount = Math.Min(Me.LimitCount * 2, letterSource.Count)
            ' The limit covers LimitCount * 2 puyos, capped at the source length, which are
            ' redrawn from the first limitColorCount entries of the shuffled colors. E.g.
            ' LimitCount 3 and LimitColor 3 with 4 colors rewrite puyos 0 to 5 using 3 of the 4.
            limitColorCount = Math.Min(Me.LimitColor, useColorCount)
            ' No rewrite happens when the limit is below 1 or when it would not exclude any color
            ' in use. The rewrite can change how often each color appears.
            If (limitColorCount >= 1 AndAlso limitColorCount < useColorCount) Then
                For n As Integer = 0 To limitOrderCount - 1
                    ' Random.Next excludes its upper bound, so indices 0 to limitColorCount - 1
                    ' are picked.
                    letterSource(n) = colors(App.Random.Next(0, limitColorCount))
                Next
            End If

        End With

        '----- データ作成 -----
        With order
            .Clear()
            Dim orderData As COrderData
            For i As Integer = 0 To orderCount - 1
                orderData = New COrderData()
                ' Pair i takes source entries 2i and 2i + 1.
                orderData.Puyo1 = letterSource(i * 2)
                orderData.Puyo2 = letterSource(i * 2 + 1)
                .Add(orderData)
            Next
            .CountFix()
        End With

        Return order
    End Function

    ''' <summary>
    ''' Shuffles the list in place; an empty list is left unchanged.
    ''' </summary>
    Private Sub Shuffle(ByVal list As List(Of Integer))
        Dim lng As Integer
        Dim n As Integer, t As Integer

        lng = list.Count

        For i As Integer = 0 To (lng - 1)
            ' Swaps each position with one picked from it or the positions after it.
            n = App.Random.Next(i, lng)
            t = list(i)
            list(i) = list(n)
            list(n) = t
        Next

    End Sub

    ''' <summary>
    ''' Same values as Clear except for the title.
    ''' </summary>
    Public Shared Function DefaultACPuyo2() As CRandomOrder
        Dim order As New CRandomOrder()
        With order
            .Title = "AC版ぷよ通の配色"
            .UseRed = True
            .UseGreen = True
            .UseBlue = True
            .UseYellow = True
            .UsePurple = True
            .UseColor = 4
            .MakeCount = 128
            .CorrectCount = 64
            .LimitColor = 3
            .LimitCount = 3
        End With
        Return order
    End Function

    ''' <summary>
    ''' Fields are not cleared first, so missing keys keep their current values. Only a line exactly
    ''' equal to SECTION_NAME turns reading on, and any other line starting with [ turns it off.
    ''' Each line is split at its first = only, so a Title may contain = characters.
    ''' </summary>
    Public Sub LoadFile(ByVal filePath As String)
        Dim flag As Boolean = False
        Dim str As String
        str = CFileText.OpenTextFile(filePath)

        Dim line As String, items() As String
        Dim name As String, value As String

        Using sr As New StringReader(str)
            Do While (sr.Peek() >= 0)
                line = sr.ReadLine().TrimStart()
                If (line.Length > 0 AndAlso line.Substring(0, 1) = "[") Then
                    If (line = SECTION_NAME) Then
                        flag = True
                    Else
                        flag = False
                    End If
                ElseIf (flag) Then
                    items = Split(line, "=", 2)
                    If (items.Length >= 2) Then
                        value = items(1)
                        name = items(0)

                        If (name = NAME_TITLE) Then
                            Me.Title = value
                        ElseIf (name = NAME_USE_RED) Then
                            Me.UseRed = GetBool(value)
                        ElseIf (name = NAME_USE_GREEN) Then
                            Me.UseGreen = GetBool(value)
                        ElseIf (name = NAME_USE_BLUE) Then
                            Me.UseBlue = GetBool(value)
                        ElseIf (name = NAME_USE_YELLOW) Then
                            Me.UseYellow = GetBool(value)
                        ElseIf (name = NAME_USE_PURPLE) Then
                            Me.UsePurple = GetBool(value)
                        ElseIf (name = NAME_USE_COLOR) Then
                            ' Val reads the leading number of the text, so "12abc" gives 12 and
                            ' non-numeric text gives 0. CInt rounds halves to even, so "2.5" gives
                            ' 2, and a value beyond Integer range throws OverflowException.
                            Me.UseColor = CInt(Val(value))
                        ElseIf (name = NAME_MAKE_COUNT) Then
                            Me.MakeCount = CInt(Val(value))
                        ElseIf (name = NAME_CORRECT_COUNT) Then
                            Me.CorrectCount = CInt(Val(value))
                        ElseIf (name = NAME_LIMIT_COLOR) Then
                            Me.LimitColor = CInt(Val(value))
                        ElseIf (name = NAME_LIMIT_COUNT) Then
                            Me.LimitCount = CInt(Val(value))
                        End If
                    End If
                End If
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Text other than True or False in any letter case turns the color on rather than off.
    ''' </summary>
    Private Function GetBool(ByVal s As String) As Boolean
        Dim value As Boolean
        If (Boolean.TryParse(s, value)) Then Return value
        Return True
    End Function

    ''' <summary>
    ''' Overwrites the file in UTF-8 with this section only; Boolean.ToString writes True or False,
    ''' which GetBool reads back.
    ''' </summary>
    Public Sub SaveFile(ByVal filePath As String)
        Const FMT As String = "{0}={1}"

        Using sw As New StreamWriter(filePath, False, System.Text.Encoding.UTF8)
            sw.WriteLine(SECTION_NAME)
            sw.WriteLine(String.Format(FMT, NAME_TITLE, Me.Title))
            sw.WriteLine(String.Format(FMT, NAME_USE_RED, Me.UseRed.ToString()))
            sw.WriteLine(String.Format(FMT, NAME_USE_GREEN, Me.UseGreen.ToString()))
            sw.WriteLine(String.Format(FMT, NAME_USE_BLUE, Me.UseBlue.ToString()))
            sw.WriteLine(String.Format(FMT, NAME_USE_YELLOW, Me.UseYellow.ToString()))
            sw.WriteLine(String.Format(FMT, NAME_USE_PURPLE, Me.UsePurple.ToString()))
            sw.WriteLine(String.Format(FMT, NAME_USE_COLOR, UseColor))
            sw.WriteLine(String.Format(FMT, NAME_MAKE_COUNT, MakeCount))
            sw.WriteLine(String.Format(FMT, NAME_CORRECT_COUNT, Me.CorrectCount))
            sw.WriteLine(String.Format(FMT, NAME_LIMIT_COLOR, Me.LimitColor))
            sw.WriteLine(String.Format(FMT, NAME_LIMIT_COUNT, Me.LimitCount))
        End Using
    End Sub

#End Region

End Class
