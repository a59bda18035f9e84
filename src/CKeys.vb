Imports System.Collections.Generic
Imports System.Windows.Forms

''' <summary>
''' 1つの動作に割り当てたキーの一覧
''' </summary>
Public Class CKeys
    Inherits List(Of Keys)

    ''' <summary>
    ''' 実行環境で名前の変わるキーの表示名
    ''' </summary>
    Private Shared ReadOnly KEY_NAMES() As Keys = {Keys.Enter, Keys.PageUp, Keys.PageDown, Keys.CapsLock}
    ''' <summary>
    ''' Enter, PageUp, PageDown and CapsLock share their values with Return, Prior, Next and
    ''' Capital, so ToString could give either name; these fixed texts, kept index for index with
    ''' KEY_NAMES, make the output stable.
    ''' </summary>
    Private Shared ReadOnly KEY_TEXTS() As String = {"Enter", "PageUp", "PageDown", "CapsLock"}

    ''' <summary>
    ''' キーを追加
    ''' </summary>
    Public Sub AddKeyCode(ByVal keyCode As Keys)
        Me.Add(keyCode)
    End Sub

    ''' <summary>
    ''' キーが割り当てられているか（修飾キーも含めて比較）
    ''' </summary>
    Public Function keyCodeExists(ByVal keyData As Keys) As Boolean
        Return Me.Contains(keyData)
    End Function

    ''' <summary>
    ''' キー名を半角スペース区切りで並べたテキスト（例："Ctrl+T F1"）
    ''' </summary>
    Public Property Text() As String
        Get
            Dim names As New List(Of String)
            For Each key As Keys In Me
                names.Add(KeyToText(key))
            Next
            Return String.Join(" ", names.ToArray)
        End Get
        Set(ByVal value As String)
            Me.Clear()
            ' Runs of spaces give no empty words, and rejected words are dropped instead of being
            ' stored as None.
            For Each word As String In value.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim key As Keys = TextToKey(word)
                If key <> Keys.None Then Me.Add(key)
            Next
        End Set
    End Property

    Private Shared Function KeyToText(ByVal key As Keys) As String
        Dim s As String = ""
        ' Modifiers are written in the fixed order Ctrl, Shift, Alt; for example Control Or Shift
        ' Or T gives "Ctrl+Shift+T".
        If (key And Keys.Control) = Keys.Control Then s &= "Ctrl+"
        If (key And Keys.Shift) = Keys.Shift Then s &= "Shift+"
        If (key And Keys.Alt) = Keys.Alt Then s &= "Alt+"
        ' Masking off the modifier bits makes ToString name only the key, never a comma-joined
        ' flag list such as "T, Control".
        Dim code As Keys = key And Keys.KeyCode
        Dim i As Integer = Array.IndexOf(KEY_NAMES, code)
        If i >= 0 Then Return s & KEY_TEXTS(i)
        Return s & code.ToString
    End Function

    ''' <summary>
    ''' 読めない単語は Keys.None
    ''' </summary>
    Private Shared Function TextToKey(ByVal word As String) As Keys
        Dim parts() As String = word.Split("+"c)
        Dim key As Keys = Keys.None
        ' Every part before the last must be a modifier, and any other word rejects the whole
        ' entry; a word without "+" skips this loop.
        For i As Integer = 0 To parts.Length - 2
            Select Case parts(i).ToLower
                Case "ctrl", "control" : key = key Or Keys.Control
                Case "shift" : key = key Or Keys.Shift
                Case "alt" : key = key Or Keys.Alt
                Case Else : Return Keys.None
            End Select
        Next
        Dim code As Keys
        Dim name As String = parts(parts.Length - 1)
        ' Numbers are refused because Enum.TryParse accepts them (for example "65" would give A),
        ' and a trailing "+" leaves an empty name.
        If name.Length = 0 OrElse IsNumeric(name) OrElse Not [Enum].TryParse(name, True, code) Then Return Keys.None
        code = code And Keys.KeyCode
        ' A name such as "Control" parses to a modifier bit only, which masks to None and is
        ' rejected.
        If code = Keys.None Then Return Keys.None
        Return key Or code
    End Function

End Class
