''' <summary>
''' Models a grid of integer cells for a falling-piece game, with row numbers growing downward.
''' Columns 1 to Cols and rows 1 to Rows hold the play area, columns 0 and Cols+1 from row Outs+1
''' down and row Rows+1 hold CELLFIXED, and row 0 is a spare row above. Pieces enter through
''' ActionPutPuyo, ActionFallPuyo or ActionPutOjyama. ActionErase turns connected groups into marker
''' value 10 and adds to chain and score, and ActionFall is what clears those markers and compacts
''' each column. CheckErase and CheckFall report whether those two steps would change anything, and
''' chain and scores persist until Reset or Clear.
''' </summary>
Public Class CField

''' <summary>
''' Indexed (col, row) over 0..Cols+1 by 0..Rows+1; row 0 sits above the field, and the outermost
''' columns and last row form the border.
''' </summary>
Private mItems(,) As Integer
Private mCols, mRows As Integer
''' <summary>
''' Rows numbered up to Outs are skipped by group searches and lie above the side walls.
''' </summary>
Private mOuts As Integer
''' <summary>
''' Smallest group size that ActionErase removes; Copy carries it over.
''' </summary>
Private mEraseCount As Integer = 4
Private mChain As Integer
Private mScoreLeft, mScoreRight, mScore, mScoreOld As Integer

Public ReadOnly Property Cols() As Integer
 Get
Return mCols
 End Get
End Property

Public ReadOnly Property Rows() As Integer
 Get
Return mRows
 End Get
End Property

Public ReadOnly Property Outs() As Integer
 Get
Return mOuts
 End Get
End Property

Default Public Property Items(ByVal col As Integer, ByVal row As Integer) As Integer
 Get
Return mItems(col, row)
 End Get
 Set(ByVal Value As Integer)
mItems(col, row) = Value
 End Set
End Property

Public Property EraseCount() As Integer
 Get
Return mEraseCount
 End Get
 Set(ByVal Value As Integer)
mEraseCount = Value
 End Set
End Property

Public Property Chain() As Integer
 Get
Return mChain
 End Get
 Set(ByVal Value As Integer)
mChain = Value
 End Set
End Property

Public Property ScoreLeft() As Integer
 Get
Return mScoreLeft
 End Get
 Set(ByVal Value As Integer)
mScoreLeft = Value
 End Set
End Property

Public Property ScoreRight() As Integer
 Get
Return mScoreRight
 End Get
 Set(ByVal Value As Integer)
mScoreRight = Value
 End Set
End Property

Public Property Score() As Integer
 Get
Return mScore
 End Get
 Set(ByVal Value As Integer)
mScore = Value
 End Set
End Property

Public Property ScoreOld() As Integer
 Get
Return mScoreOld
 End Get
 Set(ByVal Value As Integer)
mScoreOld = Value
 End Set
End Property

Public Sub New()
 mCols = 6
 mRows = 13
 mOuts = 1
 ' ReDim bounds are inclusive, so this gives 8 by 15 cells including border and row 0.
 ReDim mItems(mCols + 1, mRows + 1)
 Me.Clear()
End Sub

Public Sub Clear()
 For i As Integer = 0 To mRows + 1
For j As Integer = 0 To mCols + 1
  mItems(j, i) = CNazo.CELLNONE
Next j
 Next i
 ' Step Cols+1 visits only columns 0 and Cols+1; their top Outs+1 rows stay open.
 For i As Integer = 0 To mCols + 1 Step mCols + 1
For j As Integer = mOuts + 1 To mRows + 1
  mItems(i, j) = CNazo.CELLFIXED
Next j
 Next i
 For i As Integer = 1 To mCols
mItems(i, mRows + 1) = CNazo.CELLFIXED
 Next i
 Me.Reset()
End Sub

Public Sub Reset()
 ' Only row 0 is cleared; the cells below it are kept.
 Dim row As Integer = 0
 For col As Integer = 1 To mCols
mItems(col, row) = CNazo.CELLNONE
 Next col
 Me.Chain = 0
 Me.ScoreLeft = 0
 Me.ScoreRight = 0
 Me.Score = 0
 Me.ScoreOld = 0
End Sub

''' <summary>
''' Pushes the cells in rows 1..row up by one, stores puyo at row, and returns whatever was pushed
''' into row 0, which is then emptied. Example: row 3 moves rows 1..3 to 0..2, so the old row 1
''' value is returned.
''' </summary>
Public Function InsertPuyo(ByVal col As Integer, ByVal row As Integer, ByVal puyo As Integer) As Integer
 For i As Integer = 1 To row
mItems(col, i - 1) = mItems(col, i)
 Next i
 mItems(col, row) = puyo
 InsertPuyo = mItems(col, 0)
 mItems(col, 0) = CNazo.CELLNONE
End Function

''' <summary>
''' Returns the cell at row and shifts the cells above it down one; row 0 is emptied first, so
''' CELLNONE refills it.
''' </summary>
Public Function RemovePuyo(ByVal col As Integer, ByVal row As Integer) As Integer
 RemovePuyo = mItems(col, row)
 mItems(col, 0) = CNazo.CELLNONE
 For i As Integer = row To 1 Step -1
mItems(col, i) = mItems(col, i - 1)
 Next i
End Function

''' <summary>
''' direction places puyo2 relative to puyo1: 1 right, 3 left, 2 below, anything else above. Both
''' pieces are handed to ActionFallPuyo even when the result is already False; False reports a
''' blocked path, a column outside the field, or puyo1 landing in row 0.
''' </summary>
Public Function ActionPutPuyo(ByVal puyo1 As Integer, ByVal puyo2 As Integer, ByVal col As Integer, ByVal direction As Integer) As Boolean
 ActionPutPuyo = True
 Dim puyoArr(1) As Integer
 Select Case direction
' Dropping puyo2 first in the same column makes it land underneath puyo1.
Case 2
  puyoArr(0) = puyo2
  puyoArr(1) = puyo1
Case Else
  puyoArr(0) = puyo1
  puyoArr(1) = puyo2
 End Select
 Dim colArr(1) As Integer
 colArr(0) = col
 Select Case direction
Case 1
  colArr(1) = col + 1
Case 3
  colArr(1) = col - 1
Case Else
  colArr(1) = col
 End Select
 With Me
' col2 is the outermost column the pair must pass, counted from column 3; moving toward column 3
' does not widen it. Example: col 2 with direction 1 keeps 2, col 4 with direction 1 gives 5.
Dim col2 As Integer = col
Select Case direction
  Case 3
If (col <= 3) Then col2 -= 1
  Case 1
If (col >= 3) Then col2 += 1
End Select
Dim add As Integer
If (col2 < 3) Then
  add = -1
ElseIf (col2 > 3) Then
  add = 1
Else
  add = 0
End If
If (add <> 0) Then
  Dim flag1, flag2 As Boolean
  flag1 = False
  flag2 = False
  ' Walks from column 3 out to col2. A column topped at row 1 or above blocks outright; flag2
  ' records a top at row 2 met before any top at row 3, flag1 the reverse.
  For i As Integer = 3 To col2 Step add
Dim row As Integer = .GetMaxRow(i)
If (row <= 1) Then
   ActionPutPuyo = False
   flag2 = False
   Exit For
ElseIf (row = 2) Then
   If (flag1 = False) Then flag2 = True
ElseIf (row = 3) Then
   If (flag2 = False) Then flag1 = True
End If
  Next i
  ' A pending row-2 block is lifted when the neighbour of column 3 on the travel side is topped at
  ' row 2 and the other neighbour at row 2 or above.
  If (flag2) Then
If ((.GetMaxRow(3 + add) = 2) AndAlso _
   (.GetMaxRow(3 - add) <= 2)) Then flag2 = False
  End If
  ' Otherwise scans from column 3 away from the travel side: a column topped at row 3 reached
  ' before one topped at row 2 or above lifts the block.
  If (flag2) Then
Dim endW As Integer
If (add < 0) Then
   endW = mCols
Else : endW = 1
End If
For i As Integer = 3 To endW Step -add
   Dim row As Integer = .GetMaxRow(i)
   If (row <= 2) Then Exit For
   If (row = 3) Then
flag2 = False
Exit For
   End If
Next i
  End If
  If (flag2) Then ActionPutPuyo = False
End If
 End With
 Dim rowArr(1) As Integer
 For i As Integer = 0 To 1
rowArr(i) = Me.ActionFallPuyo(puyoArr(i), colArr(i))
 Next i
 For i As Integer = 0 To 1
If (rowArr(i) < 0) Then ActionPutPuyo = False
 Next i
 Select Case direction
Case 2
  If (rowArr(1) = 0) Then ActionPutPuyo = False
Case Else
  If (rowArr(0) = 0) Then ActionPutPuyo = False
 End Select
End Function

''' <summary>
''' Returns the first row from 1 downward holding a value 1 to 9, or Rows+2 when there is none,
''' because the For variable ends one past its limit.
''' </summary>
Private Function GetMaxRow(ByVal col As Integer) As Integer
 Dim row As Integer
 For row = 1 To mRows + 1
Select Case mItems(col, row)
  Case 1 To 9
Return row
End Select
 Next row
 Return row
End Function

''' <summary>
''' Finds the first value 1 to 9 from row 2 down and stores puyo in the cell above if it is
''' CELLNONE, returning that row; if that cell is taken nothing is stored and the row above it is
''' returned. Example: a top at row 5 with row 4 empty stores at 4 and returns 4. With no such value
''' the Integer default 0 is returned.
''' </summary>
Public Function ActionFallPuyo(ByVal puyo As Integer, ByVal col As Integer) As Integer
 Select Case col
Case Is < 1 : Return -1
Case Is > mCols : Return -1
 End Select
 For row As Integer = 2 To mRows + 1
Select Case mItems(col, row)
  Case 1 To 9
If (mItems(col, row - 1) = CNazo.CELLNONE) Then
   mItems(col, row - 1) = puyo
   Return row - 1
Else
   Return row - 2
End If
End Select
 Next row
End Function

''' <summary>
''' fallCount is indexed by column number, so element 0 is not read.
''' </summary>
Public Function ActionPutOjyama(ByVal puyo As Integer, ByVal fallCount() As Integer) As Integer
 Dim sum As Integer = 0
 Dim len As Integer = System.Math.Min(mCols, fallCount.Count)
 For col As Integer = 1 To len
sum += ActionPutOjyamaSub(puyo, col, fallCount(col))
 Next col
 Return sum
End Function

''' <summary>
''' Stacks fallCount copies of puyo upward from just above the column's top piece, or from row Rows
''' when the column has none. Returns 0 when all fit, otherwise the 1-based number of the first copy
''' that would reach row 0. Example: top at row 3 with fallCount 5 fills rows 2 and 1 and returns 3.
''' </summary>
Private Function ActionPutOjyamaSub(ByVal puyo As Integer, ByVal col As Integer, ByVal fallCount As Integer) As Integer
 Dim row As Integer
 For row = 1 To mRows
Select Case mItems(col, row)
  Case 1 To 9
Exit For
End Select
 Next row
 If (row <= mRows + 1) Then
For i As Integer = 1 To fallCount
  row -= 1
  If (row <= 0) Then Return i
  mItems(col, row) = puyo
Next i
 End If
 Return 0
End Function

''' <summary>
''' Counts gaps (markers 10 and up, or CELLNONE) from the bottom of each column since the last
''' CELLFIXED; any other value with a gap beneath means ActionFall would move it.
''' </summary>
Public Function CheckFall() As Boolean
 For col As Integer = 1 To mCols
Dim fallCount As Integer = 0
For row As Integer = mRows To 1 Step -1
  Select Case mItems(col, row)
Case Is >= 10
   fallCount += 1
Case CNazo.CELLNONE
   fallCount += 1
Case CNazo.CELLFIXED
   fallCount = 0
Case Else
   If (fallCount > 0) Then Return True
  End Select
Next row
 Next col
 Return False
End Function

''' <summary>
''' Clears markers while scanning and moves each piece down by the gap count in one pass. Example: a
''' piece at row 10 over empty rows 11 and 12 and a marker at 13 ends at row 13.
''' </summary>
Public Function ActionFall() As Boolean
 ActionFall = False
 For col As Integer = 1 To mCols
Dim fallCount As Integer = 0
For row As Integer = mRows To 1 Step -1
  Select Case mItems(col, row)
Case Is >= 10
   mItems(col, row) = CNazo.CELLNONE
   fallCount += 1
Case CNazo.CELLNONE
   fallCount += 1
Case CNazo.CELLFIXED
   fallCount = 0
Case Else
   If (fallCount > 0) Then
mItems(col, row + fallCount) = mItems(col, row)
mItems(col, row) = CNazo.CELLNONE
ActionFall = True
   End If
  End Select
Next row
 Next col
End Function

''' <summary>
''' A fresh CField serves as visit mask, its interior starting as CELLNONE. Breadth-first search
''' from each unvisited 1 to 5 cell collects orthogonal neighbours of equal value below row Outs;
''' True comes at the first group of EraseCount cells or more, and nothing is changed.
''' </summary>
Public Function CheckErase() As Boolean
 Dim field As CField = New CField()
 For col As Integer = 1 To mCols
For row As Integer = mOuts + 1 To mRows
  Dim puyo As Integer = mItems(col, row)
  If (field(col, row) <> CNazo.CELLNONE) Then Continue For
  Select Case puyo
Case 1 To 5
   field(col, row) = 1
   Dim list As List(Of Integer) = New List(Of Integer)()
   list.Add(GetFieldIndex(col, row))
   ' list doubles as the queue: c walks it while cells are appended, so the loop ends once every
   ' collected cell is expanded.
   Dim c As Integer = 0
   Do While c < list.Count
Dim index As Integer = list(c)
Dim col1 As Integer = GetCol(index)
Dim row1 As Integer = GetRow(index)
For dir As Integer = 0 To 3
    Dim col2 As Integer = GetDirectionCol(col1, dir)
    Dim row2 As Integer = GetDirectionRow(row1, dir)
    If (row2 <= mOuts) Then Continue For
    If (mItems(col2, row2) <> puyo) Then Continue For
    If (field(col2, row2) <> CNazo.CELLNONE) Then Continue For
    list.Add(GetFieldIndex(col2, row2))
    field(col2, row2) = 2
Next dir
   c += 1
   Loop
   If (list.Count >= mEraseCount) Then Return True
  End Select
Next row
 Next col
 Return False
End Function

''' <summary>
''' Every qualifying group becomes marker 10 and is counted into Nazo. Neighbouring 6 cells are
''' erased too, while neighbouring 9 cells become 6 and are tagged 3 in the mask, so a 9 next to two
''' erased cells in one call is converted by the first and erased by the second with the extra
''' score.
''' </summary>
Public Function ActionErase(ByVal Nazo As CNazo) As Boolean
 Dim scorePuyo As Integer = 0
 Dim scoreA As Integer = 0
 Dim scoreB As Integer = 0
 Dim scoreC As Integer = 0

 Dim colorCount As Integer = 0
 Dim colorFlag(5) As Integer
 ' Counts erased groups, not colours; colorFlag gives the colour count.
 Dim typeCount As Integer = 0

 Dim field As CField = New CField()
 Dim flagErase As Boolean = False
 For col As Integer = 1 To mCols
For row As Integer = mOuts + 1 To mRows
  Dim puyo As Integer = mItems(col, row)
  If (field(col, row) <> CNazo.CELLNONE) Then Continue For
  Select Case puyo
Case 1 To 5
   field(col, row) = 1
   Dim list As List(Of Integer) = New List(Of Integer)()
   list.Add(GetFieldIndex(col, row))
   Dim c As Integer = 0
   Do While c < list.Count
Dim index As Integer = list(c)
Dim col1 As Integer = GetCol(index)
Dim row1 As Integer = GetRow(index)
For dir As Integer = 0 To 3
    Dim col2 As Integer = GetDirectionCol(col1, dir)
    Dim row2 As Integer = GetDirectionRow(row1, dir)
    If (row2 <= mOuts) Then Continue For
    If (mItems(col2, row2) <> puyo) Then Continue For
    If (field(col2, row2) <> CNazo.CELLNONE) Then Continue For
    list.Add(GetFieldIndex(col2, row2))
    field(col2, row2) = 2
Next dir
   c += 1
   Loop
   If (list.Count >= mEraseCount) Then
flagErase = True

Nazo.CheckConnectComplete(puyo, list.Count)

For Each index As Integer In list
    Dim col1 As Integer = GetCol(index)
    Dim row1 As Integer = GetRow(index)
    mItems(col1, row1) = 10
    Nazo.Count(CNazo.OBJECT) += 1
    Nazo.Count(CNazo.COLOR_ERASED) += 1
    Nazo.Count(puyo) += 1
    Nazo.SameCount(CNazo.OBJECT) += 1
    Nazo.SameCount(CNazo.COLOR_ERASED) += 1
    Nazo.SameCount(puyo) += 1
    For dir As Integer = 0 To 3
	Dim col2 As Integer = GetDirectionCol(col1, dir)
	Dim row2 As Integer = GetDirectionRow(row1, dir)
	If (row2 <= mOuts) Then Continue For
	Select Case mItems(col2, row2)
	    Case 6
		mItems(col2, row2) = 10
		Nazo.Count(CNazo.OBJECT) += 1
		Nazo.Count(6) += 1
		Nazo.SameCount(CNazo.OBJECT) += 1
		Nazo.SameCount(6) += 1
		scorePuyo += App.ScoreBonus.OjyamaScore
		If (field(col2, row2) = 3) Then
		    scorePuyo += (App.ScoreBonus.IppatuScore - App.ScoreBonus.KataScore)
		    scoreC += App.ScoreBonus.IppatuBonus
		End If
		Continue For
	    Case 9
	    Case Else
		Continue For
	End Select
	mItems(col2, row2) = 6
	scorePuyo += App.ScoreBonus.KataScore
	field(col2, row2) = 3
    Next dir
Next index
' Example: a group of 5 adds five times PuyoScore, plus BonusC for size 5.
scorePuyo += (list.Count * App.ScoreBonus.PuyoScore)
scoreC += App.ScoreBonus.BonusC.GetBonus(list.Count)
colorFlag(puyo) = 1
typeCount += 1
Nazo.SamePlace(CNazo.OBJECT) += 1
Nazo.SamePlace(CNazo.COLOR_ERASED) += 1
Nazo.SamePlace(puyo) += 1
   End If
  End Select
Next row
 Next col
 ' Chain grows only on calls that erase something; otherwise chain and the left and right scores
 ' reset while Score is kept.
 If (flagErase) Then
mChain += 1
Nazo.Chain = mChain
scoreA = App.ScoreBonus.BonusA.GetBonus(mChain)
For puyo As Integer = 1 To 5
  If (colorFlag(puyo) < 1) Then Continue For
  colorCount += 1
Next puyo
' Example: two erased groups of colour 1 give colorCount 1 and typeCount 2.
scoreB = App.ScoreBonus.BonusB.GetBonus(colorCount)
mScoreLeft = scorePuyo
mScoreRight = App.ScoreBonus.GetBonusSum(scoreA, scoreB, scoreC, App.ScoreBonus.BonusD.GetBonus(typeCount))
mScore += (mScoreLeft * mScoreRight)
 Else
mChain = 0
mScoreLeft = 0
mScoreRight = 0
 End If
 Return flagErase
End Function

''' <summary>
''' Only interior cells are compared; row 0 and the border are ignored.
''' </summary>
Public Function Equal(ByVal field As CField) As Boolean
 For row As Integer = 1 To mRows
For col As Integer = 1 To mCols
  If (mItems(col, row) <> field(col, row)) Then Return False
Next col
 Next row
 Return True
End Function

''' <summary>
''' Copies every cell including border and row 0, plus EraseCount; chain and scores start at zero in
''' the copy.
''' </summary>
Public Function Copy() As CField
 Dim field As CField = New CField()
 For row As Integer = 0 To mRows + 1
For col As Integer = 0 To mCols + 1
  field(col, row) = mItems(col, row)
Next col
 Next row
 field.EraseCount = mEraseCount
 Return field
End Function

''' <summary>
''' Direction 0 moves toward row 0 and 2 away from it; 1 and 3 step the column right and left in
''' GetDirectionCol.
''' </summary>
Private Function GetDirectionRow(ByVal row As Integer, ByVal direction As Integer) As Integer
 Select Case direction
Case 0
  Return row - 1
Case 2
  Return row + 1
Case Else
  Return row
 End Select
End Function

Private Function GetDirectionCol(ByVal col As Integer, ByVal direction As Integer) As Integer
 Select Case direction
Case 1
  Return col + 1
Case 3
  Return col - 1
Case Else
  Return col
 End Select
End Function

''' <summary>
''' Eight slots per row decode correctly while col is 0 to 7. Example: col 3, row 5 gives 43, and 43
''' Mod 8 = 3, 43 \ 8 = 5.
''' </summary>
Private Function GetFieldIndex(ByVal col As Integer, ByVal row As Integer) As Integer
 Return row * 8 + col
End Function

Private Function GetCol(ByVal fieldIndex As Integer) As Integer
 Return fieldIndex Mod 8
End Function

Private Function GetRow(ByVal fieldIndex As Integer) As Integer
 Return fieldIndex \ 8
End Function

End Class
