' Renders an editable puyo field and turns mouse and keyboard input into cell edits on a
' PuyoSet.CSimuData, which InitControl must supply before anything draws. DrawAll paints every
' cell, including a one-cell margin on the left, right and bottom, into an off-screen buffer.
' DrawCell patches single cells in that buffer, and Draw copies the buffer, overlays the hover
' preview and the key cursor when the data is in Edit mode, then swaps the copy into pic. Mouse
' handlers track the hovered cell, commit the selected puyo on a left-button release and raise
' FieldMouseClick. The KeyMove family and the insert, delete and change methods act on the key
' cursor cell, and edits raise FieldPuyoChanged.
Option Explicit On
Option Strict On

Public Class UCField

	Public Event FieldMouseClick(ByVal sender As Object, ByVal e As FieldMouseEventArgs)
	Public Event KeyEditOrderChanged(ByVal sender As Object, ByVal e As EventArgs)
	Public Event FieldPuyoChanged(ByVal sender As Object, ByVal e As EventArgs)

	''' <summary>
	''' Holds the clean field with no cursors; Draw copies it on every call, so cursor overlays
	''' never have to be erased from it.
	''' </summary>
	Private mImageBuffer As Bitmap = Nothing
	''' <summary>
	''' Vertical pixel offset added to every row's y position and subtracted again in
	''' GetFieldRowFromY.
	''' </summary>
	Private mMarginTop As Integer = 3
	''' <summary>
	''' First row index that is drawn; rows above it are skipped by DrawAll and are shifted off the
	''' top when converting rows to pixels.
	''' </summary>
	Private mHiddenRows As Integer = 1

	''' <summary>
	''' Declared WithEvents so that assigning the UCSelect property rewires the SelectPuyoChanged
	''' handler to the new selector.
	''' </summary>
	Private WithEvents mUCSelect As UCSelect
	Private mUCOrder As UCOrder
	Private mSimuData As PuyoSet.CSimuData
	''' <summary>
	''' Puyo value placed by a mouse release and drawn as the hover preview; mUCSelect keeps it in
	''' sync.
	''' </summary>
	Private mSelectPuyo As Integer = 0

	''' <summary>
	''' Enables the key cursor; with mKeyEditField it decides whether the key cursor or the mouse
	''' cell is the selected cell.
	''' </summary>
	Private mKeyFlag As Boolean = True
	Private mKeyCol As Integer = 1
	Private mKeyRow As Integer = 1
	Private mKeyEditField As Boolean = True
	Private mMouseFlag As Boolean = True
	''' <summary>
	''' Hovered cell, set to -1 when the pointer leaves the control or drags off the pressed cell.
	''' </summary>
	Private mMouseCol As Integer = 0
	Private mMouseRow As Integer = 0
	''' <summary>
	''' True between a press and its release; the pressed cell is kept so a release elsewhere does
	''' not count as a click.
	''' </summary>
	Private mMouseDown As Boolean = False
	Private mMouseDownCol As Integer
	Private mMouseDownRow As Integer

#Region "プロパティ"

	Public Property Bitmap() As Bitmap
		Get
			Return Me.pic.Bitmap
		End Get
		Set(ByVal value As Bitmap)
			Me.pic.Bitmap = value
		End Set
	End Property

	Public Property ChipSize() As Integer
		Get
			Return Me.pic.ChipSize
		End Get
		Set(ByVal value As Integer)
			Me.pic.ChipSize = value
		End Set
	End Property

	Public Property DrawSize() As Integer
		Get
			Return Me.pic.DrawSize
		End Get
		Set(ByVal value As Integer)
			Me.pic.DrawSize = value
		End Set
	End Property

	Public Property UCSelect() As UCSelect
		Get
			Return Me.mUCSelect
		End Get
		Set(ByVal value As UCSelect)
			Me.mUCSelect = value
		End Set
	End Property

	Public Property UCOrder() As UCOrder
		Get
			Return Me.mUCOrder
		End Get
		Set(ByVal value As UCOrder)
			Me.mUCOrder = value
		End Set
	End Property

	Public ReadOnly Property SimuData() As PuyoSet.CSimuData
		Get
			Return Me.mSimuData
		End Get
	End Property

	Public Property SelectPuyo() As Integer
		Get
			Return Me.mSelectPuyo
		End Get
		Set(ByVal value As Integer)
			Me.mSelectPuyo = value
		End Set
	End Property

	Public Property KeyEditField() As Boolean
		Get
			Return Me.mKeyEditField
		End Get
		Set(ByVal value As Boolean)
			' Work and the event happen only on an actual change, so setting the same value
			' repeatedly raises nothing.
			If Me.mKeyEditField <> value Then
				Me.mKeyEditField = value
				If Not Me.mUCOrder Is Nothing Then
					' The order control gets the opposite flag, so keyboard editing belongs to
					' either the field or the order, never both at once.
					Me.mUCOrder.KeyEditOrder = Not Me.mKeyEditField
					Me.mUCOrder.Draw()
				End If
				RaiseEvent KeyEditOrderChanged(Me, New EventArgs)
			End If
		End Set
	End Property

	Public Property KeyFlag() As Boolean
		Get
			Return Me.mKeyFlag
		End Get
		Set(ByVal value As Boolean)
			Me.mKeyFlag = value
		End Set
	End Property

	Public Property KeyCol() As Integer
		Get
			Return Me.mKeyCol
		End Get
		Set(ByVal value As Integer)
			Me.mKeyCol = value
		End Set
	End Property

	Public Property KeyRow() As Integer
		Get
			Return Me.mKeyRow
		End Get
		Set(ByVal value As Integer)
			Me.mKeyRow = value
		End Set
	End Property

	Public Property MouseFlag() As Boolean
		Get
			Return Me.mMouseFlag
		End Get
		Set(ByVal value As Boolean)
			Me.mMouseFlag = value
		End Set
	End Property

	Public Property MouseCol() As Integer
		Get
			Return Me.mMouseCol
		End Get
		Set(ByVal value As Integer)
			Me.mMouseCol = value
		End Set
	End Property

	Public Property MouseRow() As Integer
		Get
			Return Me.mMouseRow
		End Get
		Set(ByVal value As Integer)
			Me.mMouseRow = value
		End Set
	End Property

	''' <summary>
	''' Key cursor cell when keyboard editing of the field is active, otherwise the hovered mouse
	''' cell, which may be -1.
	''' </summary>
	Public ReadOnly Property SelectedCol() As Integer
		Get
			If mKeyFlag AndAlso mKeyEditField Then
				Return Me.mKeyCol
			Else
				Return Me.mMouseCol
			End If
		End Get
	End Property

	Public ReadOnly Property SelectedRow() As Integer
		Get
			If mKeyFlag AndAlso mKeyEditField Then
				Return Me.mKeyRow
			Else
				Return Me.mMouseRow
			End If
		End Get
	End Property

#End Region

	Public Sub InitControl(ByVal simuData As PuyoSet.CSimuData)
		Me.mSimuData = simuData
	End Sub

	''' <summary>
	''' Rebuilds the buffer at the picture's current client size, so a resized control is picked up
	''' here; drawFlag also pushes the result to the screen.
	''' </summary>
	Public Sub DrawAll(ByVal drawFlag As Boolean)

		If Me.mSimuData Is Nothing Then
			Return
		End If

		If Me.mImageBuffer Is Nothing = False Then
			Me.mImageBuffer.Dispose()
		End If
		' The previous buffer is disposed first because each call allocates a fresh bitmap.
		Me.mImageBuffer = New Bitmap(Me.pic.ClientRectangle.Width, Me.pic.ClientRectangle.Height)
		Dim ig As Graphics = Me.pic.GraphicsFromImage(Me.mImageBuffer)
		Dim col As Integer
		Dim row As Integer

		Try

			With Me.mSimuData.Field
				' Columns run 0 to Cols+1 and rows from mHiddenRows to Rows+1 to include the wall
				' cells; with 6 columns and 13 rows that is 8 by 14 cells.
				Dim cols As Integer = .Cols
				Dim rows As Integer = .Rows

				'盤面描画（描画用のマージンを含める）
				'隠し行より下を描画
				For row = Me.mHiddenRows To rows + 1
					'左右のマージンを含める
					For col = 0 To cols + 1
						DrawCell(ig, col, row)
					Next
				Next

			End With

		Finally
			If Not ig Is Nothing Then
				ig.Dispose()
			End If
		End Try

		If drawFlag Then
			Me.Draw()
		End If

	End Sub

	''' <summary>
	''' Repaints one cell into the buffer that DrawAll built, then optionally shows it, avoiding a
	''' full redraw after a single-cell edit.
	''' </summary>
	Public Sub DrawCell(ByVal drawFlag As Boolean, ByVal col As Integer, ByVal row As Integer)

		If Me.mSimuData Is Nothing Then
			Return
		End If

		Using ig As Graphics = Me.pic.GraphicsFromImage(Me.mImageBuffer)
			DrawCell(ig, col, row)
		End Using

		If drawFlag Then
			Me.Draw()
		End If

	End Sub


	''' <summary>
	''' Paints the background chip first and the cell's puyo chip over it, at the same pixel origin.
	''' </summary>
	Private Sub DrawCell(ByVal g As Graphics, ByVal col As Integer, ByVal row As Integer)

		If Me.mSimuData Is Nothing Then
			Return
		End If

		With Me.mSimuData

			With .Field
				Dim puyoSize As Integer = Me.pic.DrawSize

				'フィールド外部を描画
				Dim r1 As Rectangle
				' Rows at or above Outs get the outer background chip instead of the normal field
				' chip.
				If row <= .Outs Then
					r1 = Me.pic.GetFieldOutRect()
				Else
					r1 = Me.pic.GetFieldRect()
				End If
				Dim r2 As Rectangle = Me.pic.GetPuyoRect(.Items(col, row))
				Dim px As Integer, py As Integer
				px = col * puyoSize
				' With DrawSize 16, row 1 lands at y 3 and row 2 at y 19, because mHiddenRows 1
				' shifts rows up one cell and the margin adds 3.
				py = (row - Me.mHiddenRows) * puyoSize + Me.mMarginTop
				Me.pic.DrawChip(g, px, py, r1)
				Me.pic.DrawChip(g, px, py, r2)
			End With


		End With

	End Sub

	''' <summary>
	''' Shows the buffer plus cursors; if no buffer exists yet it first builds one with
	''' DrawAll(False) to avoid drawing twice.
	''' </summary>
	Public Sub Draw()

		If Me.mSimuData Is Nothing Then
			Return
		End If

		If Me.mImageBuffer Is Nothing Then
			Me.DrawAll(False)
		End If

		If Me.BackColor <> SystemColors.Control Then
			Me.BackColor = SystemColors.Control
		End If

		' Overlays go on a copy so the buffer stays free of cursors for the next call.
		Dim bmp As New Bitmap(Me.mImageBuffer)
		Using g As Graphics = Me.pic.GraphicsFromImage(bmp)

			'編集モード
			Select Case Me.mSimuData.Mode
				Case PuyoSet.CSimuData.EMode.Edit
					Dim puyoSize As Integer = Me.pic.DrawSize

					Dim r1 As Rectangle
					Dim r2 As Rectangle
					Dim px As Integer
					Dim py As Integer

					' Hover preview: draws the chosen puyo in the hovered cell to show what a
					' release there would place.
					If Me.mMouseFlag Then
						'マウスカーソル
						If Me.mSimuData.CheckFieldEditOK(Me.mMouseCol, Me.mMouseRow) Then
							If Me.mMouseRow <= Me.mSimuData.Field.Outs Then
								r1 = Me.pic.GetFieldOutRect()
							Else
								r1 = Me.pic.GetFieldRect()
							End If
							r2 = Me.pic.GetPuyoRect(Me.mSelectPuyo)
							px = Me.mMouseCol * puyoSize
							py = (Me.mMouseRow - Me.mHiddenRows) * puyoSize + Me.mMarginTop
							Me.pic.DrawChip(g, px, py, r1)
							Me.pic.DrawChip(g, px, py, r2)
						End If
					End If

					If Me.mKeyFlag AndAlso Me.mKeyEditField Then
						'キーカーソル
						If Me.mSimuData.CheckFieldEditOK(Me.mKeyCol, Me.mKeyRow) Then
							'輪郭を描画する
							g.PixelOffsetMode = Drawing2D.PixelOffsetMode.None
							' Same cell-to-pixel formula as DrawCell, applied to the key cursor
							' cell.
							Dim px2 As Integer = Me.mKeyCol * puyoSize
							Dim py2 As Integer = (Me.mKeyRow - Me.mHiddenRows) * puyoSize + Me.mMarginTop
							Dim cp As Pen
							' Three nested outlines, black, white, black, each one pixel further
							' out; i=1 draws at px2-1 with width puyoSize+1, framing the cell just
							' outside its edge.
							For i As Integer = 1 To 3
								Select Case i
									Case 2
										cp = System.Drawing.Pens.White
									Case Else
										cp = System.Drawing.Pens.Black
								End Select
								g.DrawRectangle(cp, New Rectangle(px2 - i, py2 - i, puyoSize + (i * 2 - 1), puyoSize + (i * 2 - 1)))
							Next
							' The offset mode is switched to None only for the outlines and set to
							' Half again afterwards.
							g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
						End If
					End If


				Case Else

			End Select

		End Using

		' The new image is assigned before the old one is disposed, so pic never holds a disposed
		' image.
		Dim oldImage As Image = Me.pic.Image
		Me.pic.Image = bmp
		If Not oldImage Is Nothing Then
			oldImage.Dispose()
		End If

	End Sub

	'-----------------------------------------------------------------
	'イベント処理
	'-----------------------------------------------------------------

	Private Sub pic_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseMove

		If Me.mSimuData Is Nothing Then
			Return
		End If

		Dim oldMouseCol As Integer = Me.mMouseCol
		Dim oldMouseRow As Integer = Me.mMouseRow
		Dim nowMouseCol As Integer = Me.GetFieldColFromX(e.X)
		Dim nowMouseRow As Integer = Me.GetFieldRowFromY(e.Y)
		' While the button is held the hover follows the pointer only on the pressed cell; leaving
		' it clears hover and pressed cell to -1, which cancels the click in pic_MouseUp.
		If Not Me.mMouseDown OrElse (Me.mMouseDownCol = nowMouseCol AndAlso Me.mMouseDownRow = nowMouseRow) Then
			Me.mMouseCol = nowMouseCol
			Me.mMouseRow = nowMouseRow
		Else
			Me.mMouseCol = -1
			Me.mMouseRow = -1
			Me.mMouseDownCol = -1
			Me.mMouseDownRow = -1
		End If


		Select Case Me.mSimuData.Mode
			Case PuyoSet.CSimuData.EMode.Edit

				' プレ状態でマウスドラッグ中？
				If Me.mKeyFlag _
				AndAlso Me.mMouseDown _
				AndAlso Me.mSimuData.CheckFieldEditOK(Me.mMouseDownCol, Me.mMouseDownRow) _
				AndAlso Me.mSimuData.CheckFieldEditOK(nowMouseCol, nowMouseRow) Then

					' Moves the key cursor to the dragged-over cell unless it is already there in
					' key edit mode, avoiding needless redraws and events.
					If (Not (Me.mKeyEditField AndAlso Me.mKeyCol = nowMouseCol AndAlso Me.mKeyRow = nowMouseRow)) Then
						Me.mKeyCol = nowMouseCol
						Me.mKeyRow = nowMouseRow
						Me.KeyEditField = True

						'カーソルを描画
						Me.Draw()
					End If
				End If

				' Redraws only when the hovered cell changed, so moving inside one cell costs
				' nothing.
				If Me.mMouseCol <> oldMouseCol OrElse Me.mMouseRow <> oldMouseRow Then
					'カーソルが移動した場合に描画
					Me.Draw()
				End If

				If Me.mMouseFlag AndAlso Me.mSimuData.CheckFieldEditOK(Me.mMouseCol, Me.mMouseRow) Then
					Me.pic.Cursor = Cursors.Hand
				Else
					Me.pic.Cursor = Cursors.Default
				End If

				'マウス押したままCtrlを押された場合はエミュレート
				If Me.mMouseDown AndAlso (Control.ModifierKeys And Keys.Control) = Keys.Control Then
					' Simulates a release and a new press at the pointer, so Ctrl-dragging commits
					' cells one after another; pic_MouseUp clears mMouseDown first, so the
					' pic_MouseMove called by pic_MouseDown does not re-enter this branch.
					Me.pic_MouseUp(sender, e)
					Me.pic_MouseDown(sender, e)
				End If

			Case Else
				Me.pic.Cursor = Cursors.Default
		End Select

	End Sub

	Private Sub pic_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic.MouseLeave

		If Me.mSimuData Is Nothing Then
			Return
		End If

		Dim oldMouseCol As Integer = Me.mMouseCol
		Dim oldMouseRow As Integer = Me.mMouseRow
		Me.mMouseCol = -1
		Me.mMouseRow = -1
		' Redraws only if a hover cell was shown, so repeated leave events do not repaint.
		If oldMouseCol >= 0 OrElse oldMouseRow >= 0 Then
			Me.Draw()
		End If
		Me.pic.Cursor = Cursors.Default

	End Sub

	Private Sub pic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseDown

		If Me.mSimuData Is Nothing Then
			Return
		End If

		' Runs the move logic first so the hovered cell matches the press point before it is
		' recorded as the pressed cell.
		Me.pic_MouseMove(sender, e)
		Me.mMouseDown = True
		Me.mMouseDownCol = Me.mMouseCol
		Me.mMouseDownRow = Me.mMouseRow

		Select Case Me.mSimuData.Mode
			Case PuyoSet.CSimuData.EMode.Edit
				' A press on an editable cell also moves the key cursor there and gives keyboard
				' editing to the field.
				If Me.mSimuData.CheckFieldEditOK(Me.mMouseCol, Me.mMouseRow) AndAlso Me.mKeyFlag Then
					Me.mKeyCol = Me.mMouseCol
					Me.mKeyRow = Me.mMouseRow
					Me.KeyEditField = True

					'カーソルを描画
					Me.Draw()
				End If
			Case Else
		End Select

	End Sub

	Private Sub pic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseUp

		If Me.mSimuData Is Nothing Then
			Return
		End If

		' The mMouseDown guard makes each press produce at most one commit and one click.
		If Me.mMouseDown Then
			Me.mMouseDown = False

			Select Case Me.mSimuData.Mode
				Case PuyoSet.CSimuData.EMode.Edit
					If Me.mSimuData.CheckFieldEditOK(Me.mMouseCol, Me.mMouseRow) AndAlso Me.mMouseFlag Then
						Select Case e.Button
							Case Windows.Forms.MouseButtons.Left
								Me.mMouseCol = Me.mMouseCol
								Me.mMouseRow = Me.mMouseRow
								' Redraw and FieldPuyoChanged happen only when CSimuData reports
								' that the cell actually changed.
								If Me.mSimuData.ChangeFieldPuyo(Me.mMouseCol, Me.mMouseRow, Me.mSelectPuyo) Then
									Me.DrawCell(True, Me.mMouseCol, Me.mMouseRow)
									RaiseEvent FieldPuyoChanged(Me, New System.EventArgs)
								End If
							Case Else
						End Select
					End If
				Case Else
			End Select

			' A click is reported only when the pressed cell is still valid and the release cell
			' matches it.
			If Me.mMouseDownCol <> -1 AndAlso Me.mMouseDownCol = Me.mMouseCol AndAlso Me.mMouseDownRow = Me.mMouseRow Then
				RaiseEvent FieldMouseClick(Me, New FieldMouseEventArgs(e, Me.mMouseDownCol, Me.mMouseDownRow))
			End If
		End If

	End Sub


	'-----------------------------------------------------------------
	'外部公開メソッド
	'-----------------------------------------------------------------
	Public Function GetFieldColFromX(ByVal x As Integer) As Integer
		' Integer division maps pixels to columns; with DrawSize 16, x 0 to 15 is column 0, the
		' left wall.
		Return x \ pic.DrawSize
	End Function

	Public Function GetFieldRowFromY(ByVal y As Integer) As Integer
		' Inverse of the row formula used when drawing; with DrawSize 16, y 19 gives (19-3)\16+1 =
		' 2.
		Return (y - Me.mMarginTop) \ pic.DrawSize + Me.mHiddenRows
	End Function

	Public Sub KeyMoveLeft()
		Me.KeyMove(mKeyCol - 1, mKeyRow)
	End Sub

	Public Sub KeyMoveRight()
		Me.KeyMove(mKeyCol + 1, mKeyRow)
	End Sub

	Public Sub KeyMoveUp()
		Me.KeyMove(mKeyCol, mKeyRow - 1)
	End Sub

	Public Sub KeyMoveDown()
		Me.KeyMove(mKeyCol, mKeyRow + 1)
	End Sub

	Public Sub KeyMoveFirst()
		Me.KeyMove(mKeyCol, 1)
	End Sub

	Public Sub KeyMoveLast()
		Me.KeyMove(mKeyCol, mSimuData.Field.Rows)
	End Sub

	''' <summary>
	''' Moves five rows at a time; KeyMove clamps, so from row 3 a page up ends on row 1.
	''' </summary>
	Public Sub KeyMovePageUp()
		Me.KeyMove(mKeyCol, mKeyRow - 5)
	End Sub

	Public Sub KeyMovePageDown()
		Me.KeyMove(mKeyCol, mKeyRow + 5)
	End Sub

	'-----------------------------------------------------------------
	'キーカーソルで指定した場所にぷよを描画や消去する
	'※キーカーソル専用
	'-----------------------------------------------------------------

	Private Sub KeyMove(ByVal col As Integer, ByVal row As Integer)

		' The key cursor is limited to 1..Cols and 1..Rows, so the wall cells that DrawAll paints
		' can never be selected by keys.
		Dim cols As Integer = Me.mSimuData.Field.Cols
		Dim rows As Integer = Me.mSimuData.Field.Rows

		Select Case col
			Case Is < 1
				Me.mKeyCol = 1
			Case Is > cols
				Me.mKeyCol = cols
			Case Else
				Me.mKeyCol = col
		End Select

		Select Case row
			Case Is < 1
				Me.mKeyRow = 1
			Case Is > rows
				Me.mKeyRow = rows
			Case Else
				Me.mKeyRow = row
		End Select

		'カーソルを描画
		Me.Draw()

	End Sub

	''' <summary>
	''' Writes a puyo into the key cursor cell, redrawing that cell and raising FieldPuyoChanged
	''' only when CSimuData reports a change.
	''' </summary>
	Public Sub ChangeFieldPuyo(ByVal puyo As Integer)

		If Me.mSimuData.ChangeFieldPuyo(Me.mKeyCol, Me.mKeyRow, puyo) Then
			Me.DrawCell(True, Me.mKeyCol, Me.mKeyRow)
			RaiseEvent FieldPuyoChanged(Me, New EventArgs)
		End If

	End Sub

	Public Function InsertFieldPuyo(ByVal puyo As Integer) As Integer
		Dim retCol As Integer = Me.InsertFieldPuyo(Me.mKeyCol, Me.mKeyRow, puyo)
		Me.Draw()
		Return retCol
	End Function

	Public Function DeleteFieldPuyo() As Integer
		Dim retCol As Integer = Me.DeleteFieldPuyo(Me.mKeyCol, Me.mKeyRow)
		Me.Draw()
		Return retCol
	End Function

	''' <summary>
	''' Acts like a backspace: steps the key cursor one row down and deletes there; on the last row
	''' nothing changes and 0 is returned.
	''' </summary>
	Public Function BackFieldPuyo() As Integer
		If Me.mKeyRow < Me.mSimuData.Field.Rows Then
			Me.mKeyRow += 1
			Return Me.DeleteFieldPuyo
		End If
		Return 0
	End Function

	''' <summary>
	''' Returns whatever CSimuData.InsertFieldPuyo returns, or 0 when no data is attached; the whole
	''' field is redrawn rather than one cell.
	''' </summary>
	Public Function InsertFieldPuyo(ByVal col As Integer, ByVal row As Integer, ByVal puyo As Integer) As Integer
		If Me.mSimuData Is Nothing Then
			Return 0
		End If

		Dim retCol As Integer = Me.mSimuData.InsertFieldPuyo(col, row, puyo)
		Me.DrawAll(True)
		RaiseEvent FieldPuyoChanged(Me, New EventArgs)
		Return retCol
	End Function

	Public Function DeleteFieldPuyo(ByVal col As Integer, ByVal row As Integer) As Integer
		If Me.mSimuData Is Nothing Then
			Return 0
		End If

		' Redraws the whole field and raises FieldPuyoChanged after every call, whatever the
		' returned value.
		Dim retCol As Integer = Me.mSimuData.DeleteFieldPuyo(col, row)
		Me.DrawAll(True)
		RaiseEvent FieldPuyoChanged(Me, New EventArgs)
		Return retCol
	End Function

	'------------------------------------------------------------------
	'メンバーイベント
	'-----------------------------------------------------------------
#Region "メンバーイベント"

	Private Sub mUCSelect_SelectPuyoChanged(ByVal sender As Object, ByVal e As UCSelect.SelectEventArgs) Handles mUCSelect.SelectPuyoChanged
		' Reads the value from the selector itself rather than from the event arguments.
		Me.mSelectPuyo = Me.mUCSelect.SelectPuyo
	End Sub

#End Region

	'-----------------------------------------------------------------
	'イベント
	'-----------------------------------------------------------------
	Public Class FieldMouseEventArgs : Inherits MouseEventArgs

		Private mFieldCol As Integer
		Private mFieldRow As Integer

		Public ReadOnly Property FieldCol() As Integer
			Get
				Return Me.mFieldCol
			End Get
		End Property

		Public ReadOnly Property FieldRow() As Integer
			Get
				Return Me.mFieldRow
			End Get
		End Property

		Public Sub New(ByVal e As Windows.Forms.MouseEventArgs, ByVal fieldCol As Integer, ByVal fieldRow As Integer)

			' Copies button, clicks, position and wheel delta from the original event and adds the
			' field cell it resolved to.
			MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)

			Me.mFieldCol = fieldCol
			Me.mFieldRow = fieldRow
		End Sub
	End Class
End Class
