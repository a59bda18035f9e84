' Holds three min/max count ranges plus a per-column count text, and reads and writes them as one
' named section of a key=value text file. Clear sets the defaults and is run by the constructor,
' and Copy duplicates every field. LoadFile overwrites only the keys it finds, and SaveFile
' rewrites the whole file with this section alone.
Option Strict On

Imports System.IO

Public Class COjyamaFallSettings

#Region " フィールド "
    ''' <summary>
    ''' Header line that opens the section LoadFile reads and that SaveFile writes first.
    ''' </summary>
    Private Const SECTION_NAME As String = "[おじゃま降下]"
    Private Const NAME_COUNT1_MIN As String = "設定１最小個数"
    Private Const NAME_COUNT1_MAX As String = "設定１最大個数"
    Private Const NAME_COUNT2_MIN As String = "設定２最小個数"
    Private Const NAME_COUNT2_MAX As String = "設定２最大個数"
    Private Const NAME_COUNT3_MIN As String = "設定３最小個数"
    Private Const NAME_COUNT3_MAX As String = "設定３最大個数"
    ''' <summary>
    ''' Key names are compared exactly, so a space before the = makes LoadFile skip that line.
    ''' </summary>
    Private Const NAME_COUNTS_TEXT As String = "各列の個数指定"

#End Region

#Region " プロパティ "

    Public Count1Min As Integer
    Public Count1Max As Integer
    Public Count2Min As Integer
    Public Count2Max As Integer
    Public Count3Min As Integer
    Public Count3Max As Integer
    Public CountsText As String

#End Region

#Region " 初期化 "

    Public Sub New()
        MyBase.New()
        Clear()
    End Sub

#End Region

#Region " メソッド "

    ''' <summary>
    ''' Defaults are the ranges 1 to 6, 6 to 18 and 18 to 30, and a CountsText of six zero
    ''' characters.
    ''' </summary>
    Public Sub Clear()
        With Me
            .Count1Min = 1
            .Count1Max = 6
            .Count2Min = 6
            .Count2Max = 18
            .Count3Min = 18
            .Count3Max = 30
            .CountsText = "000000"
        End With
    End Sub

    ''' <summary>
    ''' The new instance is cleared by its constructor, and then every field is overwritten.
    ''' </summary>
    Public Function Copy() As COjyamaFallSettings
        Dim fallSettings As New COjyamaFallSettings()
        With fallSettings
            .Count1Min = Me.Count1Min
            .Count1Max = Me.Count1Max
            .Count2Min = Me.Count2Min
            .Count2Max = Me.Count2Max
            .Count3Min = Me.Count3Min
            .Count3Max = Me.Count3Max
            .CountsText = Me.CountsText
        End With
        Return fallSettings
    End Function

    ''' <summary>
    ''' Fields are not cleared first, so keys missing from the file keep their current values. Any
    ''' line starting with [ after leading blanks ends the current section. Only a line exactly
    ''' equal to SECTION_NAME, with no trailing blanks, turns reading on. Unknown keys and lines
    ''' without = are ignored.
    ''' </summary>
    Public Sub LoadFile(ByVal filePath As String)
        Dim flag As Boolean = False
        Dim str As String
        str = CFileText.OpenTextFile(filePath)

        Dim line As String, items() As String
        Dim name As String, value As String

        Using sr As New StringReader(str)
            Do While (sr.Peek() >= 0)
                line = sr.ReadLine().TrimStart()
                If (line.Length > 0 AndAlso line.Substring(0, 1) = "[") Then
                    If (line = SECTION_NAME) Then
                        flag = True
                    Else
                        flag = False
                    End If
                ElseIf (flag) Then
                    ' Splits only at the first =, so a value may itself contain = characters.
                    items = Split(line, "=", 2)
                    If (items.Length >= 2) Then
                        value = items(1)
                        name = items(0)

                        If (name = NAME_COUNT1_MIN) Then
                            Me.Count1Min = GetInt(value)
                        ElseIf (name = NAME_COUNT1_MAX) Then
                            Me.Count1Max = GetInt(value)
                        ElseIf (name = NAME_COUNT2_MIN) Then
                            Me.Count2Min = GetInt(value)
                        ElseIf (name = NAME_COUNT2_MAX) Then
                            Me.Count2Max = GetInt(value)
                        ElseIf (name = NAME_COUNT3_MIN) Then
                            Me.Count3Min = GetInt(value)
                        ElseIf (name = NAME_COUNT3_MAX) Then
                            Me.Count3Max = GetInt(value)
                        ElseIf (name = NAME_COUNTS_TEXT) Then
                            Me.CountsText = value
                        End If
                    End If
                End If
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Returns 0 for text that is not a whole integer; e.g. "12.5" and "" both give 0.
    ''' </summary>
    Private Function GetInt(ByVal s As String) As Integer
        Dim value As Integer
        If (Integer.TryParse(s, value)) Then Return value
        Return 0
    End Function

    ''' <summary>
    ''' Overwrites the file in UTF-8 with this section only, so any other content in it is lost; the
    ''' key=value lines are those LoadFile reads back.
    ''' </summary>
    Public Sub SaveFile(ByVal filePath As String)
        Const FMT As String = "{0}={1}"

        Using sw As New StreamWriter(filePath, False, System.Text.Encoding.UTF8)
            sw.WriteLine(SECTION_NAME)
            sw.WriteLine(String.Format(FMT, NAME_COUNT1_MIN, Me.Count1Min))
            sw.WriteLine(String.Format(FMT, NAME_COUNT1_MAX, Me.Count1Max))
            sw.WriteLine(String.Format(FMT, NAME_COUNT2_MIN, Me.Count2Min))
            sw.WriteLine(String.Format(FMT, NAME_COUNT2_MAX, Me.Count2Max))
            sw.WriteLine(String.Format(FMT, NAME_COUNT3_MIN, Me.Count3Min))
            sw.WriteLine(String.Format(FMT, NAME_COUNT3_MAX, Me.Count3Max))
            sw.WriteLine(String.Format(FMT, NAME_COUNTS_TEXT, Me.CountsText))
        End Using
    End Sub

#End Region

End Class
