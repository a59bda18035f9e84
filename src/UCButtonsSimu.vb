''' <summary>
''' Wraps eight buttons in a user control and re-raises each button's Click as its own public event,
''' one event per button, so a host form subscribes to the control instead of to its inner buttons.
''' Every handler passes the control itself as sender and forwards the original EventArgs unchanged.
''' The control also carries a CSimuData reference that the host sets and reads back, and no code
''' here acts on it.
''' </summary>
Public Class UCButtonsSimu
    Public Event MoveFirstClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event MovePrevClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event MoveNextClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event LeftClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event PutClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event RightClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event TurnLeftClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event TurnRightClick(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Only the SimuData property reads or writes this field, so it stays Nothing until a host
    ''' assigns it.
    ''' </summary>
    Private mSimuData As CSimuData
    Private mUCOperation As UCOperation

    ''' <summary>
    ''' シミュレーション用データ
    ''' </summary>
    Public Property SimuData() As CSimuData
        Set(ByVal value As CSimuData)
            ' Any value is stored as given, including Nothing.
            mSimuData = value
        End Set
        Get
            Return mSimuData
        End Get
    End Property

    Private Sub btnMoveFirst_Click(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        ' Passing Me rather than sender means listeners see this control, not the inner button.
        RaiseEvent MoveFirstClick(Me, e)
    End Sub

    Private Sub btnMovePrev_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles btnMovePrev.Click
        RaiseEvent MovePrevClick(Me, e)
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles btnMoveNext.Click
        RaiseEvent MoveNextClick(Me, e)
    End Sub

    Private Sub btnLeft_Click(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles btnLeft.Click
        RaiseEvent LeftClick(Me, e)
    End Sub

    Private Sub btnPut_Click(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles btnPut.Click
        RaiseEvent PutClick(Me, e)
    End Sub

    Private Sub btnRight_Click(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles btnRight.Click
        RaiseEvent RightClick(Me, e)
    End Sub

    Private Sub btnTurnLeft_Click(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles btnTurnLeft.Click
        RaiseEvent TurnLeftClick(Me, e)
    End Sub

    Private Sub btnTurnRight_Click(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles btnTurnRight.Click
        ' Same forwarding pattern as the other seven handlers.
        RaiseEvent TurnRightClick(Me, e)
    End Sub
End Class
