' Reads and writes a fixed binary layout in which bytes 0 to 41 hold the starting field as 14 rows
' of three bytes, each byte packing two neighbouring cells into its high and low nibble, and bytes
' from 42 onward hold the order as two-byte pairs. OpenFile fills a CSimuData, decoding the field
' and then the order, and picks a mode from how far the colour entries are placed. SaveFile
' encodes copies of the field and order back into the same layout. The two private mapping
' functions are inverses for values 0 to 5, so a save followed by an open returns those cell
' values unchanged.
Option Explicit On
Option Infer Off
Option Strict On
'*************************************************************************************************
'           Class   :  CFileDpf
'               ぷよシミュレーター用のファイルをオープン／保存するクラス
'*************************************************************************************************
Public Class CFileDpf

  ''' <summary>
  ''' Passes Nothing to the overload below, so the result is always a fresh CSimuData.
  ''' </summary>
  Public Overloads Shared Function OpenFile(ByVal filePath As String) As PuyoSet.CSimuData
    Return CFileDpf.OpenFile(filePath, Nothing)
  End Function

  ''' <summary>
  ''' A given object is cleared and reused, so the caller gets back the same reference it passed,
  ''' even when the file is missing.
  ''' </summary>
  Public Overloads Shared Function OpenFile(ByVal filePath As String, ByVal simuData As PuyoSet.CSimuData) As PuyoSet.CSimuData
    If (simuData IsNot Nothing) Then
      simuData.Clear()
    Else
      simuData = New PuyoSet.CSimuData()
    End If

    ' A missing path is not an error: the cleared or new object comes back with no order and no
    ' mode change.
    If My.Computer.FileSystem.FileExists(filePath) = False Then Return simuData

    ' Any exception in this block is swallowed, so the caller receives whatever field and order
    ' were filled in before the failure.
    Try
      Dim dpfData As Byte() = My.Computer.FileSystem.ReadAllBytes(filePath)
      Dim colorNo As Byte

      ' A file shorter than 42 bytes skips the field, and the order loop below then has no bytes
      ' to read.
      If dpfData.Length >= 42 Then
        '色データセット
        Dim tempValues(1) As Integer

        For row As Integer = 0 To 13
          For col As Integer = 0 To 3 - 1
            Dim c As Integer = col * 2
            ' The byte index is row * 3 + col, so row 2, col 1 reads byte 7. A value of &H23
            ' splits into 2 and 3, which land in columns 3 and 4 as cell values 3 and 4 after
            ' mapping.
            colorNo = dpfData(row * 3 + col)
            '色分離
            tempValues(0) = colorNo \ &H10
            tempValues(1) = colorNo Mod &H10
            '色割り当て 各色復元
            For x As Integer = 0 To 1
              simuData.StartField(1 + c + x, row) = GetPuyoDataFromDPFColorNo(tempValues(x))
            Next
          Next
        Next
      End If

      '配ぷよ情報セット
      simuData.Order.Clear()

      ' The order is read as pairs: this line takes the first byte of a pair, the i += 1 inside
      ' each branch consumes the second, and the loop's own step then lands on the next pair. A
      ' zero first byte ends the order.
      For i As Integer = 42 To dpfData.Length - 1
        colorNo = dpfData(i)
        If (colorNo = 0) Then Exit For

        Dim orderData As New PuyoSet.COrderData()
        '色分離
        Dim puyoValue1 As Integer = colorNo \ &H10
        Dim puyoValue2 As Integer = colorNo Mod &H10

        ' Both nibbles must be in 1 to 5 to count as a colour pair. Anything else, such as &H63 or
        ' &H10, becomes an entry with Puyo1 = 6.
        If 1 <= puyoValue1 AndAlso puyoValue1 <= 5 AndAlso 1 <= puyoValue2 AndAlso puyoValue2 <= 5 Then
          '色データ
          orderData.Puyo1 = GetPuyoDataFromDPFColorNo(puyoValue1)
          orderData.Puyo2 = GetPuyoDataFromDPFColorNo(puyoValue2)

          i += 1
          ' If the file ends after the first byte, the entry keeps Col and Direction as COrderData
          ' initialised them.
          If i < dpfData.Length Then
            'カウントデータのセット
            Dim orderCol As Byte = dpfData(i)

            ' A high nibble of 1 to 6 gives the column, with the direction taken from the low two
            ' bits, so &H32 gives Col 3, Direction 2. A high nibble of 7 maps the low nibble 1, 2
            ' and 4 to directions 1, 2 and 3. Any other high nibble leaves Col and Direction
            ' untouched.
            Select Case orderCol \ &H10
              Case 1, 2, 3, 4, 5, 6
                orderData.Col = CInt(orderCol \ &H10)
                orderData.Direction = CInt(orderCol Mod 4)
              Case 7
                orderData.Col = 7
                Select Case orderCol Mod &H10
                  Case 1
                    orderData.Direction = 1
                  Case 2
                    orderData.Direction = 2
                  Case 4
                    orderData.Direction = 3
                  Case Else
                    orderData.Direction = 0
                End Select
            End Select
          End If
        Else
          '捨てゲーム余り数
          orderData.Puyo1 = 6
          ' BaseCount comes from the low nibble and AddValue from the next byte, so &H63 followed
          ' by &H10 yields BaseCount 3 and AddValue 16.
          orderData.BaseCount = CInt(colorNo Mod &H10)

          i += 1
          If i < dpfData.Length Then
            '値データのセット
            Dim orderValue As Byte = dpfData(i)
            orderData.AddValue = CInt(orderValue)
          End If

          ' Counts of 5 or more are clamped to 4, and AddValue is forced to &H3F whatever the
          ' second byte held.
          If orderData.BaseCount >= 5 Then
            '捨てゲームエラー対応
            orderData.BaseCount = 4
            orderData.AddValue = &H3F
          End If
        End If

        simuData.Order.Add(orderData)
      Next

      With simuData
        '順序調整
        .Order.CountFix()

        'モードセット
        If .Order.Count >= 1 Then
          '配列が存在する場合、全て設置済みならビューモードに移行
          .Mode = PuyoSet.CSimuData.EMode.View
          ' The mode stays View only if every colour entry (Puyo1 1 to 5) has a Col of 1 to 6 or a
          ' non-zero EndFlag. The first entry that fails this switches the mode to Simu.
          For Each oo As PuyoSet.COrderData In .Order
            If oo.Puyo1 >= 1 AndAlso oo.Puyo1 <= 5 Then
              If oo.Col < 1 OrElse 6 < oo.Col Then
                If oo.EndFlag = 0 Then
                  .Mode = PuyoSet.CSimuData.EMode.Simu
                  Exit For
                End If
              End If
            End If
          Next
        Else
          '配列が存在しない場合、エディットモードへ移行
          .Mode = PuyoSet.CSimuData.EMode.Edit
        End If

        '先頭リセット
        .MoveFirst()
      End With
    Catch ex As Exception
      '例外不考慮
    End Try

    Return simuData
  End Function

  ''' <summary>
  ''' Works on copies so that RemoveBlankData does not change the caller's order. Errors pass to
  ''' the caller, which reports a failed save.
  ''' </summary>
  Public Shared Sub SaveFile(ByVal filePath As String, ByVal simuData As PuyoSet.CSimuData)
    Try
      Dim wData As PuyoSet.CField = simuData.StartField.Copy()
      Dim wOrder As PuyoSet.COrder = simuData.Order.Copy()
      '保存用に余りデータをカット
      wOrder.RemoveBlankData()

      ' An upper bound of 41 + 2n gives 42 + 2n bytes: the field block plus two bytes per
      ' remaining order entry, so three entries make 48 bytes.
      Dim dpfData As Byte() = New Byte(41 + wOrder.Count * 2) {}

      Dim colorNo1 As Integer
      Dim colorNo2 As Integer
      Dim dataNo As Integer
      Dim cNo As Integer

      '色データのセットRow_0が隠しなので
      For row As Integer = 1 To 13
        For col As Integer = 0 To 3 - 1
          ' Row 0 is never written, so bytes 0 to 2 stay zero and read back as cell value 0. Cells
          ' cNo and cNo + 1 go to the high and low nibble, matching the reader's column order.
          dataNo = row * 3 + col
          cNo = col * 2 + 1

          '色データ分離
          colorNo1 = GetDPFColorNoFromPuyoData(wData(cNo, row))
          colorNo2 = GetDPFColorNoFromPuyoData(wData(cNo + 1, row))

          '色データセット
          dpfData(dataNo) = CByte(colorNo1 * &H10 + colorNo2)
        Next
      Next

      'カウントデータのセット
      For i As Integer = 0 To wOrder.Count - 1
        dataNo = 42 + i * 2
        With wOrder(i)
          Select Case .Puyo1
            Case 1 To 5
              colorNo1 = GetDPFColorNoFromPuyoData(.Puyo1)
              colorNo2 = GetDPFColorNoFromPuyoData(.Puyo2)
              ' Mod &H100 keeps a non-negative value inside CByte's range, which would otherwise
              ' throw OverflowException.
              dpfData(dataNo) = CByte((colorNo1 * &H10 + colorNo2) Mod &H100)

              Select Case .Col
                Case 1 To 6
                  ' Col 3 with Direction 2 is stored as &H32, which the reader splits back with \
                  ' &H10 and Mod 4.
                  dpfData(dataNo + 1) = CByte((.Col * &H10 + .Direction) Mod &H100)
                Case 7
                  '回転方向無指定(DPFでは回転方向に関係なく左回転)
                  ' The reader maps the stored 1, 2 and 4 back to the flags 1, 2 and 3.
                  dpfData(dataNo + 1) = CByte((.Col * &H10 + If(.Direction = 3, 4, .Direction)) Mod &H100)
                ' A Col outside 1 to 7 writes 0, whose high nibble the reader ignores.
                Case Else
                  '未指定
                  dpfData(dataNo + 1) = 0
              End Select
            Case 6
              ' This mirrors the read side: the ojama colour (6) and BaseCount go in the nibbles
              ' and AddValue goes in the second byte.
              dpfData(dataNo) = CByte((GetDPFColorNoFromPuyoData(.Puyo1) * &H10 + .BaseCount) Mod &H100)
              ' An AddValue above 255 keeps only its low byte, so 300 is stored as 44.
              dpfData(dataNo + 1) = CByte(.AddValue Mod &H100)
            ' Both bytes are written as zero, and the reader stops at a zero first byte.
            Case Else
              '未指定
              dpfData(dataNo) = 0
              dpfData(dataNo + 1) = 0
          End Select
        End With
      Next

      ' False overwrites any existing file instead of appending to it.
      My.Computer.FileSystem.WriteAllBytes(filePath, dpfData, False)
    Catch ex As Exception
      ' 保存できなかったことは呼び出し元に伝える
      Throw
    End Try
  End Sub


  ''' <summary>
  ''' Nibble values 6 and 7 both become 6, and anything outside 1 to 7 becomes 0, so unknown nibbles
  ''' never raise an error.
  ''' </summary>
  Private Shared Function GetPuyoDataFromDPFColorNo(ByVal dpfColorNo As Integer) As Integer
    Select Case dpfColorNo
      Case 1
        Return 1
      Case 2
        Return 3
      Case 3
        Return 4
      Case 4
        Return 2
      Case 5
        Return 5
      Case 6, 7
        Return 6
      Case Else
        Return 0
    End Select
  End Function
  ''' <summary>
  ''' Any input other than 0 to 5, negatives included, is written as 6, which reads back as 6.
  ''' </summary>
  Private Shared Function GetDPFColorNoFromPuyoData(ByVal colorNo As Integer) As Integer
    Select Case colorNo
      Case 0
        Return 0
      Case 1
        Return 1
      Case 2
        Return 4
      Case 3
        Return 2
      Case 4
        Return 3
      Case 5
        Return 5
      Case Else
        Return 6
    End Select
  End Function

End Class
