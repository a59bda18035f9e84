''' <summary>
''' Holds one puzzle simulation and steps through it. Its state is an editable start field, a
''' working field rebuilt from it, a list of orders with one selected, a position within that order,
''' the pending piece's column and direction, a lock flag, a wait counter and puzzle (Nazo) state.
''' MoveFirst rebuilds the working field and rewinds the position, and each MoveNext call then
''' performs one step: place, wait, fall, erase or finish the entry. Move, MoveLast and MovePrevious
''' all replay from the start with repeated MoveNext calls. Field-editing methods change the working
''' field and copy it into the start field, and order-editing methods change the selected order's
''' entries in place.
''' </summary>
Public Class CSimuData
    Public Enum EMode
        Edit
        Simu ' 操作可能
        View ' 操作不可
        Nazo
    End Enum

    Public Const DEFAULT_ERASE_COUNT As Integer = 4
    ''' <summary>
    ''' The EraseCount setter replaces zero or negative values with 4 and copies the value into both
    ''' fields, keeping them in step.
    ''' </summary>
    Private mEraseCount As Integer = DEFAULT_ERASE_COUNT
    Private mStartField As CField ' 初期配置
    Private mField As CField ' 現在のフィールド
    Private WithEvents mOrderList As New COrderList ' オーダーリスト
    ''' <summary>
    ''' Selects which entry of mOrderList is mOrder. The OrderListIndex setter keeps the two
    ''' consistent and adds an order when the list is empty.
    ''' </summary>
    Private mOrderListIndex As Integer
    Private mOrder As COrder ' 現在のオーダー
    ''' <summary>
    ''' MoveFirstOrder sets this to -1 when mOrder has no entries; MoveNext advances it only when
    ''' the lock is clear.
    ''' </summary>
    Private mOrderIndex As Integer ' 現在のオーダーインデックス
    Private mOperationCol As Integer ' 現在操作している軸ぷよの列
    Private mOperationDir As Integer ' 現在操作している軸ぷよの向き
    ''' <summary>
    ''' Set while the current entry is still playing out (wait, fall or erase) and after the last
    ''' entry. While it is set, ActionPut does nothing and MoveNext does not advance mOrderIndex.
    ''' </summary>
    Private mOperationLock As Boolean ' 操作不能
    ''' <summary>
    ''' Counts wait steps for the current entry. ActionWait raises it up to the entry's WaitCount
    ''' and then resets it to 0.
    ''' </summary>
    Private mOrderWaitCounter As Integer ' ウェイト待ちカウンタ
    Private mNazo As CNazo ' 謎解き設定
    Private mMetaList As New CMetaList ' メタ情報リスト
    Private mMode As EMode = EMode.Edit ' モード
    Private mChainText As String = "" ' 連鎖表示文字列
    Private mScoreText As String = "" ' スコア表示文字列

    ''' <summary>
    ''' インスタンス生成
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        Clear()
    End Sub

    ''' <summary>
    ''' 連鎖に必要な消去個数
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property EraseCount() As Integer
        Get
            Return mEraseCount
        End Get
        Set(ByVal value As Integer)
            ' For example, setting -1 stores 4 in this object and in both fields.
            If value <= 0 Then
                value = DEFAULT_ERASE_COUNT
            End If
            mEraseCount = value
            If mStartField Is Nothing = False Then
                mStartField.EraseCount = mEraseCount
            End If
            If mField Is Nothing = False Then
                mField.EraseCount = mEraseCount
            End If
        End Set
    End Property

    ''' <summary>
    ''' 初期配置
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property StartField() As CField
        Get
            Return mStartField
        End Get
        Set(ByVal value As CField)
            ' MoveFirst()をしているわけではないことに注意。
            ' 初期配置の変更のときも使われる。
            mStartField = value
            If mStartField Is Nothing = False Then
                mStartField.EraseCount = mEraseCount
            End If
        End Set
    End Property

    ''' <summary>
    ''' 現在の状況
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Field() As CField
        Get
            Return mField
        End Get
        Set(ByVal value As CField)
            mField = value
            If mField Is Nothing = False Then
                mField.EraseCount = mEraseCount
            End If
        End Set
    End Property

    ''' <summary>
    ''' オーダーリスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OrderList() As COrderList
        Get
            Return mOrderList
        End Get
        Set(ByVal value As COrderList)
            mOrderList = value
            ' Going through the OrderListIndex setter re-selects mOrder from the new list and adds
            ' an empty order if the list has none, so Order does not keep pointing into the old
            ' list.
            OrderListIndex = 0
        End Set
    End Property

    ''' <summary>
    ''' オーダーリストインデックス。
    ''' </summary>
    ''' <value></value>
    ''' <remarks>返り値は常に1つ以上のオーダーリストVは最低でも1つ以上含む。値が0未満のときは、0として扱われる。</remarks>
    Public Property OrderListIndex() As Integer
        Get
            Return mOrderListIndex
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range values become 0 rather than the last entry: with 3 orders, both 5 and
            ' -2 become 0.
            If value < 0 Then
                value = 0
            End If
            ' valueが大きすぎるときは0に補正する
            If value >= mOrderList.Count Then
                value = 0
            End If
            ' オーダーリストがなければ追加する
            If mOrderList.Count = 0 Then
                mOrderList.Add(New COrder)
            End If

            mOrderListIndex = value
            mOrder = mOrderList(mOrderListIndex)
        End Set
    End Property

    ''' <summary>
    ''' オーダー
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>OrderListIndexが選択しているオーダー。空のリストはない。</remarks>
    Public ReadOnly Property Order() As COrder
        Get
            Return mOrder
        End Get
    End Property

    ''' <summary>
    ''' オーダー内のインデックス
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OrderIndex() As Integer
        Get
            Return mOrderIndex
        End Get
        Set(ByVal value As Integer)
            ' No range check here; ActionPut, ActionWait, GetOrderData and GetOperationPuyo each
            ' test the index against mOrder themselves.
            mOrderIndex = value
        End Set
    End Property

    ''' <summary>
    ''' 操作できない
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>操作欄にカーソルがある場合、項目の切り替えの時以外 操作後、発火中、ウェイト中に操作欄には操作できないものとする</remarks>
    Public ReadOnly Property OperationLock() As Boolean
        Get
            Return mOperationLock
        End Get
    End Property

    ''' <summary>
    ''' 現在操作しているぷよの列
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OperationCol() As Integer
        Get
            Return mOperationCol
        End Get
        Set(ByVal value As Integer)
            ' Not clamped here; OperationMove keeps it within 1 to 6, and MoveNext and
            ' MoveFirstOrder reset it to 3.
            mOperationCol = value
        End Set
    End Property

    ''' <summary>
    ''' 現在操作しているぷよの向き
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OperationDir() As Integer
        Get
            Return mOperationDir
        End Get
        Set(ByVal value As Integer)
            mOperationDir = value
        End Set
    End Property


    ''' <summary>
    ''' 謎解き
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Nazo() As CNazo
        Get
            Return mNazo
        End Get
        Set(ByVal value As CNazo)
            mNazo = value
        End Set
    End Property

    ''' <summary>
    ''' メタ情報リスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MetaList() As CMetaList
        Get
            Return mMetaList
        End Get
        Set(ByVal value As CMetaList)
            mMetaList = value
        End Set
    End Property

    ''' <summary>
    ''' Editモード か Simuモード か Viewモード か Nazo
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Mode() As EMode
        Get
            Return mMode
        End Get
        Set(ByVal value As EMode)
            mMode = value
        End Set
    End Property

    ''' <summary>
    ''' 連鎖表示文字列
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ChainText() As String
        Get
            Return mChainText
        End Get
    End Property

    ''' <summary>
    ''' スコア表示文字列
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ScoreText() As String
        Get
            Return mScoreText
        End Get
    End Property

    ''' <summary>
    ''' クリア
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Clear()
        ' Erase count, meta list and mode keep their values; the fields, orders, position,
        ' operation state and puzzle settings are rebuilt. The list gets one empty order so mOrder
        ' has an entry to point at.
        mStartField = New CField
        mStartField.EraseCount = mEraseCount
        mField = mStartField.Copy()
        mOrderList = New COrderList
        mOrderList.Add(New COrder)
        mOrderListIndex = 0
        mOrder = mOrderList(mOrderListIndex)
        mOrderIndex = 0
        mOperationCol = 3
        mOperationDir = 0
        mOperationLock = False
        mNazo = New CNazo
    End Sub

    ''' <summary>
    ''' 最初の動きに戻る
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MoveFirst()
        ' The start field is reset before the working field is rebuilt from it, and the puzzle
        ' state is reset last against that new working field.
        mStartField.Reset()
        mField = mStartField.Copy()
        MoveFirstOrder()

        ' 謎解きをリセットする
        mNazo.ResetAll(mField)
    End Sub

    ''' <summary>
    ''' Rewinds the position within the current order without touching either field; ClearOrder uses
    ''' it on its own after emptying the order. The score text restarts at 0 and the chain text is
    ''' blank.
    ''' </summary>
    Private Sub MoveFirstOrder()
        If mOrder.Count >= 1 Then
            mOrderIndex = 0
        Else
            mOrderIndex = -1
        End If
        mOperationCol = 3
        mOperationDir = 0
        mOrderWaitCounter = 0
        mOperationLock = False
        mChainText = ""
        mScoreText = "0"
    End Sub

    ''' <summary>
    ''' 最後の状態にする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MoveLast()
        MoveFirst()
        ' Stops at the first False, which MoveNext returns once it steps past the order's last
        ' entry.
        Do
            If MoveNext() = False Then
                Exit Do
            End If
        Loop
    End Sub

    ''' <summary>
    ''' 前の状態
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MovePrevious()
        Dim index As Integer = mOrderIndex
        ' Every path replays from the start through Move or MoveFirst. When the lock is set the
        ' current entry is part-way through its steps, so Move(index) returns to its start;
        ' otherwise the previous entry is the target. For example, index 3 locked gives Move(3),
        ' index 3 unlocked gives Move(2), and index 1 unlocked gives MoveFirst.
        If index <= 0 Then
            MoveFirst()
        ElseIf mOperationLock Then
            Move(index)
        Else
            index = index - 1
            If index <= 0 Then
                MoveFirst()
            Else
                Move(index)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 次の状態
    ''' </summary>
    ''' <returns>Falseの時は、これ以上Nextすることはできない。</returns>
    ''' <remarks></remarks>
    Public Function MoveNext() As Boolean
        Dim ret As Boolean = True
        Dim textChain As String = ""

        Dim textScore As String = ""
        Dim scoreBonusRate As Integer = App.ScoreBonus.Rate

        ' ぷよの設置
        If ActionPut() Then
            ' Rounds the score down to a multiple of the bonus rate: Score 1234 with rate 100
            ' gives ScoreOld 1200.
            mField.ScoreOld = (mField.Score \ scoreBonusRate) * scoreBonusRate

            mNazo.SetFieldCount(mField)
            textChain = ""
            textScore = mField.Score.ToString()
            ' After placing, the lock decides whether this entry needs more calls. A pending wait,
            ' a fall or an erase keeps it locked; if none applies, the lock is clear and the block
            ' below advances to the next entry in this same call.
            If ActionWait() Then
                ' During a wait the chain text shows the wait counter instead of a chain count.
                textChain = mOrderWaitCounter.ToString()
                mOperationLock = True
            ElseIf mField.CheckFall() Then ' 着地チェック
                mOperationLock = True
            Else
                ' 消えるときは操作欄ロックは解除されている。
                mOperationLock = mField.CheckErase()
            End If

            ' ウェイト
        ElseIf ActionWait() Then
            textChain = mOrderWaitCounter.ToString()
            textScore = mField.Score.ToString()
            ' 落下
        ElseIf mField.ActionFall() Then ' これ以外はすべてfalseを返した場合で、次の状況に移動する必要がある。
            ' 落下しているときは発火して消えているときがあり、
            ' また消えているときでも落下している場合がある
            mNazo.ResetSame()
            mNazo.SetFieldCount(mField)

            textChain = ""
            If mField.Chain >= 1 Then
                textChain = mField.Chain.ToString() & "連鎖"
            Else
                textChain = ""
            End If
            textScore = mField.Score.ToString()

            ' After a fall the lock stays set only if something will erase next; otherwise the
            ' entry finishes below in this call.
            mOperationLock = mField.CheckErase()
            ' 消失
        ElseIf mField.ActionErase(mNazo) Then
            mNazo.CheckSameComplete()

            mNazo.SetFieldCount(mField)
            textChain = mField.Chain.ToString() & "連鎖"
            ' While erasing, the score text shows two factors as left x right instead of the
            ' total, and the lock is kept so the next call tries to fall.
            textScore = mField.ScoreLeft.ToString() & " x " & mField.ScoreRight.ToString()
            mOperationLock = True

            ' 動作がない場合、操作欄をアンロックして次のオーダーに移動
            ' なにかの原因で1つ先に行ってしまった場合は、ひとつ戻す。
            ' --- 次のオーダーに移動 ---
        Else
            ' 最後まで行ってから→で移動するとき、
            ' ｢何もしない」が出るため、余分にNextしていることが分かる
            mField.ScoreOld = (mField.Score \ scoreBonusRate) * scoreBonusRate

            mNazo.ResetSame()
            mNazo.SetFieldCount(mField)
            textChain = ""
            textScore = mField.Score.ToString()
            mOperationLock = False
        End If

        ' Finishing an entry: when the puzzle check passes, the current index is recorded as the
        ' completion index, the puzzle chain count resets, and the position advances.
        If mOperationLock = False Then
            If mNazo.CheckComplete() Then
                mNazo.CompleteOrderIndex = mOrderIndex
            End If
            mNazo.Chain = 0

            '19列で発火
            Dim col As Integer = mField(3, mField.Outs + 1)
            If col >= 1 AndAlso col <= 9 Then
                mNazo.LoseFlag = True
            End If

            mOrderIndex += 1
            mField.ScoreOld = (mField.Score \ scoreBonusRate) * scoreBonusRate

            ' 最後まで行ったので、これ以上Nextすることはできない
            If mOrderIndex >= mOrder.Count Then
                mOrderIndex = mOrder.Count - 1
                mOperationLock = True
                ret = False
            Else
                ' The field's chain count restarts only when another entry follows, so after the
                ' last entry the final chain value stays on the field.
                mField.Chain = 0
            End If
        End If

        ' Every call recentres the pending piece at column 3, direction 0, whether or not the
        ' entry changed.
        mOperationCol = 3
        mOperationDir = 0

        mChainText = textChain
        mScoreText = textScore

        Return ret
    End Function

    ''' <summary>
    ''' 指定した番号まで動かす
    ''' </summary>
    ''' <param name="orderIndex"></param>
    ''' <remarks></remarks>
    Public Sub Move(ByVal orderIndex As Integer)
        MoveFirst()

        ' MoveNext advances mOrderIndex only when an entry finishes, so each entry can take
        ' several calls. The loop stops early at the end of the order, so an index past the end
        ' leaves the simulation in its last state.
        Do While mOrderIndex < orderIndex
            If MoveNext() = False Then
                Exit Do
            End If
        Loop
    End Sub

    ''' <summary>
    ''' ぷよの設置
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>落下ではない動作があった場合、Trueが返る</remarks>
    Public Function ActionPut() As Boolean
        Dim ret As Boolean = True

        ' Past these checks, True is returned for any entry, including types 6, 7, 8 and unlisted
        ' values; the only False is a colour pair whose column is outside 1 to 6.
        If mOperationLock Then
            Return False
        End If
        If mOrderIndex < 0 Then
            Return False
        End If
        If mOrderIndex >= mOrder.Count Then
            Return False
        End If

        Dim orderData As COrderData = mOrder(mOrderIndex)
        Select Case orderData.Puyo1
            Case 1 To 5
                Dim puyo1 As Integer = orderData.Puyo1
                Dim puyo2 As Integer = orderData.Puyo2
                Dim col As Integer = orderData.Col
                Select Case col
                    Case 1 To 6
                        ' Direction is reduced modulo 4 before use, so a stored 5 is placed as 1.
                        Dim dir As Integer = orderData.Direction Mod 4
                        If mField.ActionPutPuyo(puyo1, puyo2, col, dir) = False Then
                            ' A failed placement is recorded on the puzzle but still counts as an
                            ' action, so MoveNext carries on as if the pair had been placed.
                            mNazo.ErrorFlag = True
                        End If
                    Case Else
                        ' エラー操作あり
                        mNazo.ErrorFlag = True
                        Return False
                End Select
            Case 6 ' 邪魔ぷよ
                mField.ActionPutOjyama(6, orderData.JyamaCounts)
            Case 7
            Case 8
        End Select

        Return ret
    End Function

    ''' <summary>
    ''' 待機
    ''' </summary>
    ''' <returns>待機した場合、True</returns>
    ''' <remarks></remarks>
    Public Function ActionWait() As Boolean
        If mOrderIndex < 0 Then
            Return False
        End If
        If mOrderIndex >= mOrder.Count Then
            Return False
        End If

        Dim orderData As COrderData = mOrder(mOrderIndex)
        ' With WaitCount 2 the calls return True (counter 1), True (counter 2), then False with
        ' the counter back at 0, so a wait entry costs WaitCount extra MoveNext calls. Entries
        ' that are not waits simply reset the counter.
        If orderData.IsWait AndAlso mOrderWaitCounter < orderData.WaitCount Then
            mOrderWaitCounter += 1
            Return True
        End If
        mOrderWaitCounter = 0

        Return False
    End Function

    ''' <summary>
    ''' オーダーリスト内のオーダーデータ
    ''' If (｢00：00」のとき) Then 帰ってこない
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetOrderData() As COrderData
        If 0 <= mOrderIndex AndAlso mOrderIndex < mOrder.Count Then
            Return mOrder(mOrderIndex)
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' 動作欄の軸ぷよ・子ぷよの二つ
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetOperationPuyo() As CKumiPuyo
        If mOrderIndex >= 0 Then
            Dim index As Integer = mOrderIndex
            If index < mOrder.Count Then
                Dim puyo1 As Integer = mOrder(index).Puyo1
                ' Types 1 to 5 give the stored pair, type 6 gives 6 with an empty partner, and
                ' anything else, like an index outside the order, gives an empty pair.
                Select Case puyo1
                    Case 1 To 5
                        Return New CKumiPuyo(puyo1, mOrder(index).Puyo2)
                    Case 6
                        Return New CKumiPuyo(6, 0)
                    Case Else
                        Return New CKumiPuyo(0, 0)
                End Select
            End If
        End If

        Return New CKumiPuyo(0, 0)
    End Function

    ''' <summary>
    ''' 現在のオーダーから移動してN手後のぷよを取得
    ''' </summary>
    ''' <param name="nextNo">次のnextNo個目</param>
    ''' <param name="useOperation">変換中のぷよを使う場合、True</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNextPuyo(ByVal nextNo As Integer, ByVal useOperation As Boolean) As CKumiPuyo
        Dim isHit As Boolean = False

        Dim i As Integer = mOrderIndex
        ' EMPTYは表示しないように設定する
        If useOperation Then
            i += 1
        ElseIf mOperationLock Then
            i += 1
        End If
        If i < 0 Then
            i = 0
        End If

        ' Each round skips entries that are not types 1 to 5 and takes the next one that is. With
        ' entries colour, type 6, colour and index 0 unlocked, nextNo 2 skips the type 6 entry and
        ' returns the third. Running out of entries, or nextNo of 0 or less, gives an empty pair.
        For count As Integer = 1 To nextNo
            Dim puyo1 As Integer = 0
            Dim puyo2 As Integer = 0
            Do While i < mOrder.Count
                puyo1 = mOrder(i).Puyo1
                Select Case puyo1
                    Case 1 To 5
                        puyo2 = mOrder(i).Puyo2
                        Exit Do
                End Select
                puyo1 = 0
                i += 1
            Loop
            If count = nextNo Then
                Return New CKumiPuyo(puyo1, puyo2)
            End If
            i += 1
        Next
        Return New CKumiPuyo(0, 0)
    End Function

#Region "操作"

    ''' <summary>
    ''' 左移動
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OperationMoveLeft() As Boolean
        Return OperationMove(-1, 0)
    End Function

    ''' <summary>
    ''' 右移動
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OperationMoveRight() As Boolean
        Return OperationMove(1, 0)
    End Function

    ''' <summary>
    ''' 左回転
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OperationTurnLeft() As Boolean
        Return OperationMove(0, 3)
    End Function

    ''' <summary>
    ''' 右回転
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OperationTurnRight() As Boolean
        Return OperationMove(0, 1)
    End Function

    Private Function OperationMove(ByVal addCol As Integer, ByVal addDir As Integer) As Boolean
        Dim col As Integer = mOperationCol + addCol
        ' addDir 3 acts as a left turn, since adding 3 modulo 4 equals subtracting 1: direction 0
        ' becomes 3, and the sum is never negative.
        Dim dir As Integer = (mOperationDir + addDir) Mod 4
        ' The column is clamped to 1 to 6, except that direction 3 keeps it at 2 or more and
        ' direction 1 at 5 or less. For example, column 1, direction 0 turned left becomes column
        ' 2, direction 3.
        Select Case col
            Case Is <= 1
                If dir = 3 Then
                    col = 2
                Else
                    col = 1
                End If
            Case Is >= 6
                If dir = 1 Then
                    col = 5
                Else
                    col = 6
                End If
            Case Else
        End Select
        ' An unchanged result, such as moving left at column 1 with direction 0, returns False so
        ' the caller can tell the input had no effect.
        If col = mOperationCol AndAlso dir = mOperationDir Then
            Return False
        End If

        mOperationCol = col
        mOperationDir = dir

        Return True
    End Function

    ''' <summary>
    ''' ぷよの位置設定
    ''' </summary>
    ''' <returns>設置可能なとき、Trueとなる</returns>
    ''' <remarks></remarks>
    Public Function OperationPut() As Boolean
        ' The operation column and direction are written into the entry only when unlocked and the
        ' entry is type 1 to 5. MoveNext then runs in every case, and True is returned regardless.
        If mOperationLock = False Then
            If 0 <= mOrderIndex AndAlso mOrderIndex < mOrder.Count Then
                Dim orderData As COrderData = mOrder(mOrderIndex)
                Select Case orderData.Puyo1
                    Case 1 To 5
                        orderData.Col = mOperationCol
                        orderData.Direction = mOperationDir
                    Case Else
                End Select
            End If
        End If
        MoveNext()
        Return True
    End Function

#End Region

#Region "オーダーリスト"

    ''' <summary>
    ''' ぷよを追加する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>追加した場合はインデックス値が返る</remarks>
    Public Function AddOrder() As Integer
        Return AddOrder(New COrder)
    End Function

    ''' <summary>
    ''' ぷよを追加する
    ''' </summary>
    ''' <param name="order"></param>
    ''' <returns></returns>
    ''' <remarks>追加した場合はインデックス値が返る</remarks>
    Public Function AddOrder(ByVal order As COrder) As Integer
        ' Appends without changing the selected order or position; passing the returned index to
        ' OrderListIndex selects it.
        mOrderList.Add(order)
        Return mOrderList.Count - 1
    End Function

    ''' <summary>
    ''' ぷよを削除する
    ''' </summary>
    ''' <remarks></remarks>
    Public Function RemoveOrder() As Boolean
        Dim index As Integer = mOrderListIndex
        mOrderList.RemoveAt(index)

        ' Keeps the index valid after removing the selected order: with 3 orders at index 2 the
        ' list shrinks to 2 and the index becomes 1. Removing the only order leaves a new empty
        ' one at 0.
        If mOrderList.Count = 0 Then
            mOrderList.Add(New COrder)
            index = 0
        ElseIf index >= mOrderList.Count Then
            index = mOrderList.Count - 1
        End If
        OrderListIndex = index
        MoveFirst()

        Return True
    End Function

    ''' <summary>
    ''' ぷよ箱移動・戻る
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OrderListPrev() As Boolean
        ' Clamped, not wrapped: at index 0 the selection stays put, but MoveFirst still rewinds
        ' the simulation.
        Dim index As Integer = Math.Max(0, mOrderListIndex - 1)
        OrderListIndex = index
        MoveFirst()

        Return True
    End Function

    ''' <summary>
    ''' ぷよ箱移動・進む
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OrderListNext() As Boolean
        ' At the last order the selection stays put, but the simulation is still rewound.
        Dim index As Integer = Math.Min(mOrderList.Count - 1, mOrderListIndex + 1)
        OrderListIndex = index
        MoveFirst()

        Return True
    End Function

#End Region

    ''' <summary>
    ''' 初期状態をクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearField()
        mField.Clear()
        mStartField.Clear()
    End Sub

    ''' <summary>
    ''' 編集可能か返す
    ''' </summary>
    ''' <param name="col"></param>
    ''' <param name="row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckFieldEditOK(ByVal col As Integer, ByVal row As Integer) As Boolean
        ' Both bounds are inclusive and 1-based, using the working field's Cols and Rows.
        If (1 <= col AndAlso col <= mField.Cols) AndAlso _
           (1 <= row AndAlso row <= mField.Rows) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' ぷよ変更
    ''' </summary>
    ''' <param name="col"></param>
    ''' <param name="row"></param>
    ''' <param name="puyo"></param>
    ''' <returns>変更ができたときは、True</returns>
    ''' <remarks></remarks>
    Public Function ChangeFieldPuyo(ByVal col As Integer, ByVal row As Integer, ByVal puyo As Integer) As Boolean
        If CheckFieldEditOK(col, row) Then
            mField(col, row) = puyo
            ' The edited working field becomes the new start field, so an edit made mid-simulation
            ' also keeps whatever else the working field holds at that moment.
            If mField.Equal(mStartField) = False Then
                mStartField = mField.Copy()
            End If
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' 挿入
    ''' </summary>
    ''' <param name="col"></param>
    ''' <param name="row"></param>
    ''' <param name="puyo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function InsertFieldPuyo(ByVal col As Integer, ByVal row As Integer, ByVal puyo As Integer) As Integer
        If CheckFieldEditOK(col, row) Then
            ' Unlike ChangeFieldPuyo, the start field is replaced unconditionally. InsertPuyo's
            ' result is returned as is, and 0 when the cell is outside the field.
            Dim ret As Integer = mField.InsertPuyo(col, row, puyo)
            mStartField = mField.Copy()
            Return ret
        End If
        Return 0
    End Function

    ''' <summary>
    ''' 削除
    ''' </summary>
    ''' <param name="col"></param>
    ''' <param name="row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteFieldPuyo(ByVal col As Integer, ByVal row As Integer) As Integer
        If CheckFieldEditOK(col, row) Then
            Dim ret As Integer = mField.RemovePuyo(col, row)
            mStartField = mField.Copy()
            Return ret
        End If
        Return 0
    End Function

    ''' <summary>
    ''' オーダーをクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearOrder()
        ' Only the selected order is emptied and the fields are untouched; MoveFirstOrder sets the
        ' index to -1 if the order now has no entries.
        mOrder.Clear()
        MoveFirstOrder()
    End Sub

    ''' <summary>
    ''' 操作欄を削除する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearOperation()
        mOrder.ClearOperation()
    End Sub

    ''' <summary>
    ''' オーダーに１つの情報を挿入する
    ''' </summary>
    ''' <param name="orderIndex"></param>
    ''' <param name="newOrderData"></param>
    ''' <returns>挿入した（はみ出した）オーダー情報を返す</returns>
    ''' <remarks>ただし｢00：00」と手動入力「空」は、画面上も内部情報も区別しない</remarks>
    Public Function InsertOrderData(ByVal orderIndex As Integer, ByVal newOrderData As COrderData) As COrderData
        Return mOrder.InsertOrderData(orderIndex, newOrderData)
    End Function

    ''' <summary>
    ''' オーダー１つを削除する
    ''' </summary>
    ''' <param name="orderIndex"></param>
    ''' <returns>削除したオーダー情報を返す</returns>
    ''' <remarks></remarks>
    Public Function DeleteOrderData(ByVal orderIndex As Integer) As COrderData
        Return mOrder.DeleteOrderData(orderIndex)
    End Function

    ''' <summary>
    ''' オーダーの変更
    ''' </summary>
    ''' <param name="orderIndex"></param>
    ''' <param name="dataIndex">0：左のぷよ
    ''' 1：右のぷよ
    ''' 2：落とす位置（落下終了操作）
    ''' 3：右回転
    ''' 4：邪魔ぷよ基本数変更
    ''' 5 6 7：邪魔ぷよ個別加算値（１、１０、１００）</param>
    ''' <param name="puyo"></param>
    ''' <param name="number"></param>
    ''' <param name="direction"></param>
    ''' <param name="endFlag">手動入力後は修正を行う</param>
    ''' <returns>変更があった場合、Trueを返す</returns>
    ''' <remarks></remarks>
    Public Function ChangeOrderData(ByVal orderIndex As Integer, ByVal dataIndex As Integer, ByVal puyo As Integer, ByVal number As Integer, ByVal direction As Integer, ByVal endFlag As Integer) As Boolean
        Const EMPTY_PUYO As Integer = 0
        Dim orderData As COrderData
        Dim order_before As COrderData

        ' An index past the end edits a fresh entry, which is appended only if it ends with a type
        ' of 1 or more; a negative index changes nothing. For existing entries, the copy taken
        ' here decides the return value.
        If orderIndex < 0 Then
            order_before = Nothing
            orderData = Nothing
        ElseIf orderIndex >= mOrder.Count Then
            order_before = Nothing
            orderData = New COrderData
        Else
            order_before = mOrder(orderIndex).Copy
            orderData = mOrder(orderIndex)
        End If
        If orderData Is Nothing Then
            Return False
        End If

        With orderData
            Select Case dataIndex
                Case 0, 1
                    ' 左右のぷよを置き換える
                    Select Case puyo
                        ' Choosing empty clears the whole entry, whichever side was edited.
                        Case EMPTY_PUYO
                            .Clear()
                        Case 1 To 5
                            ' If the entry was not types 1 to 5, both sides take the chosen colour
                            ' and EndFlag resets, so choosing 3 on a type 6 entry gives a 3-3
                            ' pair. Otherwise only the edited side changes.
                            If .Puyo1 < 1 OrElse 5 < .Puyo1 Then
                                ' 普通にぷよを設置したことにする
                                .Puyo1 = puyo
                                .Puyo2 = puyo
                                .EndFlag = 0
                            ElseIf dataIndex = 0 Then
                                .Puyo1 = puyo
                            Else
                                .Puyo2 = puyo
                            End If
                        Case 6
                            ' Switching to type 6 zeroes its counts, but choosing 6 again on a
                            ' type 6 entry keeps them.
                            If .Puyo1 <> 6 Then
                                .Puyo1 = 6
                                .BaseCount = 0
                                .AddValue = 0
                            End If
                    End Select
                Case Else
                    Select Case .Puyo1
                        Case 1 To 5
                            ' ぷよのとき
                            If dataIndex = 2 Then
                                ' 落とす位置
                                If number = 0 Then
                                    ' 手動操作終了時のコピーとして使用する
                                    .EndFlag = endFlag
                                Else
                                    ' A nonzero number becomes the column, and when the old column
                                    ' was outside 1 to 6 the direction also restarts at 0; a
                                    ' number of 0 only copies endFlag.
                                    Select Case .Col
                                        Case 1 To 6
                                            .Col = number
                                        Case Else
                                            .Col = number
                                            .Direction = 0
                                    End Select
                                End If
                            ElseIf dataIndex = 3 Then
                                ' 右回転
                                If direction >= 0 Then
                                    ' A negative direction is ignored; setting a direction on an
                                    ' entry without a valid column also places it at column 3.
                                    Select Case .Col
                                        Case 1 To 6
                                            .Direction = direction
                                        Case Else
                                            .Col = 3
                                            .Direction = direction
                                    End Select
                                End If
                            Else
                                ' 手動操作終了時のコピーとして使用する
                                If .Col < 1 OrElse 6 < .Col Then
                                    ' Any other dataIndex on a colour pair only copies endFlag,
                                    ' and only while no valid column is set.
                                    .EndFlag = endFlag
                                End If
                            End If
                        Case 6
                            '邪魔ぷよ
                            '基本数を反映後　100の位は必ず0または10
                            Dim base01 As Integer
                            Dim base10 As Integer
                            Dim add01 As Integer
                            Dim add10 As Integer
                            Dim add1 As Integer
                            Dim bit As Integer
                            Dim digit As Integer
                            Dim i As Integer
                            ' number is compared with the stored base count. Equal keeps the base
                            ' with the selected bit 0; one more keeps the base with the bit 1;
                            ' lower sets the base to number with bit 0; two or more higher sets
                            ' the base to number - 1 with bit 1. Above 5, base becomes 4 and
                            ' base01 becomes 99. With base 2, number 3 gives base 2 and bit 1, and
                            ' number 5 gives base 4 and bit 1.
                            base01 = .BaseCount
                            base10 = base01
                            add01 = 0
                            If number = base10 Then
                                '動かない
                                ' △    ×    ○   の順
                                ' ～0 999～ 1～9 で判定
                                add01 = 0
                            End If
                            If number = base10 + 1 Then
                                add01 = 1
                            End If
                            If number < base10 Then
                                add01 = 0
                                base10 = number
                            End If
                            If number > base10 + 1 Then
                                add01 = 1
                                base10 = number - 1
                            End If
                            If number > 5 Then
                                add01 = 1
                                base10 = 4
                                base01 = 99
                            End If
                            .BaseCount = base10

                            add10 = 0
                            add1 = .AddValue
                            ' The loop walks the six bits of AddValue from 32 down to 1 for i = 2
                            ' to 7, so dataIndex 5 is bit 4. The selected bit gets add01. The
                            ' other bits become 1 if the base went down, 0 if it went up, and keep
                            ' their values if it did not change.
                            bit = 64
                            For i = 2 To 7
                                digit = add1 Mod bit
                                bit = bit \ 2
                                digit = digit \ bit
                                If i = dataIndex Then
                                    add10 = add10 + bit * add01
                                ElseIf base10 < base01 Then
                                    add10 = add10 + bit * 1
                                ElseIf base10 > base01 Then
                                    add10 = add10 + bit * 0
                                Else
                                    add10 = add10 + bit * digit
                                End If
                            Next i
                            ' Worked example from BaseCount 2, AddValue 0, dataIndex 5: number 3
                            ' gives base 2 and AddValue 4, while number 7 gives BaseCount 4 and
                            ' AddValue 63, because base01 is 99 and every bit is set.
                            .AddValue = add10
                    End Select

            End Select
        End With

        If order_before Is Nothing Then
            If orderData.Puyo1 >= 1 Then
                mOrder.Add(orderData)
                Return True
            End If
            Return False
        End If

        ' Returns True only when the entry differs from its earlier copy, so setting a value to
        ' what it already was reports no change.
        If orderData.Equal(order_before) = False Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' 指定されたものと値が等しいかどうか
    ''' </summary>
    ''' <param name="simuData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Equal(ByVal simuData As CSimuData) As Boolean
        ' 簡易テスト
        If mEraseCount <> simuData.EraseCount Then
            Return False
        End If

        ' 初期化フィールド
        If mStartField.Equal(simuData.StartField) = False Then
            Return False
        End If
        ' オーダーリスト
        If mOrderList.Count <> simuData.OrderList.Count Then
            Return False
        End If
        ' The counts are already equal here, so Min just yields that count.
        Dim count As Integer = Math.Min(mOrderList.Count, simuData.OrderList.Count)
        For i As Integer = 0 To count - 1
            If mOrderList(i).Equal(simuData.OrderList(i)) = False Then
                Return False
            End If
        Next i
        ' 謎解き設定
        If mNazo.Equal(simuData.Nazo) = False Then
            Return False
        End If
        ' メタ情報リスト
        If mMetaList.Equal(simuData.MetaList) = False Then
            Return False
        End If

        ' Reaching here means erase count, start field, each order, puzzle settings and meta list
        ' all match. The working field, position, selected order index and mode are not part of
        ' the comparison.
        Return True
    End Function

    ''' <summary>
    ''' 複写する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Copy() As CSimuData
        Dim data As CSimuData = New CSimuData
        With data
            .Mode = mMode
            ' EraseCount is set before StartField, and the StartField setter applies it again, so
            ' the copied field uses the copied count.
            .EraseCount = mEraseCount
            .StartField = mStartField.Copy()
            ' The constructor's default order is removed first, so the copy holds exactly the
            ' source's orders.
            .OrderList.Clear()
            For Each orderItem As COrder In mOrderList
                .OrderList.Add(orderItem.Copy())
            Next
            ' Must follow the loop, because set earlier an index past the then-empty list would
            ' become 0. It also re-selects mOrder, which still pointed at the removed default
            ' order.
            .OrderListIndex = mOrderListIndex
            .Nazo = mNazo.Copy()
            .MetaList = mMetaList.Copy()
            ' The copy starts at the beginning of the selected order; the source's working field
            ' and position are not carried over.
            .MoveFirst()
        End With

        Return data
    End Function

End Class
