' 代用品: VB6 互換の DirListBox (Microsoft.VisualBasic.Compatibility.VB6) の代わりに、
' frmSelectFolder が使う分だけを ListBox で作ったもの。
Imports System.Collections.Generic
Imports System.IO
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' フォルダツリー（ルートから現在のフォルダまでと、その下のフォルダ）を表示するリスト
    ''' ダブルクリックしたフォルダが Path になる
    ''' </summary>
    Public Class DirListBox
        Inherits ListBox

        Private mPath As String = ""
        Private mFolders As New List(Of String)

        Public Property Path() As String
            Get
                Return mPath
            End Get
            Set(ByVal value As String)
                ' Unlike the VB6 DirListBox, which raises a Change event when Path changes,
                ' setting Path here only rebuilds the list.
                mPath = IO.Path.GetFullPath(value)
                ShowFolders()
            End Set
        End Property

        Private Sub ShowFolders()
            mFolders.Clear()
            Dim parents As New List(Of String)
            Dim dir As DirectoryInfo = New DirectoryInfo(mPath)
            Do While dir IsNot Nothing
                parents.Insert(0, dir.FullName)
                dir = dir.Parent
            Loop
            mFolders.AddRange(parents)
            Dim subs() As String = Directory.GetDirectories(mPath)
            Array.Sort(subs, StringComparer.OrdinalIgnoreCase)
            mFolders.AddRange(subs)

            BeginUpdate()
            Items.Clear()
            For i As Integer = 0 To mFolders.Count - 1
                Dim depth As Integer = Math.Min(i, parents.Count)
                Dim name As String = IO.Path.GetFileName(mFolders(i).TrimEnd(IO.Path.DirectorySeparatorChar))
                If name.Length = 0 Then name = mFolders(i)
                Items.Add(New String(" "c, depth * 2) & name)
            Next
            EndUpdate()
            SelectedIndex = parents.Count - 1
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            If SelectedIndex >= 0 Then Path = mFolders(SelectedIndex)
            MyBase.OnDoubleClick(e)
        End Sub

    End Class

End Namespace
