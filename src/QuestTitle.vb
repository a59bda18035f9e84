' Two Label controls that show a quest's progress and its title, each reading the CQuest held by
' the CSimuData passed to InitControl. Draw does nothing until InitControl has supplied a value,
' and it must be called again to refresh the text.
Imports System.Drawing.Drawing2D

Public Class LBLQuestInfo
    Inherits Label

    Private mOwnFont As Font

    ''' <summary>
    ''' The new font is assigned before the old one is disposed, so the label never holds a disposed
    ''' font; the inherited font is never disposed because mOwnFont starts as Nothing.
    ''' </summary>
    Private Sub SetFontStyle(ByVal style As FontStyle)
        Dim oldFont As Font = mOwnFont
        mOwnFont = New Font(Me.Font, style)
        Me.Font = mOwnFont
        If oldFont IsNot Nothing Then oldFont.Dispose()
    End Sub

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
        Dim quest As CQuest = mSimuData.Quest

        ' A finished quest shows in bold red, a loss or error in bold blue, and anything else in
        ' regular black.
        If quest.CompleteFlag = True Then
            SetFontStyle(FontStyle.Bold)
            Me.ForeColor = Color.Red
        ElseIf quest.LoseFlag = True Then
            SetFontStyle(FontStyle.Bold)
            Me.ForeColor = Color.Blue
        ElseIf quest.ErrorFlag = True Then
            SetFontStyle(FontStyle.Bold)
            Me.ForeColor = Color.Blue
        Else
            SetFontStyle(FontStyle.Regular)
            Me.ForeColor = Color.Black
        End If

        Me.Text = quest.GetQuestInfo
    End Sub
End Class

Public Class LBLQuestTitle
    Inherits Label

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
        Dim quest As CQuest = mSimuData.Quest

        Me.Text = String.Format("【{0}】", quest.GetQuestTitle())
    End Sub
End Class
