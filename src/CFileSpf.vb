' Writes a simulation as UTF-8 text and reads it back. The first line ends with a dotted version
' as its last space-separated token. The parameter line holds a mode letter, the separator and a
' query string handled by CUrlPuyoSimuNet. Each remaining line is one metadata entry. OpenFile
' clears or creates a CSimuData, reads the text through CFileText, decodes the parameters, sets
' the mode and collects the metadata, while SaveFile writes the same parts in the same order.
Option Explicit On
Option Infer Off
Option Strict On
Imports System.IO
Imports System.Text
'*************************************************************************************************
'           Class   :  CFileSpf
'               「puyosimu.net」→「puyo puyo」シミュレーター用のファイルをオープン／保存するクラス
'*************************************************************************************************
Public Class CFileSpf
  ''' <summary>
  ''' This separates the mode letter from the query string; a parameter line without it is read in
  ''' the single-field form.
  ''' </summary>
  Private Const DATA_SEPARATOR As String = "?"

  Public Overloads Shared Function OpenFile(ByVal filePath As String) As PuyoSet.CSimuData
    Return CFileSpf.OpenFile(filePath, Nothing)
  End Function

  ''' <summary>
  ''' As in CFileDpf.OpenFile, a given object is cleared and returned even when the file is missing.
  ''' </summary>
  Public Overloads Shared Function OpenFile(ByVal filePath As String, ByVal simuData As PuyoSet.CSimuData) As PuyoSet.CSimuData
    If simuData IsNot Nothing Then
      simuData.Clear()
    Else
      simuData = New PuyoSet.CSimuData()
    End If

    If My.Computer.FileSystem.FileExists(filePath) = False Then Return simuData

    Dim sr As String = CFileText.OpenTextFile(filePath)
    Using stReader As New StringReader(sr)
      Dim stLine As String = ""
      Dim versionMajor As Integer = My.Application.Info.Version.Major
      Dim versionMinor As Integer = My.Application.Info.Version.Minor
      Dim versionBuild As Integer = My.Application.Info.Version.Revision

      If stReader.Peek() >= 0 Then
        '１行目（バージョン情報）の読み込み
        stLine = stReader.ReadLine().TrimStart()
      End If
      ' Only a first line containing a space is taken as the version line, and the next line is
      ' then read as the parameters. Otherwise the first line itself is parsed as the parameter
      ' line.
      If stLine.Length > 0 AndAlso stLine.IndexOf(" ") >= 0 Then
        '半角スペース区切りの場合、最後の項目を取得
        Dim ss As String() = stLine.Split(" "c)
        Dim vs As String = ss(ss.Length - 1)

        '半角ピリオド区切りの場合、中間のバージョンのみを抽出（比較用）
        ss = vs.Split("."c)

        Select Case ss.Length
          Case Is >= 3
            versionMajor = CInt(Val(ss(0)))
            versionMinor = CInt(Val(ss(1)))
            versionBuild = CInt(Val(ss(2)))
          Case 2
            versionMajor = CInt(Val(ss(0)))
            versionMinor = CInt(Val(ss(1)))
            versionBuild = 0
          Case 1
            versionMajor = CInt(Val(ss(0)))
            versionMinor = 0
            versionBuild = 0
        End Select

        If stReader.Peek() >= 0 Then
          '２行目（パラメータ情報）の読み込み
          stLine = stReader.ReadLine().TrimStart()
        End If
      End If

      If stLine.Length > 0 Then
        Dim ss As String()
        ' This is a binary, case-sensitive split. With more than one separator only the first two
        ' fields are used, so "S?abc?x" keeps "S" and "abc".
        ss = Split(stLine, DATA_SEPARATOR, , CompareMethod.Binary)
        Select Case ss.Length

          Case Is >= 2
            'version0.10.0.5 以降推奨形式
            CUrlPuyoSimuNet.DecodeQueryString(ss(1), simuData)

            With simuData
              ' UCase makes the letter case-insensitive; an empty or unknown letter selects Edit.
              Select Case UCase(ss(0))
                Case "S"
                  .Mode = PuyoSet.CSimuData.EMode.Simu
                Case "V"
                  .Mode = PuyoSet.CSimuData.EMode.View
                Case "N"
                  .Mode = PuyoSet.CSimuData.EMode.Nazo
                Case Else
                  .Mode = PuyoSet.CSimuData.EMode.Edit
              End Select
            End With

          ' Without a mode letter the mode is inferred as in CFileDpf.OpenFile: View when every
          ' colour entry is placed or ended, Simu otherwise, and Edit when there is no order.
          Case 1
            'version0.10.0.5 以前の形式
            Dim orderData As PuyoSet.COrderData

            CUrlPuyoSimuNet.DecodeQueryString(ss(0), simuData)

            With simuData
              '全て設置済み対応
              If .Order.Count >= 1 Then
                .Mode = PuyoSet.CSimuData.EMode.View
                '全て設置済み対応
                For Each orderData In .Order
                  If orderData.Puyo1 >= 1 AndAlso orderData.Puyo1 <= 5 Then
                    If orderData.Col < 1 OrElse 6 < orderData.Col Then
                      If orderData.EndFlag = 0 Then
                        .Mode = PuyoSet.CSimuData.EMode.Simu
                        Exit For
                      End If
                    End If
                  End If
                Next
              Else
                .Mode = PuyoSet.CSimuData.EMode.Edit
              End If
            End With

        End Select

      End If

      ' Every remaining line is a metadata candidate; lines whose parsed Name or Value is empty
      ' are dropped.
      While stReader.Peek() >= 0
        '３行目（メタデータ情報）の読み込み
        '４行目以降（コメント情報）の読み込み
        Dim metaData As PuyoSet.CMeta = PuyoSet.CMeta.CreateMeta(stReader.ReadLine().TrimStart())
        If metaData.Name.Length > 0 AndAlso metaData.Value.Length > 0 Then simuData.MetaList.Add(metaData)
      End While

    End Using

    Return simuData
  End Function

  Public Shared Sub SaveFile(ByVal filePath As String, ByVal simuData As PuyoSet.CSimuData)
    ' False overwrites an existing file.
    Using swriter As New StreamWriter(filePath, False, Encoding.UTF8)
      ' The version is the last space-separated token, which OpenFile's first-line parsing picks
      ' out even if the product name contains spaces.
      swriter.WriteLine(String.Format("{0} Ver {1}", App.ProductName, App.Version))
      Dim modeString As String
      Select Case simuData.Mode
        Case PuyoSet.CSimuData.EMode.Simu
          modeString = "S"
        Case PuyoSet.CSimuData.EMode.View
          modeString = "V"
        Case PuyoSet.CSimuData.EMode.Nazo
          modeString = "N"
        Case Else
          modeString = "E"
      End Select
      ' This always writes the two-field form, so files saved here are read by OpenFile's
      ' mode-letter branch.
      swriter.WriteLine(String.Format("{1}{0}{2}", DATA_SEPARATOR, modeString, CUrlPuyoSimuNet.EncodeQueryString(simuData, 999)))
      For Each metaData As PuyoSet.CMeta In simuData.MetaList
        ' This is the same filter as the reader's, so empty entries are never written.
        If metaData.Name.Length > 0 AndAlso metaData.Value.Length > 0 Then swriter.WriteLine(metaData.ToString())
      Next
    End Using
  End Sub


End Class
