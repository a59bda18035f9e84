''' <summary>
''' Draws a row of yokoku chips for the score gained since ScoreOld, converted to units by
''' App.ScoreBonus.Rate and split greedily across six chip tiers. InitControl must be called with
''' the simulation data first; until then Draw does nothing.
''' </summary>
Public Class UCYokoku

    Public Property Bitmap() As Bitmap
        Get
            Return pic.Bitmap
        End Get
        Set(ByVal value As Bitmap)
            pic.Bitmap = value
        End Set
    End Property

    Public Property ChipSize() As Integer
        Get
            Return pic.ChipSize
        End Get
        Set(ByVal value As Integer)
            pic.ChipSize = value
        End Set
    End Property

    Public Property DrawSize() As Integer
        Get
            Return pic.DrawSize
        End Get
        Set(ByVal value As Integer)
            pic.DrawSize = value
        End Set
    End Property

    Private mSimuData As PuyoSet.CSimuData
    Public ReadOnly Property SimuData() As PuyoSet.CSimuData
        Get
            Return mSimuData
        End Get
    End Property


    Public Sub InitControl(ByVal simuData As PuyoSet.CSimuData)
        mSimuData = simuData
    End Sub

    Public Sub Draw()
        If mSimuData Is Nothing Then Return

        ' Assigns only when the color differs, so an unchanged color does not trigger a repaint.
        If BackColor <> SystemColors.Control Then
            BackColor = SystemColors.Control
        End If

        Using g As Graphics = pic.AutoGraphics()
            Dim draw_size As Integer = pic.DrawSize

            Dim w As Integer = pic.Width \ draw_size

            Dim x As Integer = 0

            ' The number of units is the score difference integer-divided by Rate, so any
            ' remainder below one Rate is dropped.
            Dim rest_count As Integer = (mSimuData.Field.Score - mSimuData.Field.ScoreOld) \ App.ScoreBonus.Rate
            ' Goes through tiers 6 down to 1, each chip worth GetCount(c) units, and skips tiers
            ' with a count below 1. For example, if only tier 6 (count 30) and tier 1 (count 1)
            ' are set, 37 units give one tier-6 chip, then seven tier-1 chips.
            For c As Integer = 6 To 1 Step -1
                Dim count As Integer = App.ScoreBonus.Yokoku.GetCount(c)

                If count >= 1 Then
                    Dim r As Rectangle = pic.GetYokokuRect(c - 1)
                    Dim show_count As Integer = rest_count \ count
                    rest_count = rest_count Mod count

                    For i As Integer = 1 To show_count
                        pic.DrawChip(g, x * draw_size, 0, r)

                        x += 1
                        ' Chips are placed left to right in DrawSize steps, and drawing stops once
                        ' w chips fill the width, dropping any that remain.
                        If x >= w Then
                            Exit For
                        End If
                    Next
                End If
                If x >= w Then
                    Exit For
                End If
            Next
        End Using
    End Sub

End Class
