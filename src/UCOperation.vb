''' <summary>
''' Draws the piece under player control onto the pic surface, using the CSimuData passed to
''' InitControl. Bitmap, ChipSize and DrawSize read and write pic directly, and Draw does nothing
''' until InitControl has supplied data.
''' </summary>
Public Class UCOperation
    Private mSimuData As CSimuData

    Public Property Bitmap() As System.Drawing.Bitmap
        Get
            Return pic.Bitmap
        End Get
        Set(ByVal value As System.Drawing.Bitmap)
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

    Public ReadOnly Property SimuData() As CSimuData
        Get
            Return mSimuData
        End Get
    End Property

    Public Sub InitControl(ByVal simuData As CSimuData)
        mSimuData = simuData
    End Sub

    Public Sub Draw()

        If mSimuData Is Nothing Then
            Exit Sub
        End If

        ' The colour is assigned only when it differs, so an unchanged background is not set
        ' again.
        If Me.BackColor <> System.Drawing.SystemColors.Control Then
            Me.BackColor = SystemColors.Control
        End If

        Using g As Graphics = pic.AutoGraphics

            Dim DrawSize As Integer = pic.DrawSize
            Dim simuFieldCols As Integer = mSimuData.Field.Cols

            ' While OperationLock is set, no piece chips are drawn.
            If Not mSimuData.OperationLock Then
                Dim kumiPuyo As CKumiPuyo = mSimuData.GetOperationPuyo

                ' Values 1 to 5 draw a two-chip pair, 6 draws one chip at column 3, row 1, and any
                ' other value draws nothing.
                Select Case kumiPuyo.Puyo1
                    Case 1 To 5
                        Dim col As Integer = mSimuData.OperationCol
                        Dim row As Integer = 1
                        ' Cells become pixels by multiplying by DrawSize; for example, DrawSize 16
                        ' and col 2 give x = 32, y = 16.
                        pic.DrawChip(g, DrawSize * col, DrawSize * row, pic.GetPuyoRect(kumiPuyo.Puyo1))
                        ' The second chip sits next to the first: direction 0 puts it above, 1
                        ' right, 2 below, else left. For example, direction 5 gives 5 Mod 4 = 1,
                        ' so it is one column right. A negative direction keeps its sign under Mod
                        ' and falls to the left case.
                        Select Case mSimuData.OperationDir Mod 4
                            Case 0 : row -= 1
                            Case 1 : col += 1
                            Case 2 : row += 1
                            Case Else : col -= 1
                        End Select
                        pic.DrawChip(g, DrawSize * col, DrawSize * row, pic.GetPuyoRect(kumiPuyo.Puyo2))
                    Case 6
                        pic.DrawChip(g, DrawSize * 3, DrawSize * 1, pic.GetPuyoRect(6))
                End Select
            End If
        End Using


    End Sub
End Class
