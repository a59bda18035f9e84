''' <summary>
''' Turns clicks on seven inner buttons into seven public events of this user control, so a hosting
''' form can react to navigation and play commands without reaching the buttons. Each Click handler
''' maps one-to-one onto its matching event and raises it at once.
''' </summary>
Public Class UCButtonsView

#Region "イベント"

    ''' <summary>
    ''' Passes Me as sender instead of the clicked button, so a handler sees this control, while the
    ''' EventArgs pass through unchanged. The other six handlers follow the same pattern.
    ''' </summary>
    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        RaiseEvent MoveFirstClick(Me, e)
    End Sub

    Private Sub btnMovePrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrev.Click
        RaiseEvent MovePrevClick(Me, e)
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        RaiseEvent MoveNextClick(Me, e)
    End Sub

    Private Sub btnPlayWait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayWait.Click
        RaiseEvent PlayWaitClick(Me, e)
    End Sub

    Private Sub btnPlay1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay1.Click
        RaiseEvent Play1Click(Me, e)
    End Sub

    Private Sub btnPlay2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay2.Click
        RaiseEvent Play2Click(Me, e)
    End Sub

    Private Sub btnPlay3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay3.Click
        RaiseEvent Play3Click(Me, e)
    End Sub

#End Region

#Region "イベント定義"

    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so a click with no subscriber is
    ''' silently ignored.
    ''' </summary>
    Public Event MoveFirstClick(ByVal sender As Object, ByVal e As EventArgs)
    Public Event MovePrevClick(ByVal sender As Object, ByVal e As EventArgs)
    Public Event MoveNextClick(ByVal sender As Object, ByVal e As EventArgs)
    Public Event PlayWaitClick(ByVal sender As Object, ByVal e As EventArgs)
    Public Event Play1Click(ByVal sender As Object, ByVal e As EventArgs)
    Public Event Play2Click(ByVal sender As Object, ByVal e As EventArgs)
    Public Event Play3Click(ByVal sender As Object, ByVal e As EventArgs)

#End Region

End Class
