''' <summary>
''' Shows which of the CSimuData order lists (ぷよ譜) is current, and passes clicks of the previous and
''' next buttons on as OrderListPrev and OrderListNext events without changing the index itself.
''' InitControl stores the data, and Draw reads OrderList and OrderListIndex from it.
''' </summary>
Public Class UCOrderList

    Public Event OrderListPrev(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event OrderListNext(ByVal sender As Object, ByVal e As System.EventArgs)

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

            If Me.mSimuData.OrderList.Count > 1 Then

                ' Prev is enabled only above index 0, and Next only below the last index; with 3
                ' lists at index 2, Prev is on and Next is off.
                Me.btnPrev.Enabled = Me.mSimuData.OrderListIndex > 0
                Me.btnNext.Enabled = Me.mSimuData.OrderListIndex < (Me.mSimuData.OrderList.Count - 1)

                Me.pnlManage.Visible = True

                ' The label is 1-based, so index 0 shows ぷよ譜1.
                Me.lblText.Text = String.Format("ぷよ譜{0}", Me.mSimuData.OrderListIndex + 1)

            Else

                ' With one list or none there is nothing to switch to, so the buttons are hidden.
                Me.pnlManage.Visible = False
                Me.lblText.Text = "ぷよ譜"
            End If

        Else

            Me.pnlManage.Visible = False
            Me.lblText.Text = "Nothing"

        End If

    End Sub

#End Region

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click

        ' The button states are refreshed only when Draw runs again.
        RaiseEvent OrderListPrev(Me, e)

    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        RaiseEvent OrderListNext(Me, e)

    End Sub

End Class
