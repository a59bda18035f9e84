''' <summary>
''' Shows the chain text and score of the CSimuData given to InitControl in two labels, and Draw
''' refreshes them from it. Each Draw with data also puts the back color back to the system control
''' color.
''' </summary>
Public Class UCScore

    ''' <summary>
    ''' シミュデータ
    ''' </summary>
    Private mSimuData As CSimuData
    ''' <summary>
    ''' シミュデータ
    ''' </summary>
    Public ReadOnly Property SimuData() As CSimuData
        Get
            Return (mSimuData)
        End Get
    End Property

#Region "初期化処理関連"

    ''' <summary>
    ''' コンポーネントの初期化（デザイン時以外）
    ''' </summary>
    Public Sub InitControl(ByVal simuData As CSimuData)

        'シミュデータ
        Me.mSimuData = simuData

    End Sub

    ''' <summary>
    ''' 描画
    ''' </summary>
    Public Sub Draw()

        If Me.mSimuData IsNot Nothing Then

            If Me.BackColor <> SystemColors.Control Then Me.BackColor = SystemColors.Control

            ' At move 0 or earlier, when OperationLock is off, an erase count of 4 leaves the
            ' chain label empty, and any other count, such as 5, shows 5個消し.
            If mSimuData.OrderIndex <= 0 AndAlso Not mSimuData.OperationLock Then

                '0手目へ移動した場合

                If mSimuData.EraseCount = 4 Then
                    '0手目の初期化時

                    Me.lblChain.Text = ""

                Else
                    '0手目で一時消去された時

                    Me.lblChain.Text = String.Format("{0}個消し", mSimuData.EraseCount)
                End If

                Me.lblScore.Text = "0"

            Else

                ' In every other case both texts come straight from the data.
                Me.lblChain.Text = Me.mSimuData.ChainText
                Me.lblScore.Text = Me.mSimuData.ScoreText

            End If

        Else

            ' Without data the chain label reads Nothing and the score is blank.
            Me.lblChain.Text = "Nothing"
            Me.lblScore.Text = ""
        End If

    End Sub

#End Region

End Class
