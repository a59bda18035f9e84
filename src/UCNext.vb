''' <summary>
''' Draws upcoming pieces from a CSimuData as a vertical column of chip pairs, leaving bitmap, chip
''' size and drawing to the pic control. InitControl must supply the data before Draw paints
''' anything. The optional linked UCOperation decides the flag that Draw passes to the data source
''' with each slot index.
''' </summary>
Public Class UCNext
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

    Private mUCOperation As UCOperation
    Public Property UCOperation() As UCOperation
        Get
            Return mUCOperation
        End Get
        Set(ByVal value As UCOperation)
            mUCOperation = value
        End Set
    End Property

    ''' <summary>
    ''' Pixel offset added above the whole column of slots.
    ''' </summary>
    Private mMarginTop As Integer = 3
    Public Property MarginTop() As Integer
        Get
            Return mMarginTop
        End Get
        Set(ByVal value As Integer)
            mMarginTop = value
        End Set
    End Property
    ''' <summary>
    ''' Number of upcoming pieces drawn, counted from slot 1.
    ''' </summary>
    Private mNextCount As Integer = 2
    Public Property NextCount() As Integer
        Get
            Return mNextCount
        End Get
        Set(ByVal value As Integer)
            mNextCount = value
        End Set
    End Property

    Private mSimuData As CSimuData
    Public ReadOnly Property SimuData() As CSimuData
        Get
            Return mSimuData
        End Get
    End Property

    Public Sub InitControl(ByVal simuData As CSimuData)
        mSimuData = simuData

    End Sub

    Public Sub Draw()
        If mSimuData Is Nothing Then Return

        ' True only when an operation control is linked and visible; GetNextPuyo receives this
        ' flag with each slot index.
        Dim puyoOperating As Boolean = If(mUCOperation Is Nothing OrElse Not mUCOperation.Visible, False, True)

        If Me.BackColor <> SystemColors.Control Then Me.BackColor = SystemColors.Control

        Using g As Graphics = pic.AutoGraphics()
            Dim size As Integer = pic.DrawSize
            If mSimuData IsNot Nothing Then
                With mSimuData
                    Dim kumi As CKumiPuyo
                    Dim puyoTop As Integer
                    Dim feverTop As Integer
                    ' Slot i's Puyo1 sits at MarginTop + DrawSize*3*i and Puyo2 one cell above it;
                    ' with margin 3 and size 16, slot 1 uses 35 and 51 and slot 2 uses 83 and 99,
                    ' leaving a one-cell gap between pairs.
                    For i As Integer = 1 To mNextCount
                        kumi = .GetNextPuyo(i, puyoOperating)
                        puyoTop = mMarginTop + size * (i * 3)
                        feverTop = puyoTop - size

                        ' Both chips of a slot are drawn at x 0, one above the other.
                        pic.DrawChip(g, 0, puyoTop, pic.GetPuyoRect(kumi.Puyo1))
                        pic.DrawChip(g, 0, feverTop, pic.GetPuyoRect(kumi.Puyo2))

                    Next
                End With
            End If
        End Using

    End Sub

End Class
