' Renders a CSimuData field into a Bitmap by copying tiles from the CChip sheet. The grid is
' framed by wall tiles on both sides and below, with a top row of field-out tiles that the field's
' row 1 is then drawn over. MakeBitmap can add an operation strip above the field showing the
' current pair. It can also add a next column showing two upcoming pairs: on the right for player
' 1, or on the left for player 2 with the field shifted right. Negative margins switch these parts
' off. MakeBitmap stores its arguments in fields first, because the Get...Rect helpers choose full
' or mini tiles from mSmallFlag. CreateBitmap is a shared full-size variant without the strip.
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class COutputImageField
    Private mChip As CChip
    Private mSimuData As CSimuData
    Private mPlayerNo As Integer
    ''' <summary>
    ''' Selects half-size chips and the mini tile rectangles; it is overwritten on each MakeBitmap
    ''' call, so the helpers follow the latest call.
    ''' </summary>
    Private mSmallFlag As Boolean = False

    Private mOperationMargin As Integer = 0
    Private mNextMargin As Integer = 0


    Public Sub New(ByVal chip As CChip, ByVal simudata As CSimuData, ByVal playerNo As Integer)
        mChip = chip
        mSimuData = simudata
        mPlayerNo = playerNo
    End Sub

    ''' <summary>
    ''' Size example: ChipSize 16 with smallFlag gives 8-pixel chips, so a 6 by 13 field starts at
    ''' 8*8 = 64 by 8*14 = 112. Player 1 with nextMargin 4 adds 4 + 8 to the width. operationMargin
    ''' 2 adds 2 + 24 = 26 to the height and moves all field drawing down by 26.
    ''' </summary>
    Public Function MakeBitmap(ByVal smallFlag As Boolean, ByVal operationMargin As Integer, ByVal nextMargin As Integer) As Bitmap
        mSmallFlag = smallFlag
        mOperationMargin = operationMargin
        mNextMargin = nextMargin

        Dim bmp As Bitmap

        Dim size As Integer = GetChipSize()

        With mSimuData.Field
            Dim rows As Integer = .Rows
            Dim cols As Integer = .Cols

            Dim width As Integer = size * (cols + 2)
            Dim height As Integer = size * (rows + 1)
            Dim nextOffsetX As Integer = 0

            ' The next column needs a player number above 0 and a non-negative margin. Player 2
            ' draws it at x = 0, so the whole field moves right by one chip plus the margin.
            If (mPlayerNo > 0) And (nextMargin >= 0) Then
                width += nextMargin + size

                If (mPlayerNo = 2) Then
                    nextOffsetX = size + nextMargin
                End If
            End If

            Dim opeOffsetY As Integer = 0
            ' The strip is three chips tall plus the margin, which holds a pair drawn in rows 0 to
            ' 2 around row 1.
            If (operationMargin >= 0) Then
                opeOffsetY = operationMargin + size * 3
                height += opeOffsetY
            End If

            bmp = New Bitmap(width, height)

            Using g As Graphics = Graphics.FromImage(bmp)
                ' While OperationLock is set nothing is drawn here, though the strip's space is
                ' still reserved.
                If (operationMargin >= 0) AndAlso (Not mSimuData.OperationLock) Then
                    Dim kumipuyo As CKumiPuyo = mSimuData.GetOperationPuyo()

                    Select Case kumipuyo.Puyo1
                        ' A pair of values 1 to 5 puts Puyo1 at OperationCol, row 1. These y
                        ' values ignore opeOffsetY, so the pair falls inside the strip at the top
                        ' of the image.
                        Case 1 To 5
                            Dim col As Integer = mSimuData.OperationCol
                            Dim row As Integer = 1

                            Dim drawX As Integer = nextOffsetX + col * size
                            Dim drawY As Integer = row * size


                            Dim srcRect As Rectangle
                            Dim drawRect As Rectangle

                            'ツモ１
                            srcRect = GetPuyoRect(kumipuyo.Puyo1)
                            drawRect = New Rectangle(drawX, drawY, srcRect.Width, srcRect.Height)
                            g.DrawImage(mChip.Bitmap, drawRect, srcRect, GraphicsUnit.Pixel)

                            'ツモ２
                            Select Case mSimuData.OperationDir Mod 4
                                ' Puyo2 goes above, right of, below or left of Puyo1 for
                                ' directions 0, 1, 2 and anything else; e.g. direction 1 with col
                                ' 3 puts it at col 4, row 1.
                                Case 0 : row -= 1
                                Case 1 : col += 1
                                Case 2 : row += 1
                                Case Else : col -= 1
                            End Select
                            drawX = nextOffsetX + col * size
                            drawY = row * size

                            srcRect = GetPuyoRect(kumipuyo.Puyo2)
                            drawRect = New Rectangle(drawX, drawY, srcRect.Width, srcRect.Height)
                            g.DrawImage(mChip.Bitmap, drawRect, srcRect, GraphicsUnit.Pixel)

                        ' A value-6 operation piece is a single tile at column 3, row 1.
                        Case 6
                            'ジャマ
                            Dim srcRect As Rectangle = GetPuyoRect(6)
                            Dim drawRect As Rectangle = New Rectangle(nextOffsetX + 3 * size, 1 * size, srcRect.Width, srcRect.Height)
                            g.DrawImage(mChip.Bitmap, drawRect, srcRect, GraphicsUnit.Pixel)

                    End Select

                End If

                ' Background pass: row 1 gets the field-out tile, row rows+1 and columns 0 and
                ' cols+1 get tile 7, and all other cells get the field tile; e.g. with 6 columns,
                ' columns 0 and 7 are walls.
                For row As Integer = 1 To rows + 1
                    Dim toY As Integer = opeOffsetY + (row - 1) * size

                    For col As Integer = 0 To cols + 1
                        Dim toX As Integer = nextOffsetX + col * size

                        Dim srcRect As Rectangle
                        Select Case row
                            Case 1 : srcRect = GetFieldOutRect()
                            Case rows + 1 : srcRect = GetPuyoRect(7)
                            Case Else
                                Select Case col
                                    Case 0, cols + 1 : srcRect = GetPuyoRect(7)
                                    Case Else : srcRect = GetFieldRect()
                                End Select
                        End Select

                        Dim drawRect As New Rectangle(toX, toY, srcRect.Width, srcRect.Height)
                        g.DrawImage(mChip.Bitmap, drawRect, srcRect, GraphicsUnit.Pixel)

                    Next col
                Next row

                ' Draws Items(col, row) for rows 1 to rows at the same positions as the
                ' background, so row 1 covers the field-out tiles and field row 0 is not drawn.
                For row As Integer = 1 To rows
                    Dim toY As Integer = opeOffsetY + (row - 1) * size

                    For col As Integer = 1 To cols
                        Dim toX As Integer = nextOffsetX + col * size

                        Dim srcRect As Rectangle = GetPuyoRect(.Items(col, row))

                        Dim drawRect As New Rectangle(toX, toY, srcRect.Width, srcRect.Height)
                        g.DrawImage(mChip.Bitmap, drawRect, srcRect, GraphicsUnit.Pixel)

                    Next col
                Next row


                If (mPlayerNo > 0) And (nextMargin >= 0) Then
                    Dim toX As Integer

                    Select Case mPlayerNo
                        Case 2 : toX = 0
                        Case Else : toX = size * (cols + 2) + nextMargin
                    End Select

                    ' Puyo1 sits at chip row row*3 and Puyo2 one chip above it. With
                    ' operationMargin 2 and 8-pixel chips, pair 1 lands at y 50 and 42 and pair 2
                    ' at y 74 and 66. GetNextPuyo receives True whenever the strip is shown.
                    For row As Integer = 1 To 2
                        Dim kumipuyo As CKumiPuyo = mSimuData.GetNextPuyo(row, operationMargin >= 0)
                        Dim puyo As Integer

                        For i2 As Integer = 0 To 1
                            If (i2 = 0) Then
                                puyo = kumipuyo.Puyo1
                            Else
                                puyo = kumipuyo.Puyo2
                            End If

                            Dim toY As Integer = opeOffsetY + size * (row * 3) - size * i2
                            Dim srcRect As Rectangle = GetPuyoRect(puyo)
                            Dim drawRect As New Rectangle(toX, toY, srcRect.Width, srcRect.Height)
                            g.DrawImage(mChip.Bitmap, drawRect, srcRect, GraphicsUnit.Pixel)
                        Next i2
                    Next row
                End If
            End Using
        End With

        Return bmp
    End Function

    ''' <summary>
    ''' Small mode halves ChipSize with integer division, e.g. 16 gives 8 and 15 gives 7.
    ''' </summary>
    Private Function GetChipSize() As Integer
        If (mSmallFlag = False) Then
            Return mChip.ChipSize
        Else
            Return mChip.ChipSize \ 2
        End If
    End Function

    Private Function GetFieldRect() As Rectangle
        If (mSmallFlag = False) Then
            Return mChip.GetFieldRect()
        Else
            Return mChip.GetMiniFieldRect()
        End If
    End Function

    ''' <summary>
    ''' Small mode reuses the mini field tile for the top row instead of a separate out tile.
    ''' </summary>
    Private Function GetFieldOutRect() As Rectangle
        If (mSmallFlag = False) Then
            Return mChip.GetFieldOutRect()
        Else
            Return mChip.GetMiniFieldRect()
        End If
    End Function

    Private Function GetPuyoRect(ByVal puyo As Integer) As Rectangle
        If (mSmallFlag = False) Then
            Return mChip.GetPuyoRect(puyo)
        Else
            Return mChip.GetMiniPuyoRect(puyo)
        End If
    End Function

    ''' <summary>
    ''' GetNumRect, GetDirRect and GetEndFlagRect make the same full or mini choice for number,
    ''' direction and end-flag tiles.
    ''' </summary>
    Private Function GetNumRect(ByVal puyo As Integer) As Rectangle
        If (mSmallFlag = False) Then
            Return mChip.GetNumberRect(puyo)
        Else
            Return mChip.GetMiniNumberRect(puyo)
        End If
    End Function

    Private Function GetDirRect(ByVal puyo As Integer) As Rectangle
        If (mSmallFlag = False) Then
            Return mChip.GetDirectionRect(puyo)
        Else
            Return mChip.GetMiniDirectionRect(puyo)
        End If
    End Function

    Private Function GetEndFlagRect(ByVal puyo As Integer) As Rectangle
        If (mSmallFlag = False) Then
            Return mChip.GetEndFlagRect(puyo)
        Else
            Return mChip.GetMiniEndFlagRect(puyo)
        End If
    End Function

    ''' <summary>
    ''' Full-size variant of MakeBitmap with no operation strip. The chip size is always ChipSize,
    ''' the next column is added whenever playerNo is above 0 without checking nextSpace, and
    ''' GetNextPuyo is called with False.
    ''' </summary>
    Public Shared Function CreateBitmap(ByVal chip As CChip, ByVal simuData As CSimuData, ByVal playerNo As Integer, ByVal nextSpace As Integer) As Bitmap
        Dim bmp As Bitmap

        With simuData.Field
            Dim rows As Integer = .Rows
            Dim cols As Integer = .Cols

            Dim chinsize As Integer = chip.ChipSize
            Dim width As Integer = chinsize * (cols + 2)
            Dim height As Integer = chinsize * (rows + 1)
            Dim nextOffsetX As Integer = 0

            If (playerNo > 0) Then
                width += nextSpace + chinsize

                If (playerNo = 2) Then
                    nextOffsetX = chinsize + nextSpace
                End If
            End If


            bmp = New Bitmap(width, height)

            Using g As Graphics = Graphics.FromImage(bmp)
                For row As Integer = 1 To rows + 1
                    Dim toY As Integer = (row - 1) * chinsize

                    For col As Integer = 0 To cols + 1
                        Dim toX As Integer = nextOffsetX + col * chinsize

                        Dim srcRect As Rectangle
                        Select Case row
                            Case 1 : srcRect = chip.GetFieldOutRect()
                            Case rows + 1 : srcRect = chip.GetPuyoRect(7)
                            Case Else
                                Select Case col
                                    Case 0, cols + 1 : srcRect = chip.GetPuyoRect(7)
                                    Case Else : srcRect = chip.GetFieldRect()
                                End Select
                        End Select

                        Dim drawRect As New Rectangle(toX, toY, srcRect.Width, srcRect.Height)
                        g.DrawImage(chip.Bitmap, drawRect, srcRect, GraphicsUnit.Pixel)

                    Next col
                Next row

                For row As Integer = 1 To rows
                    Dim toY As Integer = (row - 1) * chinsize

                    For col As Integer = 1 To cols
                        Dim toX As Integer = nextOffsetX + col * chinsize

                        Dim srcRect As Rectangle = chip.GetPuyoRect(.Items(col, row))

                        Dim drawRect As New Rectangle(toX, toY, srcRect.Width, srcRect.Height)
                        g.DrawImage(chip.Bitmap, drawRect, srcRect, GraphicsUnit.Pixel)

                    Next col
                Next row

                ' Uses the same next layout as MakeBitmap without the strip offset: pair 1 at chip
                ' rows 3 and 2, pair 2 at chip rows 6 and 5.
                If (playerNo > 0) Then
                    Dim toX As Integer

                    Select Case playerNo
                        Case 2 : toX = 0
                        Case Else : toX = chinsize * (cols + 2) + nextSpace
                    End Select

                    For row As Integer = 1 To 2
                        Dim kumipuyo As CKumiPuyo = simuData.GetNextPuyo(row, False)
                        Dim puyo As Integer

                        For i2 As Integer = 0 To 1
                            If (i2 = 0) Then
                                puyo = kumipuyo.Puyo1
                            Else
                                puyo = kumipuyo.Puyo2
                            End If

                            Dim toY As Integer = chinsize * (row * 3) - chinsize * i2
                            Dim srcRect As Rectangle = chip.GetPuyoRect(puyo)
                            Dim drawRect As New Rectangle(toX, toY, srcRect.Width, srcRect.Height)
                            g.DrawImage(chip.Bitmap, drawRect, srcRect, GraphicsUnit.Pixel)
                        Next i2
                    Next row
                End If
            End Using

        End With

        Return bmp
    End Function

End Class
