' Shows a CSimuData's order list as a scrollable grid of rows and turns mouse and key input into
' edits of that data. DrawAll paints every row into the cached bitmap mImageBuffer. DrawResize
' grows that bitmap by one row, and DrawRow repaints a single row. Draw copies the cache, adds the
' mouse preview chip, the key cursor frame and the order arrow, then swaps the copy into
' pic.Image. Mouse handlers map pixels to an order index (row) and a data index (column) and, in
' Edit mode, pass the selections mirrored from mUCSelect to CSimuData.ChangeOrderData. InitControl
' must supply the data first: every draw routine and mouse handler returns without effect while
' mSimuData is Nothing.
Imports System.Drawing.Drawing2D
Imports PuyoSet.CSimuData

Partial Public Class UCOrder
    ' *設定
    Private mImageBuffer As Bitmap = Nothing
    ''' <summary>
    ''' Pixel thickness of the grid lines around each row, used by every row and cursor position
    ''' formula, by GetImageHeight and by the hit tests.
    ''' </summary>
    Private mGridWeight As Integer = 1
    ''' <summary>
    ''' Pixel thickness of the outer border lines, drawn above the first row, below the last row and
    ''' beside each row.
    ''' </summary>
    Private mBorderWeight As Integer = 1
    ' *イベント
    Public Event OrderMouseClick(ByVal sender As System.Object, _
                                 ByVal e As UCOrder.OrderMouseEventArgs)
    ''' <summary>
    ''' Raised only when KeyEditOrder actually changes value.
    ''' </summary>
    Public Event KeyEditOrderChanged(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised after each successful cell change, insertion or deletion of order data, once the
    ''' redraw is done.
    ''' </summary>
    Public Event OrderPuyoChanged(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs)
    ' *変数
    Private WithEvents mUCSelect As UCSelect
    ''' <summary>
    ''' Optional partner control; when key editing here is switched on or off, its KeyEditField is
    ''' set to the opposite value and it is redrawn.
    ''' </summary>
    Private mUCField As UCField
    ''' <summary>
    ''' The current puyo, number, direction and end flag selections, kept in step with mUCSelect by
    ''' the handlers at the end of the class; mouse edits pass them to ChangeOrderData and Draw uses
    ''' them for the preview chip.
    ''' </summary>
    Private mSelectPuyo As Integer = 0
    Private mSelectNumber As Integer = 0
    Private mSelectDirection As Integer = 0
    Private mSelectEndFlag As Integer = 0
    ''' <summary>
    ''' Data being shown; Nothing until InitControl is called.
    ''' </summary>
    Private mSimuData As CSimuData
    ''' <summary>
    ''' Turns the key cursor on or off: with it False, clicks do not move the key cursor and
    ''' Selected* report the mouse cell.
    ''' </summary>
    Private mKeyFlag As Boolean = True
    ''' <summary>
    ''' Key cursor cell; KeyMove keeps the row within 0 to RowCount - 1 and the column within 0 to
    ''' 7.
    ''' </summary>
    Private mKeyOrderIndex As Integer = 0
    Private mKeyDataIndex As Integer = 0
    ''' <summary>
    ''' Whether the key cursor is active; change it through KeyEditOrder so the field control and
    ''' the event stay in step.
    ''' </summary>
    Private mKeyEditOrder As Boolean = False
    ''' <summary>
    ''' When False, mouse releases make no edits and Draw shows no hover preview.
    ''' </summary>
    Private mMouseFlag As Boolean = True
    ''' <summary>
    ''' Cell under the mouse. The row is -1 when the pointer is off the rows. The column is -1
    ''' outside all cells, and -2 over the left strip up to ChipSize pixels wide, where the arrow is
    ''' drawn.
    ''' </summary>
    Private mMouseOrderIndex As Integer = -1
    Private mMouseDataIndex As Integer = -1
    ''' <summary>
    ''' Press state: the cell where the button went down, kept until the pointer leaves it, when
    ''' MouseMove resets both indexes to -1.
    ''' </summary>
    Private mMouseDown As Boolean = False
    Private mMouseDownOrderIndex As Integer
    Private mMouseDownDataIndex As Integer
    '=============================================================================
    ' 機能 : オーダーマウスイベントクラス
    '
    ' 機能説明
    '
    ' 備考 :  
    '=============================================================================
    Public Class OrderMouseEventArgs
        Inherits MouseEventArgs

        ''' <summary>
        ''' Row and column of the pressed cell, which MouseUp hands to OrderMouseClick listeners.
        ''' </summary>
        Private mOrderIndex As Integer
        Private mDataIndex As Integer

        Public ReadOnly Property OrderIndex As Integer
            Get
                Return mOrderIndex
            End Get
        End Property
        Public ReadOnly Property DataIndex As Integer
            Get
                Return mDataIndex
            End Get
        End Property

        Public Sub New(ByVal e As MouseEventArgs, _
                       ByVal orderIndex As Integer, _
                       ByVal dataIndex As Integer)
            ' Copies the button, click count, position and wheel delta of the original event, so
            ' listeners get the mouse data and the cell together.
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            mOrderIndex = orderIndex
            mDataIndex = dataIndex
        End Sub
    End Class
    '=============================================================================
    ' プロパティ : 画像
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property Bitmap() As Bitmap
        Get
            ' Passes through to pic, as do ChipSize and DrawSize below; this control keeps no
            ' copy.
            Return pic.Bitmap
        End Get
        Set(ByVal value As Bitmap)
            pic.Bitmap = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : ぷよチップのサイズ
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property ChipSize() As Integer
        Get
            Return pic.ChipSize
        End Get
        Set(ByVal value As Integer)
            pic.ChipSize = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : ぷよチップの描画サイズ
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property DrawSize() As Integer
        Get
            ' DrawSize sets the layout: every row height, column offset and hit test is derived
            ' from it, whereas ChipSize is used only for the left strip hit test and one chip
            ' offset.
            Return pic.DrawSize
        End Get
        Set(ByVal value As Integer)
            pic.DrawSize = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : 背景色
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As Color)
            MyBase.BackColor = value
            ' Kept in step with pnl so the area around the image matches; Draw resets both to
            ' SystemColors.Control.
            pnl.BackColor = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : 行の高さ
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public ReadOnly Property RowHeight() As Integer
        Get
            ' One pixel of padding above and below a chip: a DrawSize of 16 gives rows 18 pixels
            ' high, and the row pitch is 18 + mGridWeight = 19.
            Return pic.DrawSize + 2
        End Get
    End Property
    '=============================================================================
    ' プロパティ : 列挙フィールド
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property UCField() As UCField
        Get
            Return mUCField
        End Get
        Set(ByVal value As UCField)
            mUCField = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : 列挙選択UC
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property UCSelect() As UCSelect
        Get
            Return mUCSelect
        End Get
        Set(ByVal value As UCSelect)
            mUCSelect = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : 選択ぷよ
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property SelectPuyo() As Integer
        Get
            Return mSelectPuyo
        End Get
        Set(ByVal value As Integer)
            mSelectPuyo = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : 選択数字
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property SelectNumber() As Integer
        Get
            Return mSelectNumber
        End Get
        Set(ByVal value As Integer)
            mSelectNumber = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : 選択方向
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property SelectDirection() As Integer
        Get
            Return mSelectDirection
        End Get
        Set(ByVal value As Integer)
            mSelectDirection = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : 詰み終了フラグ
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property SelectEndFlag() As Integer
        Get
            Return mSelectEndFlag
        End Get
        Set(ByVal value As Integer)
            mSelectEndFlag = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : 詰みデータ
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public ReadOnly Property SimuData() As CSimuData
        Get
            Return mSimuData
        End Get
    End Property
    '=============================================================================
    ' プロパティ : オーダー数
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public ReadOnly Property OrderCount() As Integer
        Get
            If Not mSimuData Is Nothing Then
                ' Zero when no data is attached, so RowCount and the drawing loops do nothing.
                Return mSimuData.Order.Count
            Else
                Return 0
            End If
        End Get
    End Property
    '=============================================================================
    ' プロパティ : オーダーインデックス
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public ReadOnly Property OrderIndex() As Integer
        Get
            If Not mSimuData Is Nothing Then
                Return mSimuData.OrderIndex
            Else
                Return 0
            End If
        End Get
    End Property
    '=============================================================================
    ' プロパティ : 行の数
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public ReadOnly Property RowCount() As Integer
        Get
            If mSimuData Is Nothing Then Return 0
            Dim count As Integer = OrderCount
            ' Edit mode adds one blank row after the last order, where a click can append a new
            ' order. The extra row is offered only while there are fewer than 999 orders: 10
            ' orders give 11 rows, 999 orders give 999 rows.
            Select Case mSimuData.Mode
                Case EMode.Edit
                    If count < 999 Then
                        Return count + 1
                    Else
                        Return count
                    End If
                Case Else
                    Return count
            End Select
        End Get
    End Property
    '=============================================================================
    ' プロパティ : マウスフラグ
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property MouseFlag() As Boolean
        Get
            Return mMouseFlag
        End Get
        Set(ByVal value As Boolean)
            mMouseFlag = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : マウスオーダーインデックス
    ' 
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property MouseOrderIndex() As Integer
        Get
            Return mMouseOrderIndex
        End Get
        Set(ByVal value As Integer)
            mMouseOrderIndex = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : マウスデータインデックス
    ' 
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property MouseDataIndex() As Integer
        Get
            Return mMouseDataIndex
        End Get
        Set(ByVal value As Integer)
            mMouseDataIndex = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : キーフラグ
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property KeyFlag() As Boolean
        Get
            Return mKeyFlag
        End Get
        Set(ByVal value As Boolean)
            mKeyFlag = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : キーオーダーインデックス
    '
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property KeyOrderIndex() As Integer
        Get
            Return mKeyOrderIndex
        End Get
        Set(ByVal value As Integer)
            mKeyOrderIndex = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : キーデータインデックス
    ' 
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property KeyDataIndex() As Integer
        Get
            Return mKeyDataIndex
        End Get
        Set(ByVal value As Integer)
            mKeyDataIndex = value
        End Set
    End Property
    '=============================================================================
    ' プロパティ : キー編集オーダー
    ' 
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Property KeyEditOrder() As Boolean
        Get
            Return mKeyEditOrder
        End Get
        Set(ByVal value As Boolean)
            ' Acts only on a real change, so setting the same value neither redraws the field nor
            ' raises the event again.
            If mKeyEditOrder <> value Then
                mKeyEditOrder = value
                If mKeyEditOrder Then
                    ' Scrolling to the key row first makes the newly activated cursor visible.
                    Call ShowRow(mKeyOrderIndex)
                End If
                If Not mUCField Is Nothing Then
                    ' Opposite values hand key focus between this grid and the field.
                    mUCField.KeyEditField = Not mKeyEditOrder
                    mUCField.Draw()
                End If
                RaiseEvent KeyEditOrderChanged(Me, New EventArgs)
            End If
        End Set
    End Property
    '=============================================================================
    ' プロパティ : 選択オーダーインデックス
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public ReadOnly Property SelectedOrderIndex() As Integer
        Get
            ' The key cursor wins only while both the key flag and key editing are on; otherwise
            ' the mouse cell is reported, which may be -1.
            If mKeyFlag AndAlso mKeyEditOrder Then
                Return mKeyOrderIndex
            Else
                Return mMouseOrderIndex
            End If
        End Get
    End Property
    '=============================================================================
    ' プロパティ : 選択データインデックス
    ' 
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public ReadOnly Property SelectedDataIndex() As Integer
        Get
            If mKeyFlag AndAlso mKeyEditOrder Then
                Return mKeyDataIndex
            Else
                Return mMouseDataIndex
            End If
        End Get
    End Property
    '=============================================================================
    ' 機能 : 初期化
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Public Sub InitControl(ByVal simuData As CSimuData)
        ' Only stores the reference; nothing is drawn until DrawAll or Draw is called.
        mSimuData = simuData
    End Sub
    '=============================================================================
    ' 機能 : 表示全更新
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Public Sub DrawAll(ByVal drawFlag As Boolean)
        ' Rebuilds the whole cache: resizes pic to fit every row, replaces the bitmap and repaints
        ' each row into it.
        If mSimuData Is Nothing Then Exit Sub
        ' pic is resized first because the new buffer takes its size from pic's client rectangle.
        pic.Height = GetImageHeight()
        If Not mImageBuffer Is Nothing Then mImageBuffer.Dispose()
        mImageBuffer = New Bitmap(pic.ClientRectangle.Width, pic.ClientRectangle.Height)
        Using g As Graphics = pic.GraphicsFromImage(mImageBuffer)
            Dim i As Integer
            Dim rows As Integer = RowCount

            If rows > 0 Then
                For i = 0 To rows - 1
                    Call DrawRow(g, i)
                Next i
            End If
        End Using
        ' Callers pass False when they will call Draw themselves after further row repaints.
        If drawFlag Then Call Draw()
        ' Scroll range is recomputed because the image height may have changed.
        Call ChangeScrollBarSettings()
    End Sub
    ''' <summary>
    ''' Grows the cache after one row is added at the end. The old image is copied to the top of a
    ''' taller bitmap and only the new last row is painted. Callers repaint any other changed row
    ''' with DrawRow. Without a cache it falls back to DrawAll.
    ''' </summary>
    Public Sub DrawResize(ByVal drawFlag As Boolean)
        If mSimuData Is Nothing Then Exit Sub
        If Not mImageBuffer Is Nothing Then
            ' The old bitmap stays alive until it has been copied into the new one, and is
            ' disposed only afterwards.
            Dim oldBitmap As Image = mImageBuffer
            pic.Height = GetImageHeight()
            mImageBuffer = New Bitmap(pic.ClientRectangle.Width, pic.ClientRectangle.Height)
            Using g As Graphics = pic.GraphicsFromImage(mImageBuffer)
                If RowCount > 0 Then
                    g.DrawImage(oldBitmap, 0, 0, New Rectangle(0, 0, oldBitmap.Width, oldBitmap.Height), GraphicsUnit.Pixel)
                    Call DrawRow(g, RowCount - 1)
                End If
            End Using
            oldBitmap.Dispose()
            If drawFlag Then Call Draw()
            Call ChangeScrollBarSettings()
        Else
            Call DrawAll(drawFlag)
        End If
    End Sub
    ''' <summary>
    ''' Repaints one row into the existing cache; expects mImageBuffer to have been built by DrawAll
    ''' or DrawResize.
    ''' </summary>
    Public Sub DrawRow(ByVal drawFlag As Boolean, _
                       ByVal rowIndex As Integer)
        If mSimuData Is Nothing Then Exit Sub
        Using g As Graphics = pic.GraphicsFromImage(mImageBuffer)
            Call DrawRow(g, rowIndex)
        End Using
        If drawFlag Then Call Draw()
    End Sub
    '=============================================================================
    ' 機能 : 行描画
    ' 
    ' 機能説明
    ' 
    ' 備考 : 
    '=============================================================================
    Private Sub DrawRow(ByVal g As Graphics, _
                        ByVal rowIndex As Integer)
        ' Negative rows are ignored. A row at or past the order count is drawn as a blank entry
        ' row.
        If mSimuData Is Nothing Then Exit Sub
        If rowIndex < 0 Then Exit Sub

        Dim chip As Integer = pic.DrawSize
        Dim rowPoint As Integer = RowHeight

        ' Row geometry with DrawSize 16 and weights of 1: pitch 19, so row 2 starts at y = 19 * 2
        ' + 1 + 1 = 40. x = 16 + 1 + 1 + 1 = 19 leaves one chip width on the left for the order
        ' arrow, and w = 144 + 4 + 6 = 154.
        Dim y As Integer = (rowPoint + mGridWeight) * rowIndex + mGridWeight + mBorderWeight
        Dim x As Integer = chip + mGridWeight + mGridWeight + mBorderWeight
        Dim w As Integer = chip * 9 + (mBorderWeight + 1) * 2 + (mGridWeight + 2) * 2
        Dim h As Integer = rowPoint

        ' Lines are drawn with no pixel offset so one-pixel rules land on whole pixels; the offset
        ' switches to Half before chips and text.
        g.PixelOffsetMode = PixelOffsetMode.None
        ' 背景クリア
        If rowIndex < mSimuData.Order.Count Then
            g.FillRectangle(Brushes.White, New Rectangle(x, y, w, h))
        Else
            Dim brush As New SolidBrush(SystemColors.Control)
            g.FillRectangle(brush, New Rectangle(x, y, w, h))
            brush.Dispose()
        End If
        ' 境界罫線描画
        Dim i As Integer
        ' Each row draws only its own edges, so the outer border goes on top of the first row and
        ' under the last row and adjacent rows never double it.
        If rowIndex <= 0 Then
            For i = 1 To mBorderWeight
                Call g.DrawLine(Pens.Black, New Point(x - mGridWeight - mBorderWeight, y - mGridWeight - i), _
                                            New Point(x + (w - 1) + mGridWeight + mBorderWeight, y - mGridWeight - i))
            Next i
        End If
        If rowIndex >= RowCount - 1 Then
            For i = 1 To mBorderWeight
                Call g.DrawLine(Pens.Black, New Point(x - mGridWeight - mBorderWeight, y + (h - 1) + mGridWeight + i), _
                                            New Point(x + (w - 1) + mGridWeight + mBorderWeight, y + (h - 1) + mGridWeight + i))
            Next i
        End If
        ' グリッド罫線描画
        For i = 1 To mGridWeight
            ' Each pass grows the rectangle by one pixel on every side, giving a frame mGridWeight
            ' pixels thick just outside the cell area.
            Call g.DrawRectangle(Pens.Black, New Rectangle(x - i, _
                                                           y - i, _
                                                           w - 1 + (i * 2), _
                                                           h - 1 + (i * 2)))
        Next i
        ' 行見出し罫線描画
        For i = 1 To mBorderWeight
            ' Vertical border lines left and right of the row, spanning the cell, grid and border
            ' heights so they join the top and bottom borders.
            Call g.DrawLine(Pens.Black, New Point(x - mGridWeight - i, _
                                                  y - mGridWeight - mBorderWeight), _
                                        New Point(x - mGridWeight - i, _
                                                  y + (h - 1) + mGridWeight + mBorderWeight))
            Call g.DrawLine(Pens.Black, New Point(x + (w - 1) + mGridWeight + i, _
                                                  y - mGridWeight - mBorderWeight), _
                                        New Point(x + (w - 1) + mGridWeight + i, _
                                                  y + (h - 1) + mGridWeight + mBorderWeight))
        Next i
        ' 文字列罫線描画
        Dim xx As Integer = x + chip + 2
        With g
            ' Two column separators. The first, at x + chip + 2, closes the row number column. The
            ' second, chip * 2 + 3 further on, closes the two puyo columns. With x 19 and chip 16
            ' they fall at 37 and 72, just after the cells GetDataX places at 39..54 and 55..70.
            Call .DrawLine(Pens.Black, New Point(xx, y - mGridWeight - mBorderWeight), _
                                       New Point(xx, y + (h - 1) + mGridWeight + mBorderWeight))
            xx = xx + chip * 2 + 3
            Call .DrawLine(Pens.Black, New Point(xx, y - mGridWeight - mBorderWeight), _
                                       New Point(xx, y + (h - 1) + mGridWeight + mBorderWeight))
        End With
        g.PixelOffsetMode = PixelOffsetMode.Half
        ' 行番号描画
        With g
            Dim tmpX As Integer = GetNumberX(x)
            Dim tmpY As Integer
            tmpY = y + 1
            Dim tmpValue As Integer = rowIndex + 1
            ' Row numbers are one-based. Up to 99 they show as two digits. From 100 they show
            ' three digits in the mini font, the first digit on top and the last two half a chip
            ' lower: row index 122 shows "1" over "23".
            If tmpValue < 100 Then
                pic.DrawString(g, tmpX, tmpY, tmpValue.ToString("00"))
            Else
                Dim tmpText As String = tmpValue.ToString("000")
                pic.DrawMiniString(g, tmpX, tmpY, tmpText.Substring(0, 1))
                pic.DrawMiniString(g, tmpX, tmpY + chip \ 2, tmpText.Substring(1, 2))
            End If
        End With
        ' データ描画
        Dim tmpC As COrderData
        ' The blank entry row is drawn from a new COrderData, so it uses the same branches as a
        ' data row.
        If rowIndex < mSimuData.Order.Count Then
            tmpC = mSimuData.Order(rowIndex)
        Else
            tmpC = New COrderData
        End If
        With g
            Dim tmpY As Integer = y + 1
            Dim puyo1 As Integer = tmpC.Puyo1
            ' Puyo1 picks the layout. Values 1 to 5 draw the pair in columns 0 and 1. If Col is 1
            ' to 6, Col goes in column 2 and the direction chip in column 3; otherwise a Direction
            ' of 1 to 3 is drawn as an end flag chip in column 2. Values 6 and 8 have their own
            ' branches, and any other value leaves the data area empty.
            Select Case puyo1
                Case 1, 2, 3, 4, 5
                    ' 1ばん目ぷよ
                    Dim tmpX As Integer = GetDataX(x, 0, chip)
                    pic.DrawChip(g, tmpX, tmpY, pic.GetPuyoRect(puyo1))
                    ' 2ばん目ぷよ
                    tmpX = GetDataX(x, 1, chip)
                    Dim puyo2 As Integer = tmpC.Puyo2
                    pic.DrawChip(g, tmpX, tmpY, pic.GetPuyoRect(puyo2))
                    Dim col As Integer = tmpC.Col
                    Dim direction As Integer = tmpC.Direction
                    Select Case col
                        Case 1, 2, 3, 4, 5, 6
                            ' 縦
                            tmpX = GetDataX(x, 2, chip)
                            pic.DrawChip(g, tmpX, tmpY, pic.GetNumberRect(col))
                            ' 方向
                            tmpX = GetDataX(x, 3, chip)
                            pic.DrawChip(g, tmpX, tmpY, pic.GetDirectionRect(direction))
                        Case Else
                            Select Case direction
                                Case 1, 2, 3
                                    tmpX = GetDataX(x, 2, chip)
                                    pic.DrawChip(g, tmpX, tmpY, pic.GetEndFlagRect(direction))
                            End Select
                    End Select
                Case 6
                    ' In Edit mode value 6 shows each of the six counts as its own chip so each
                    ' can be edited per column; in other modes it shows them as one bracketed text
                    ' from JyamaCountsText.
                    Select Case mSimuData.Mode
                        Case EMode.Edit
                            ' 1ばん目ぷよ
                            Dim tmpX As Integer = GetDataX(x, 0, chip)
                            pic.DrawChip(g, tmpX, tmpY, pic.GetPuyoRect(puyo1))
                            ' Read at indexes 1 through 6 into columns 2 through 7, so the array
                            ' needs at least seven elements.
                            Dim n() As Integer = tmpC.JyamaCounts
                            Dim k As Integer = 1
                            For k = 1 To 6
                                tmpX = GetDataX(x, k + 1, chip)
                                pic.DrawChip(g, tmpX, tmpY, pic.GetNumberRect(n(k)))
                            Next k
                        Case Else
                            Dim tmpX As Integer = GetDataX(x, 0, chip) + ChipSize \ 2
                            pic.DrawChip(g, tmpX, tmpY, pic.GetPuyoRect(puyo1))
                            tmpX = GetDataX(x, 2, chip)
                            Dim tmpText As String = tmpC.JyamaCountsText
                            pic.DrawString(g, tmpX, tmpY, String.Format("[{0}]", tmpText))
                    End Select
                Case 8
                    ' ウェイト
                    Dim tmpX As Integer = GetDataX(x, 2, chip)
                    Dim tmpText As Integer = tmpC.WaitCount
                    ' The count is padded to two digits: a WaitCount of 5 shows as WAIT(05).
                    pic.DrawString(g, tmpX, tmpY, String.Format("WAIT({0})", tmpText.ToString("00")))
            End Select
        End With
    End Sub
    '=============================================================================
    ' 機能 : 描画
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Public Sub Draw()
        If mSimuData Is Nothing Then Exit Sub
        ' Builds the cache on first use without a nested Draw call, since this call paints the
        ' screen anyway.
        If mImageBuffer Is Nothing Then
            Call DrawAll(False)
        End If

        If BackColor <> SystemColors.Control Then BackColor = SystemColors.Control

        Dim tmpBitmap As Bitmap
        Dim lineHeight As Integer = RowHeight
        ' Overlays go on a copy, so the cache stays free of cursors and the next Draw starts from
        ' clean rows.
        tmpBitmap = New Bitmap(mImageBuffer)
        Using g As Graphics = pic.GraphicsFromImage(tmpBitmap)
            Dim x As Integer
            Dim y As Integer

            Dim chip As Integer

            Dim drawFlag As Boolean

            Dim c As COrderData
            Dim emptyFlag As Boolean

            Select Case mSimuData.Mode
                Case EMode.Edit
                    ' Cursor overlays exist only in Edit mode; in other modes only the order arrow
                    ' is added.
                    chip = pic.DrawSize
                    ' マウスカーソル
                    If mMouseFlag AndAlso _
                       mMouseOrderIndex >= 0 Then
                        ' Hovering the blank entry row uses an empty COrderData and the control
                        ' colour, matching how DrawRow paints that row.
                        Select Case mMouseOrderIndex
                            Case 0 To mSimuData.Order.Count - 1
                                c = mSimuData.Order(mMouseOrderIndex)
                                emptyFlag = False
                            Case Else
                                c = New COrderData
                                emptyFlag = True
                        End Select
                        ' Same origin formula as DrawRow, so the preview lands exactly on the
                        ' hovered cell.
                        y = (lineHeight + mGridWeight) * mMouseOrderIndex + mGridWeight + mBorderWeight
                        x = chip + mGridWeight + mGridWeight + mBorderWeight
                        Dim yy As Integer = y + 1
                        Dim xx As Integer = GetDataX(x, mMouseDataIndex, chip)
                        Dim r As Rectangle
                        drawFlag = False
                        ' The preview shows what a click would place. In columns 0 and 1 it is the
                        ' selected puyo if below 7. In columns 2 to 7 it depends on the row: a
                        ' Puyo1 of 1 to 5 previews the end flag or number in column 2, the
                        ' direction in column 3, and the end flag in columns 4 to 7 only when Col
                        ' is 0. A Puyo1 of 6 previews the number in any of them.
                        Select Case mMouseDataIndex
                            Case 0, 1
                                If mSelectPuyo < 7 Then
                                    r = pic.GetPuyoRect(mSelectPuyo)
                                    drawFlag = True
                                End If
                            Case 2, 3, 4, 5, 6, 7
                                Select Case c.Puyo1
                                    Case 1, 2, 3, 4, 5
                                        If mMouseDataIndex = 2 Then
                                            If mSelectNumber = 0 Then
                                                r = pic.GetEndFlagRect(mSelectEndFlag)
                                            Else
                                                r = pic.GetNumberRect(mSelectNumber)
                                            End If
                                            drawFlag = True
                                        ElseIf mMouseDataIndex = 3 Then
                                            r = pic.GetDirectionRect(mSelectDirection)
                                            drawFlag = True
                                        Else
                                            If c.Col = 0 Then
                                                r = pic.GetEndFlagRect(mSelectEndFlag)
                                                drawFlag = True
                                            End If
                                        End If
                                    Case 6
                                        ' 通常ぷよのページ
                                        r = pic.GetNumberRect(mSelectNumber)
                                        drawFlag = True
                                End Select
                        End Select
                        If drawFlag Then
                            ' 白ヌキ
                            If Not emptyFlag Then
                                With g
                                    Call .FillRectangle(Brushes.White, _
                                                        New Rectangle(xx, yy, chip, chip))
                                End With
                            Else
                                Dim brush As New SolidBrush(SystemColors.Control)
                                g.FillRectangle(brush, _
                                                New Rectangle(xx, yy, chip, chip))
                                brush.Dispose()
                            End If
                            Call pic.DrawChip(g, xx, yy, r)
                        End If
                    End If
                    ' キーカーソル
                    If mKeyFlag AndAlso _
                       mKeyEditOrder AndAlso _
                       mKeyOrderIndex >= 0 Then
                        ' The key cursor is drawn after the mouse preview, so it frames the cell
                        ' even when both point at it.
                        y = (lineHeight + mGridWeight) * mKeyOrderIndex + mGridWeight + mBorderWeight
                        x = chip + mGridWeight + mGridWeight + mBorderWeight
                        Select Case mKeyDataIndex
                            Case 0 To 7
                                Dim p2 As Pen
                                Dim xx As Integer
                                Dim yy As Integer
                                g.PixelOffsetMode = PixelOffsetMode.None
                                yy = y + 1
                                xx = GetDataX(x, mKeyDataIndex, chip)
                                Dim i As Integer = 1
                                ' Three nested squares, black, white, black, one pixel apart, keep
                                ' the frame visible on any chip colour. With chip 16 the inner
                                ' square at xx - 1 spans 17 pixels, hugging the chip.
                                For i = 1 To 3
                                    Select Case i
                                        Case 2
                                            p2 = Pens.White
                                        Case Else
                                            p2 = Pens.Black
                                    End Select
                                    g.DrawRectangle(p2, _
                                                    New Rectangle(xx - i, _
                                                                  yy - i, _
                                                                  chip + (i * 2 - 1), _
                                                                  chip + (i * 2 - 1)))
                                Next i
                                ' The offset is restored because the order arrow below is drawn
                                ' with Half.
                                g.PixelOffsetMode = PixelOffsetMode.Half
                        End Select
                    End If
            End Select
            ' オーダカーソル
            Call pic.DrawChip(g, _
                              0, _
                              (lineHeight + mGridWeight) * mSimuData.OrderIndex + mGridWeight + mBorderWeight + 1, _
                              pic.GetArrowRect())
        End Using
        ' The arrow just drawn at x 0 marks the row of mSimuData.OrderIndex in every mode. The new
        ' image goes into pic before the old one is disposed, so pic never holds a disposed
        ' bitmap.
        Dim oldBitmap As Image = pic.Image
        pic.Image = tmpBitmap
        If Not oldBitmap Is Nothing Then oldBitmap.Dispose()
    End Sub
    '=============================================================================
    ' 機能 : イメージの高さを取得する
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Private Function GetImageHeight() As Integer
        Return (RowHeight + mGridWeight) * RowCount + mGridWeight + mBorderWeight * 2
    End Function
    '=============================================================================
    ' 機能 : 番号を描画するx座標
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Private Function GetNumberX(ByVal l As Integer) As Integer
        ' Row numbers start one pixel inside the row's left edge.
        Return l + 1
    End Function
    '=============================================================================
    ' 機能 : データを描画するx座標
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Private Function GetDataX(ByVal l As Integer, _
                              ByVal dataIndex As Integer, _
                              ByVal drawSize As Integer) As Integer
        ' Columns 0 and 1 sit 4 pixels past their chip multiple, later columns 8 pixels past to
        ' clear the second separator. With l 19 and chip 16: column 0 at 39, column 1 at 55,
        ' column 2 at 75, column 7 at 155.
        Select Case dataIndex
            Case 0, 1
                Return l + (drawSize * (1 + dataIndex)) + 4
            Case Else
                Return l + (drawSize * (1 + dataIndex)) + 8
        End Select
    End Function
    '=============================================================================
    ' 機能 : スクロールバー設定
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Private Sub ChangeScrollBarSettings()
        With sb
            Dim lc As Integer
            Dim lineHeight As Integer
            Dim vc As Integer

            lineHeight = RowHeight
            ' Maximum becomes the last row index: a 212 pixel image at pitch 19 gives 11 rows, so
            ' Maximum is 10.
            lc = Math.Max(1, (pic.Height \ (lineHeight + mGridWeight))) - 1
            .Maximum = lc
            .Minimum = 0
            ' LargeChange is the number of whole rows the panel can show, at least 1: a 100 pixel
            ' panel gives (100 - 3) \ 19 = 5.
            vc = Math.Max(1, ((pnl.Height - mBorderWeight * 2 - mGridWeight) \ (lineHeight + mGridWeight)))
            .LargeChange = vc
            .SmallChange = 1
            Dim val As Integer
            ' The largest value a user can scroll to is Maximum - LargeChange + 1, 6 in the
            ' example; a current value at or past it is moved there so no empty space shows below
            ' the last row.
            val = Math.Max(0, .Maximum - (.LargeChange - 1))
            If .Value >= val Then
                Call ChangeScrollBarValue(val)
            End If
            ' sb is shown only when the rows outnumber the visible slots, e.g. 10 >= 5.
            .Visible = lc >= vc
        End With
    End Sub
    '=============================================================================
    ' 機能 : スクロールバー移動
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Private Sub ChangeScrollBarValue(ByVal scrollBarValue As Integer)
        ' Out-of-range values are ignored, so pic is never moved past the rows.
        If scrollBarValue < sb.Minimum OrElse _
           scrollBarValue > sb.Maximum Then Exit Sub
        Dim lineHeight As Integer = RowHeight
        ' pic is moved up by whole rows; the step of lineHeight + 1 equals the row pitch only
        ' while mGridWeight is 1.
        pic.Top = 0 - (scrollBarValue * (lineHeight + 1))
        Call Draw()
        ' Set after the image moves and only when it differs; assigning Value in code does not
        ' raise Scroll, so sb_Scroll is not re-entered.
        If sb.Value <> scrollBarValue Then sb.Value = scrollBarValue
    End Sub
    '=============================================================================
    ' 機能 : オーダーインデックスが表示されるように、スクロールバーを移動する。
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Public Sub ShowRow(ByVal rowIndex As Integer)
        ' Scrolls as little as needed. A row above the window becomes the top row. A row below it
        ' becomes the bottom row: with Value 3 and LargeChange 5, row 9 sets Value to 5 so rows 5
        ' to 9 show.
        If rowIndex < 0 Then rowIndex = 0
        With sb
            If rowIndex < .Value Then
                Call ChangeScrollBarValue(rowIndex)
            ElseIf rowIndex >= .Value + .LargeChange Then
                Call ChangeScrollBarValue(rowIndex - (.LargeChange - 1))
            End If
        End With
    End Sub
    '=============================================================================
    ' 機能 : スクロールバースクロール
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Private Sub sb_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles sb.Scroll
        Call ChangeScrollBarValue(e.NewValue)
    End Sub
    '=============================================================================
    ' 機能 : パネルリサイズ
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Private Sub pnl_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles pnl.Resize
        ' Panel height sets how many rows fit, so the scroll range is recomputed on every resize.
        Call ChangeScrollBarSettings()
    End Sub
    '=============================================================================
    ' 機能 : マウス
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Private Sub pic_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pic.MouseMove
        If mSimuData Is Nothing Then Exit Sub
        Dim oldOrderIndex As Integer = mMouseOrderIndex  ' マウスの行index
        Dim oldDataIndex As Integer = mMouseDataIndex ' マウスの列index
        Dim orderIndex As Integer
        Dim dataIndex As Integer
        ' Both indexes come from the pointer position in pic's coordinates, so they stay correct
        ' while pic is scrolled.
        orderIndex = GetOrderIndexFromY(e.Y)
        dataIndex = GetDataIndexFromX(e.X)
        ' While a button is held, the hover cell follows the pointer only inside the pressed cell;
        ' leaving it clears both the hover and the press cell to -1, so a later release makes no
        ' edit there.
        If Not mMouseDown OrElse _
           (mMouseDownOrderIndex = orderIndex AndAlso _
            mMouseDownDataIndex = dataIndex) Then
            mMouseOrderIndex = orderIndex
            mMouseDataIndex = dataIndex
        Else
            mMouseOrderIndex = -1
            mMouseDataIndex = -1
            mMouseDownOrderIndex = -1
            mMouseDownDataIndex = -1
        End If
        Select Case mSimuData.Mode
            Case EMode.Edit
                ' A press still inside a valid cell moves the key cursor to it and turns key
                ' editing on if it is not already there.
                If mKeyFlag AndAlso _
                    mMouseDown AndAlso _
                    mMouseDownOrderIndex >= 0 AndAlso _
                    mMouseDownDataIndex >= 0 AndAlso _
                    orderIndex >= 0 AndAlso _
                    dataIndex >= 0 Then
                    If Not mKeyEditOrder OrElse _
                       mKeyOrderIndex <> orderIndex OrElse _
                       mKeyDataIndex <> dataIndex Then
                        mKeyOrderIndex = orderIndex
                        mKeyDataIndex = dataIndex
                        Me.KeyEditOrder = True
                        Call Draw()
                        Call ShowRow(mKeyOrderIndex)
                    End If
                End If

                ' Redraws only when the hover cell changed, to avoid a repaint on every pixel of
                ' movement.
                If mMouseOrderIndex <> oldOrderIndex OrElse _
                   mMouseDataIndex <> oldDataIndex Then
                    Call Draw()
                End If
                ' With Ctrl held, each move ends and restarts the press at the pointer, so MouseUp
                ' applies the current selection to whichever cell the press is still valid in; a
                ' Ctrl drag can edit several cells in turn.
                If mMouseDown AndAlso _
                   (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                    Call pic_MouseUp(sender, e)
                    Call pic_MouseDown(sender, e)
                End If
            Case Else
        End Select
        ' カーソルの描画
        Select Case mMouseDataIndex
            ' -2 is the left strip. Over a data row it shows a hand outside Edit mode and the
            ' default cursor in Edit mode; data cells show a hand only in Edit mode over a valid
            ' row.
            Case -2
                If mMouseOrderIndex >= 0 AndAlso _
                   mMouseOrderIndex < OrderCount Then
                    Select Case mSimuData.Mode
                        Case EMode.Edit
                            pic.Cursor = Cursors.Default
                        Case Else
                            pic.Cursor = Cursors.Hand
                    End Select
                Else
                    pic.Cursor = Cursors.Default
                End If
            Case Is >= 0
                If mSimuData.Mode = EMode.Edit AndAlso _
                   mMouseOrderIndex >= 0 Then
                    pic.Cursor = Cursors.Hand
                Else
                    pic.Cursor = Cursors.Default
                End If
            Case Else
                pic.Cursor = Cursors.Default
        End Select
    End Sub
    Private Sub pic_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles pic.MouseLeave
        If mSimuData Is Nothing Then Exit Sub
        Dim oldOrderIndex As Integer = mMouseOrderIndex
        mMouseOrderIndex = -1
        mMouseDataIndex = -1
        ' Redraws only when a hover row had been shown, so leaving an empty area costs nothing.
        If oldOrderIndex >= 0 Then Call Draw()
        pic.Cursor = Cursors.Default
    End Sub
    Private Sub pic_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pic.MouseDown
        ' あらかじめMouseMoveを発行
        Call pic_MouseMove(sender, e)
        ' MouseMove has just run with mMouseDown still False, so the hover cell here is the cell
        ' under the pointer without any drag filtering.
        If mSimuData Is Nothing Then Exit Sub
        mMouseDown = True
        mMouseDownOrderIndex = mMouseOrderIndex
        mMouseDownDataIndex = mMouseDataIndex
        Select Case mSimuData.Mode
            Case EMode.Edit
                ' In Edit mode a press on a valid cell moves the key cursor there, so the keys
                ' continue from the clicked cell.
                If mMouseOrderIndex >= 0 AndAlso _
                   mMouseDataIndex >= 0 AndAlso _
                   mKeyFlag Then
                    mKeyOrderIndex = mMouseOrderIndex
                    mKeyDataIndex = mMouseDataIndex
                    Me.KeyEditOrder = True
                    Call Draw()
                    Call ShowRow(mKeyOrderIndex)
                End If
            Case Else
        End Select
    End Sub
    Private Sub pic_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pic.MouseUp
        If mSimuData Is Nothing Then Exit Sub
        ' Only a release that follows a press on this control does anything; the flag is cleared
        ' first, so the Ctrl-drag restart cannot apply one press twice.
        If mMouseDown Then
            mMouseDown = False
            Select Case mSimuData.Mode
                Case EMode.Edit
                    ' Edits need a valid hover cell, the mouse flag and the left button; other
                    ' buttons only raise the click event.
                    If mMouseOrderIndex >= 0 AndAlso _
                       mMouseDataIndex >= 0 AndAlso _
                       mMouseFlag Then
                        Select Case e.Button
                            Case Windows.Forms.MouseButtons.Left
                                Dim length As Integer = mSimuData.Order.Count
                                ' A release on the blank entry row appends at index Order.Count.
                                ' If the data accepts the change, the cache grows by a row, the
                                ' edited row and the new last row are repainted, and the view
                                ' scrolls to the end.
                                If mMouseOrderIndex >= length Then
                                    mMouseOrderIndex = length
                                    Dim c As New COrderData
                                    If mSimuData.ChangeOrderData(mMouseOrderIndex, _
                                                       mMouseDataIndex, _
                                                       mSelectPuyo, _
                                                       mSelectNumber, _
                                                       mSelectDirection, _
                                                       mSelectEndFlag) Then
                                        ' 再描画
                                        Call DrawResize(False)
                                        Call DrawRow(False, mMouseOrderIndex)
                                        Call DrawRow(False, RowCount - 1)
                                        Call Draw()
                                        Call ShowRow(RowCount - 1)
                                        RaiseEvent OrderPuyoChanged(Me, New EventArgs)
                                    End If
                                Else
                                    ' An existing row changes in place, so repainting that one row
                                    ' is enough.
                                    If mSimuData.ChangeOrderData(mMouseOrderIndex, _
                                                       MouseDataIndex, _
                                                       mSelectPuyo, _
                                                       mSelectNumber, _
                                                       mSelectDirection, _
                                                       mSelectEndFlag) Then
                                        ' 再描画
                                        Call DrawRow(False, mMouseOrderIndex)
                                        Call Draw()
                                        RaiseEvent OrderPuyoChanged(Me, New EventArgs)
                                    End If
                                End If
                            Case Else
                        End Select
                    End If
                Case Else
            End Select
            ' クリックイベント発行
            If mMouseDownOrderIndex = mMouseOrderIndex AndAlso _
               mMouseDownDataIndex = mMouseDataIndex Then
                ' Raised only when the release cell equals the press cell. Both can also equal -1
                ' after MouseMove cleared them, and then the event carries -1 indexes.
                RaiseEvent OrderMouseClick(Me, New OrderMouseEventArgs(e, mMouseDownOrderIndex, mMouseDownDataIndex))
            End If
        End If
    End Sub
    '=============================================================================
    ' 機能 : y座標からOrderIndexを取得する
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Private Function GetOrderIndexFromY(ByVal y As Integer) As Integer
        ' Inverts the row origin formula: at pitch 19, y = 45 gives (45 - 1) \ 19 = 2. Results at
        ' or past RowCount, or negative, become -1.
        Dim i As Integer = (y - mBorderWeight) \ (RowHeight + mGridWeight)
        Select Case i
            Case Is < 0
                Return -1
            Case Is >= RowCount
                Return -1
            Case Else
                Return i
        End Select
    End Function
    '=============================================================================
    ' 機能 : x座標からDataIndexを取得する
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Private Function GetDataIndexFromX(ByVal x As Integer) As Integer
        ' Tests each of the eight columns against the range GetDataX paints. The fixed offsets 6
        ' and 10 match it only while mGridWeight + mGridWeight + mBorderWeight is 3. With chip 16,
        ' x from 39 to 54 gives column 0.
        Dim chip As Integer = pic.DrawSize
        Dim xx As Integer
        For i As Integer = 0 To 7
            Select Case i
                Case 0, 1
                    xx = chip * (2 + i) + 6
                Case Else
                    xx = chip * (2 + i) + 10
            End Select
            If xx < x AndAlso x <= xx + chip Then
                Return i
            End If
        Next i
        ' Outside every column, x from 0 to ChipSize is the left strip (-2) and anything else is
        ' -1.
        Select Case x
            Case 0 To ChipSize
                Return -2
            Case Else
                Return -1
        End Select
    End Function
    ''' <summary>
    ''' These movers only compute the target; KeyMove clamps it, so moves past an edge stop at the
    ''' edge.
    ''' </summary>
    Public Sub KeyMoveLeft()
        Call KeyMove(mKeyOrderIndex, mKeyDataIndex - 1)
    End Sub
    Public Sub KeyMoveRight()
        Call KeyMove(mKeyOrderIndex, mKeyDataIndex + 1)
    End Sub
    Public Sub KeyMoveUp()
        Call KeyMove(mKeyOrderIndex - 1, mKeyDataIndex)
    End Sub
    Public Sub KeyMoveDown()
        Call KeyMove(mKeyOrderIndex + 1, mKeyDataIndex)
    End Sub
    Public Sub KeyMoveFirst()
        Call KeyMove(0, mKeyDataIndex)
    End Sub
    Public Sub KeyMoveLast()
        Call KeyMove(RowCount - 1, mKeyDataIndex)
    End Sub
    Public Sub KeyMovePageUp()
        ' Page moves step by LargeChange, the number of rows that fit in the panel.
        Call KeyMove(mKeyOrderIndex - sb.LargeChange, mKeyDataIndex)
    End Sub
    Public Sub KeyMovePageDown()
        Call KeyMove(mKeyOrderIndex + sb.LargeChange, mKeyDataIndex)
    End Sub
    Private Sub KeyMove(ByVal orderIndex As Integer, _
                        ByVal dataIndex As Integer)
        ' Clamps into the grid. With no rows, any target of 0 or more gives a key row of -1, which
        ' Draw skips and ShowRow treats as 0.
        Dim rows As Integer = RowCount
        Dim columnCount As Integer = 8

        Select Case orderIndex
            Case Is < 0
                mKeyOrderIndex = 0
            Case Is >= rows
                mKeyOrderIndex = rows - 1
            Case Else
                mKeyOrderIndex = orderIndex
        End Select
        Select Case dataIndex
            Case Is < 0
                mKeyDataIndex = 0
            Case Is >= columnCount
                mKeyDataIndex = columnCount - 1
            Case Else
                mKeyDataIndex = dataIndex
        End Select

        ' Key editing is not switched on here; the frame appears only if KeyEditOrder is already
        ' True.
        Call Draw()
        Call ShowRow(mKeyOrderIndex)
    End Sub
    '=============================================================================
    ' 機能 : オーダーを変更する
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Sub ChangeOrderData(ByVal puyo As Integer, _
                               ByVal number As Integer, _
                               ByVal direction As Integer, _
                               ByVal endFlag As Integer)
        ' Applies a value to the key cursor cell, using the column to decide which arguments
        ' matter. A negative number, direction or end flag means that value is not being set.
        With Me
            Dim orderIndex As Integer = .mKeyOrderIndex
            Dim dataIndex As Integer = .mKeyDataIndex
            Dim changeFlag As Boolean = False
            ' True when the key cursor is on the blank entry row, where a successful change
            ' appends an order and the cache must grow by a row before the repaint.
            Dim resizeFlag As Boolean = orderIndex >= .mSimuData.Order.Count
            Select Case .mKeyDataIndex
                Case 0, 1
                    Select Case puyo
                        Case 0 To 6
                            changeFlag = .mSimuData.ChangeOrderData(orderIndex, dataIndex, puyo, 0, 0, 0)
                        Case Else
                    End Select
                ' In column 2 a number of 0 with an end flag of 0 or more stores the end flag. Any
                ' other number of 0 or more is stored with the flag cleared. With no number, only
                ' the end flag is stored.
                Case 2
                    If number >= 0 Then
                        If number = 0 AndAlso _
                           endFlag >= 0 Then
                            changeFlag = .mSimuData.ChangeOrderData(orderIndex, dataIndex, 0, number, 0, endFlag)
                        Else
                            changeFlag = .mSimuData.ChangeOrderData(orderIndex, dataIndex, 0, number, 0, 0)
                        End If
                    ElseIf endFlag >= 0 Then
                        changeFlag = .mSimuData.ChangeOrderData(orderIndex, dataIndex, 0, 0, 0, endFlag)
                    End If
                ' In column 3 a number of 0 or more goes in with the direction argument; without a
                ' number, a direction of 0 or more goes in alone.
                Case 3
                    If number >= 0 Then
                        changeFlag = .mSimuData.ChangeOrderData(orderIndex, dataIndex, 0, number, direction, 0)
                    ElseIf direction >= 0 Then
                        changeFlag = .mSimuData.ChangeOrderData(orderIndex, dataIndex, 0, 0, direction, 0)
                    End If
                Case 4 To 7
                    If number >= 0 Then
                        changeFlag = .mSimuData.ChangeOrderData(orderIndex, dataIndex, 0, number, 0, 0)
                    End If
            End Select
            If changeFlag Then
                ' 再描画
                If resizeFlag Then Call .DrawResize(False)
                Call .DrawRow(False, orderIndex)
                Call .Draw()
                RaiseEvent OrderPuyoChanged(Me, New EventArgs)
            End If
        End With
    End Sub
    '=============================================================================
    ' 機能 : オーダーを挿入する
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Function InsertOrderData(ByVal orderData As COrderData) As COrderData
        ' Inserts at the key row; the indexed overload already rebuilds and raises
        ' OrderPuyoChanged, and this overload then redraws and scrolls the key row into view.
        Dim result As COrderData = InsertOrderData(mKeyOrderIndex, _
                                                   orderData)
        Call Draw()
        Call ShowRow(mKeyOrderIndex)
        Return result
    End Function
    '=============================================================================
    ' 機能 : オーダーを削除する
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Function DeleteOrderData() As COrderData
        ' Deletes the order at the key row; the key row index is left unchanged.
        Dim result As COrderData = DeleteOrderData(mKeyOrderIndex)
        Call Draw()
        Call ShowRow(mKeyOrderIndex)
        Return result
    End Function
    Public Function BackOrderData() As COrderData
        ' Deletes the row above the key cursor and moves the cursor up onto it; at row 0 nothing
        ' is deleted and a new empty COrderData is returned.
        If mKeyOrderIndex >= 1 Then
            mKeyOrderIndex = mKeyOrderIndex - 1
            Return DeleteOrderData()
        End If
        Return New COrderData
    End Function
    '=============================================================================
    ' 機能 : オーダーを挿入する
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Function InsertOrderData(ByVal orderIndex As Integer, _
                                    ByVal orderData As COrderData) As COrderData
        If mSimuData Is Nothing Then Return Nothing
        Dim result As COrderData = mSimuData.InsertOrderData(orderIndex, _
                                                             orderData)
        ' Every row after the index shifts, so the whole cache is rebuilt instead of repainting
        ' single rows; the same holds for deletion below.
        Call DrawAll(True)
        RaiseEvent OrderPuyoChanged(Me, New EventArgs)
        Return result
    End Function
    '=============================================================================
    ' 機能 : オーダーを削除する
    '  
    ' 機能説明
    '	
    ' 備考 : 
    '=============================================================================
    Public Function DeleteOrderData(ByVal orderIndex As Integer) As COrderData
        If mSimuData Is Nothing Then Return Nothing
        Dim result As COrderData = mSimuData.DeleteOrderData(orderIndex)
        Call DrawAll(True)
        RaiseEvent OrderPuyoChanged(Me, New EventArgs)
        Return result
    End Function
    '=============================================================================
    ' 機能 : 選択イベント受け取り
    '
    ' 機能説明
    '
    ' 備考 : 
    '=============================================================================
    Private Sub mUCSelect_SelectPuyoChanged(ByVal sender As System.Object, ByVal e As UCSelect.SelectEventArgs) Handles mUCSelect.SelectPuyoChanged
        ' Each handler copies one value from mUCSelect, so the next mouse edit and preview use the
        ' latest selection.
        mSelectPuyo = mUCSelect.SelectPuyo
    End Sub
    Private Sub mUCSelect_SelectNumberChanged(ByVal sender As System.Object, ByVal e As UCSelect.SelectEventArgs) Handles mUCSelect.SelectNumberChanged
        mSelectNumber = mUCSelect.SelectNumber
    End Sub
    Private Sub mUCSelect_SelectDirectionChanged(ByVal sender As System.Object, ByVal e As UCSelect.SelectEventArgs) Handles mUCSelect.SelectDirectionChanged
        mSelectDirection = mUCSelect.SelectDirection
    End Sub
    Private Sub mUCSelect_SelectEndFlagChanged(ByVal sender As System.Object, ByVal e As UCSelect.SelectEventArgs) Handles mUCSelect.SelectEndFlagChanged
        mSelectEndFlag = mUCSelect.SelectEndFlag
    End Sub

End Class
