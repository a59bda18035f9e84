''' <summary>
''' Works as a four-way mode selector: clicking one of four labels, or setting Mode, goes through
''' ChangeMode, which colours the label of the chosen mode and resets the others. ModeChanged is
''' raised only when the stored mode actually changes.
''' </summary>
Public Class UCMode
    Public Event ModeChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Property Mode() As CSimuData.EMode
        Get
            Return mMode
        End Get
        Set(ByVal value As CSimuData.EMode)
            ' Setting the value it already holds still repaints the labels but raises no event.
            ChangeMode(value)
        End Set
    End Property
    Private mMode As CSimuData.EMode
    Private Sub lblEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEdit.Click
        ChangeMode(CSimuData.EMode.Edit)
    End Sub

    Private Sub lblSimu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSimu.Click
        ChangeMode(CSimuData.EMode.Simu)
    End Sub

    Private Sub lblView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblView.Click
        ChangeMode(CSimuData.EMode.View)
    End Sub

    Private Sub lblNazo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNazo.Click
        ChangeMode(CSimuData.EMode.Nazo)
    End Sub

    Private Sub ChangeMode(ByVal mode As CSimuData.EMode)
        Dim currColor As Color
        Dim currForeColor As Color
        ' Each index pairs one mode with its label and highlight colours: Edit red, Simu lime and
        ' View blue, all with white text, and Nazo yellow with black text.
        For i As Integer = 0 To 3
            Dim lbl As Label
            Dim currMode As CSimuData.EMode

            Select Case i
                Case 0
                    currMode = CSimuData.EMode.Edit : lbl = lblEdit
                    currColor = Color.Red : currForeColor = Color.White
                Case 1
                    currMode = CSimuData.EMode.Simu : lbl = lblSimu
                    currColor = Color.Lime : currForeColor = Color.White
                Case 2
                    currMode = CSimuData.EMode.View : lbl = lblView
                    currColor = Color.Blue : currForeColor = Color.White
                Case 3
                    currMode = CSimuData.EMode.Nazo : lbl = lblNazo
                    currColor = Color.Yellow : currForeColor = Color.Black
                Case Else
                    lbl = Nothing
                    currColor = Color.Black : currForeColor = Color.White
            End Select

            If lbl IsNot Nothing Then
                If currMode = mode Then
                    lbl.BackColor = currColor : lbl.ForeColor = currForeColor
                Else
                    ' Labels for the other modes go back to the system control colours.
                    lbl.BackColor = SystemColors.Control
                    lbl.ForeColor = SystemColors.ControlText
                End If
            End If
        Next

        ' mMode is updated before the event fires, so handlers that read Mode see the new value.
        If mMode <> mode Then
            mMode = mode
            RaiseEvent ModeChanged(Me, New EventArgs)
        End If

    End Sub
End Class
