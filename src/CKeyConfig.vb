Imports System.IO
Imports System.Text
Imports System.Windows.Forms

''' <summary>
''' Holds one CKeys per action for each screen. Each group is saved as one "name=value" line under a
''' single section header, and the value joins the group's bindings with commas in a fixed order.
''' </summary>
Public Class CKeyConfig

    ''' <summary>
    ''' EditPlay, SimuPlay, ViewPlay and NazoPlay share the CKeyConfigPlay type but are separate
    ''' instances, so each screen's navigation keys are set and saved apart.
    ''' </summary>
    Public ModeChange As New CKeyConfigModeChange
    ''' <summary>
    ''' Every group is created together with the configuration, so LoadFile and SaveFile can read
    ''' and assign each group's Text without a null check. The order of these declarations plays no
    ''' part in the file. The saved line order follows SaveFile alone.
    ''' </summary>
    Public EditPlay As New CKeyConfigPlay
    Public EditAction As New CKeyConfigEditAction
    Public EditSelect As New CKeyConfigEditSelect
    Public EditField As New CKeyConfigEditField
    Public EditOrder As New CKeyConfigEditOrder
    Public SimuPlay As New CKeyConfigPlay
    Public SimuAction As New CKeyConfigSimuAction
    Public ViewPlay As New CKeyConfigPlay
    Public ViewAction As New CKeyConfigViewAction
    Public NazoPlay As New CKeyConfigPlay
    Public NazoAction As New CKeyConfigNazoAction

#Region "  -- セクション名・キー名定数 --  "

    ''' <summary>
    ''' The brackets are part of the value, and LoadFile compares it to the whole trimmed line.
    ''' Changing it makes existing files load nothing.
    ''' </summary>
    Private Const SECTION_NAME As String = "[キー設定]"

    ''' <summary>
    ''' These names are the keys written to and matched in the file. Renaming one makes its saved
    ''' line unreadable, and that group keeps whatever the instance held.
    ''' </summary>
    Private Const NAME_MODE_CHANGE As String = "モード変更"
    ''' <summary>
    ''' Each name must not contain "=" and must not begin with "[" once leading spaces are removed.
    ''' LoadFile cuts the name at the first "=" and treats any line starting with "[" as a section
    ''' header, so such a name could never reach its Case.
    ''' </summary>
    Private Const NAME_EDIT_PLAY As String = "エディタ再生"
    Private Const NAME_EDIT_ACTION As String = "エディタ処理"
    Private Const NAME_EDIT_SELECT As String = "エディタ選択"
    Private Const NAME_EDIT_FIELD As String = "エディタぷよ図"
    ''' <summary>
    ''' The names must also stay distinct. Select Case in LoadFile takes the first matching Case, so
    ''' two equal names would both load into the earlier group, and the later group would never be
    ''' read.
    ''' </summary>
    Private Const NAME_EDIT_ORDER As String = "エディタぷよ譜"
    Private Const NAME_SIMU_PLAY As String = "シミュレータ再生"
    Private Const NAME_SIMU_ACTION As String = "シミュレータ処理"
    Private Const NAME_VIEW_PLAY As String = "ビューワ再生"
    Private Const NAME_VIEW_ACTION As String = "ビューワ処理"
    Private Const NAME_NAZO_PLAY As String = "なぞぷよ再生"
    Private Const NAME_NAZO_ACTION As String = "なぞぷよ処理"

#End Region

#Region "  -- 共通 --  "

    'デフォルトキー設定
    Public Shared Function DefaultKeyConfig() As CKeyConfig
        ' Builds a new instance on every call, so changing the result does not touch other copies.
        ' Members not named below get no key from this method. No check for overlapping keys is
        ' made within a group or between groups, e.g. EditOrder gives Keys.R to both PuyoR and
        ' DirR.
        Dim conf As New CKeyConfig
        With conf
            ' Each mode gets a single function key, F1 to F4, and no other group in this method
            ' binds any of F1 to F4.
            With .ModeChange
                .ModeEdit.AddKeyCode(Keys.F1)
                .ModeSimu.AddKeyCode(Keys.F2)
                .ModeView.AddKeyCode(Keys.F3)
                .ModeNazo.AddKeyCode(Keys.F4)
            End With
            With .EditPlay
                ' Home, PageUp, PageDown and End are the only EditPlay keys. The digits 7, 8 and 9
                ' that the other three Play groups receive are not added here, and EditSelect and
                ' EditField bind those digits to colours.
                .MoveFirst.AddKeyCode(Keys.Home)
                .MovePrevious.AddKeyCode(Keys.PageUp)
                .MoveNext.AddKeyCode(Keys.PageDown)
                .MoveLast.AddKeyCode(Keys.End)
            End With
            With .EditAction
                ' ChangeFieldOrder is the only EditAction member given a key here. ClearField,
                ' ClearOrder, ClearOperation, ChangeOrderCount and RandomOrder stay unbound until
                ' a loaded file or a caller sets them.
                .ChangeFieldOrder.Add(Keys.Tab)
            End With
            With .EditSelect
                ' Every numpad binding is repeated on the matching top-row digit, D0 to D9, so
                ' both rows reach the same member.
                .PuyoS.AddKeyCode(Keys.NumPad0)
                .PuyoR.AddKeyCode(Keys.NumPad1)
                .PuyoG.AddKeyCode(Keys.NumPad2)
                .PuyoB.AddKeyCode(Keys.NumPad3)
                .PuyoY.AddKeyCode(Keys.NumPad4)
                .PuyoP.AddKeyCode(Keys.NumPad5)
                .PuyoO.AddKeyCode(Keys.NumPad6)
                .PuyoW.AddKeyCode(Keys.NumPad7)
                .PuyoT.AddKeyCode(Keys.NumPad8)
                .PuyoK.AddKeyCode(Keys.NumPad9)
                .PuyoS.AddKeyCode(Keys.D0)
                .PuyoR.AddKeyCode(Keys.D1)
                .PuyoG.AddKeyCode(Keys.D2)
                .PuyoB.AddKeyCode(Keys.D3)
                .PuyoY.AddKeyCode(Keys.D4)
                .PuyoP.AddKeyCode(Keys.D5)
                .PuyoO.AddKeyCode(Keys.D6)
                .PuyoW.AddKeyCode(Keys.D7)
                .PuyoT.AddKeyCode(Keys.D8)
                .PuyoK.AddKeyCode(Keys.D9)
                ' Num, Dir and End reuse the digit keys already given to the colours, so NumPad0
                ' and D0 belong to PuyoS, Num0, DirU and EndN at once.
                .Num0.AddKeyCode(Keys.NumPad0)
                .Num1.AddKeyCode(Keys.NumPad1)
                .Num2.AddKeyCode(Keys.NumPad2)
                .Num3.AddKeyCode(Keys.NumPad3)
                .Num4.AddKeyCode(Keys.NumPad4)
                .Num5.AddKeyCode(Keys.NumPad5)
                .Num6.AddKeyCode(Keys.NumPad6)
                ' Num stops at 6, so in this group the digits 7, 8 and 9 select only PuyoW, PuyoT
                ' and PuyoK.
                .Num0.AddKeyCode(Keys.D0)
                .Num1.AddKeyCode(Keys.D1)
                .Num2.AddKeyCode(Keys.D2)
                .Num3.AddKeyCode(Keys.D3)
                .Num4.AddKeyCode(Keys.D4)
                .Num5.AddKeyCode(Keys.D5)
                .Num6.AddKeyCode(Keys.D6)
                ' Directions take digits 0 to 3 clockwise from up: 0 is up, 1 right, 2 down and 3
                ' left.
                .DirU.AddKeyCode(Keys.NumPad0)
                .DirR.AddKeyCode(Keys.NumPad1)
                .DirD.AddKeyCode(Keys.NumPad2)
                .DirL.AddKeyCode(Keys.NumPad3)
                .DirU.AddKeyCode(Keys.D0)
                .DirR.AddKeyCode(Keys.D1)
                .DirD.AddKeyCode(Keys.D2)
                .DirL.AddKeyCode(Keys.D3)
                ' Endings use the same four digits 0 to 3, in the order N, W, L, E.
                .EndN.AddKeyCode(Keys.NumPad0)
                .EndW.AddKeyCode(Keys.NumPad1)
                .EndL.AddKeyCode(Keys.NumPad2)
                .EndE.AddKeyCode(Keys.NumPad3)
                .EndN.AddKeyCode(Keys.D0)
                .EndW.AddKeyCode(Keys.D1)
                .EndL.AddKeyCode(Keys.D2)
                .EndE.AddKeyCode(Keys.D3)
            End With
            With .EditField
                ' The arrow keys drive the four single-step moves. MovePageUp, MovePageDown,
                ' MoveFirst and MoveLast get no default key in EditField.
                .MoveLeft.AddKeyCode(Keys.Left)
                .MoveRight.AddKeyCode(Keys.Right)
                .MoveUp.AddKeyCode(Keys.Up)
                .MoveDown.AddKeyCode(Keys.Down)
                ' Colour digits follow the same order as in EditSelect, PuyoS on 0 through PuyoK
                ' on 9, on both the numpad and the top row.
                .PuyoS.AddKeyCode(Keys.NumPad0)
                .PuyoR.AddKeyCode(Keys.NumPad1)
                .PuyoG.AddKeyCode(Keys.NumPad2)
                .PuyoB.AddKeyCode(Keys.NumPad3)
                .PuyoY.AddKeyCode(Keys.NumPad4)
                .PuyoP.AddKeyCode(Keys.NumPad5)
                .PuyoO.AddKeyCode(Keys.NumPad6)
                .PuyoW.AddKeyCode(Keys.NumPad7)
                .PuyoT.AddKeyCode(Keys.NumPad8)
                .PuyoK.AddKeyCode(Keys.NumPad9)
                .PuyoS.AddKeyCode(Keys.D0)
                .PuyoR.AddKeyCode(Keys.D1)
                .PuyoG.AddKeyCode(Keys.D2)
                .PuyoB.AddKeyCode(Keys.D3)
                .PuyoY.AddKeyCode(Keys.D4)
                .PuyoP.AddKeyCode(Keys.D5)
                .PuyoO.AddKeyCode(Keys.D6)
                .PuyoW.AddKeyCode(Keys.D7)
                .PuyoT.AddKeyCode(Keys.D8)
                .PuyoK.AddKeyCode(Keys.D9)
                ' Letter keys are added on top of the digits. PuyoO gets J as a second letter,
                ' PuyoT gets I, and PuyoS also gets Space below, so these three colours end with
                ' four keys each while the others have three.
                .PuyoS.AddKeyCode(Keys.S)
                .PuyoR.AddKeyCode(Keys.R)
                .PuyoG.AddKeyCode(Keys.G)
                .PuyoB.AddKeyCode(Keys.B)
                .PuyoY.AddKeyCode(Keys.Y)
                .PuyoP.AddKeyCode(Keys.P)
                .PuyoO.AddKeyCode(Keys.O)
                .PuyoO.AddKeyCode(Keys.J)
                .PuyoW.AddKeyCode(Keys.W)
                .PuyoT.AddKeyCode(Keys.T)
                .PuyoT.AddKeyCode(Keys.I)
                .PuyoK.AddKeyCode(Keys.K)
                .PuyoS.AddKeyCode(Keys.Space)
                ' Enter goes to PuyoSelect alone in this group, whereas EditOrder gives Enter to
                ' four Select members.
                .PuyoSelect.AddKeyCode(Keys.Enter)
                .Insert.AddKeyCode(Keys.Insert)
                .Delete.AddKeyCode(Keys.Delete)
                .Back.AddKeyCode(Keys.Back)
            End With
            With .EditOrder
                .MoveLeft.AddKeyCode(Keys.Left)
                .MoveRight.AddKeyCode(Keys.Right)
                .MoveUp.AddKeyCode(Keys.Up)
                .MoveDown.AddKeyCode(Keys.Down)
                ' EditOrder has only seven colours, PuyoS to PuyoO, so colour digits stop at 6
                ' here. W, T and K have no members to bind.
                .PuyoS.AddKeyCode(Keys.NumPad0)
                .PuyoR.AddKeyCode(Keys.NumPad1)
                .PuyoG.AddKeyCode(Keys.NumPad2)
                .PuyoB.AddKeyCode(Keys.NumPad3)
                .PuyoY.AddKeyCode(Keys.NumPad4)
                .PuyoP.AddKeyCode(Keys.NumPad5)
                .PuyoO.AddKeyCode(Keys.NumPad6)
                .PuyoS.AddKeyCode(Keys.D0)
                .PuyoR.AddKeyCode(Keys.D1)
                .PuyoG.AddKeyCode(Keys.D2)
                .PuyoB.AddKeyCode(Keys.D3)
                .PuyoY.AddKeyCode(Keys.D4)
                .PuyoP.AddKeyCode(Keys.D5)
                .PuyoO.AddKeyCode(Keys.D6)
                ' The letters mirror EditField's for these seven colours, and J is again added to
                ' PuyoO.
                .PuyoS.AddKeyCode(Keys.S)
                .PuyoR.AddKeyCode(Keys.R)
                .PuyoG.AddKeyCode(Keys.G)
                .PuyoB.AddKeyCode(Keys.B)
                .PuyoY.AddKeyCode(Keys.Y)
                .PuyoP.AddKeyCode(Keys.P)
                .PuyoO.AddKeyCode(Keys.O)
                .PuyoO.AddKeyCode(Keys.J)
                ' Num0 to Num6 take the same digits as the seven colours above. In this group each
                ' of the digits 0 to 6 therefore reaches a colour member and a number member at
                ' once.
                .Num0.AddKeyCode(Keys.NumPad0)
                .Num1.AddKeyCode(Keys.NumPad1)
                .Num2.AddKeyCode(Keys.NumPad2)
                .Num3.AddKeyCode(Keys.NumPad3)
                .Num4.AddKeyCode(Keys.NumPad4)
                .Num5.AddKeyCode(Keys.NumPad5)
                .Num6.AddKeyCode(Keys.NumPad6)
                .Num0.AddKeyCode(Keys.D0)
                .Num1.AddKeyCode(Keys.D1)
                .Num2.AddKeyCode(Keys.D2)
                .Num3.AddKeyCode(Keys.D3)
                .Num4.AddKeyCode(Keys.D4)
                .Num5.AddKeyCode(Keys.D5)
                .Num6.AddKeyCode(Keys.D6)
                .DirU.AddKeyCode(Keys.NumPad0)
                .DirR.AddKeyCode(Keys.NumPad1)
                .DirD.AddKeyCode(Keys.NumPad2)
                .DirL.AddKeyCode(Keys.NumPad3)
                .DirU.AddKeyCode(Keys.D0)
                .DirR.AddKeyCode(Keys.D1)
                .DirD.AddKeyCode(Keys.D2)
                .DirL.AddKeyCode(Keys.D3)
                ' Keys.D here is the letter D, distinct from the digit keys D0 to D9 used above. L
                ' is bound to DirL here and again to EndL below.
                .DirU.AddKeyCode(Keys.U)
                .DirR.AddKeyCode(Keys.R)
                .DirD.AddKeyCode(Keys.D)
                .DirL.AddKeyCode(Keys.L)
                .EndN.AddKeyCode(Keys.NumPad0)
                ' The End keys here use 7, 8 and 9 for W, L and E, while EditSelect uses 1, 2 and
                ' 3.
                .EndW.AddKeyCode(Keys.NumPad7)
                .EndL.AddKeyCode(Keys.NumPad8)
                .EndE.AddKeyCode(Keys.NumPad9)
                .EndN.AddKeyCode(Keys.D0)
                .EndW.AddKeyCode(Keys.D7)
                .EndL.AddKeyCode(Keys.D8)
                .EndE.AddKeyCode(Keys.D9)
                ' Each ending also gets its initial letter. EndN then holds NumPad0, D0 and N, and
                ' Space is added to it further down.
                .EndN.AddKeyCode(Keys.N)
                .EndW.AddKeyCode(Keys.W)
                .EndL.AddKeyCode(Keys.L)
                .EndE.AddKeyCode(Keys.E)
                ' Space goes to the first member and Enter to the Select member of all four
                ' selection groups, so each of these keys sits in four groups at once.
                .PuyoS.AddKeyCode(Keys.Space)
                .Num0.AddKeyCode(Keys.Space)
                .DirU.AddKeyCode(Keys.Space)
                .EndN.AddKeyCode(Keys.Space)
                .PuyoSelect.AddKeyCode(Keys.Enter)
                .NumSelect.AddKeyCode(Keys.Enter)
                .DirSelect.AddKeyCode(Keys.Enter)
                .EndSelect.AddKeyCode(Keys.Enter)
                ' Insert, Delete and Back bind the like-named members exactly as in EditField.
                .Insert.AddKeyCode(Keys.Insert)
                .Delete.AddKeyCode(Keys.Delete)
                .Back.AddKeyCode(Keys.Back)
            End With
            ' MoveLast gets only End here. MovePrevious gets the extra keys Up, H and W, and
            ' MoveNext gets no such extra keys, unlike in ViewPlay.
            With .SimuPlay
                ' Digits 7, 8 and 9 mirror Home, PageUp and PageDown for first, previous and next.
                ' ViewPlay and NazoPlay repeat this digit layout.
                .MoveFirst.AddKeyCode(Keys.NumPad7)
                .MovePrevious.AddKeyCode(Keys.NumPad8)
                .MoveNext.AddKeyCode(Keys.NumPad9)
                .MoveFirst.AddKeyCode(Keys.D7)
                .MovePrevious.AddKeyCode(Keys.D8)
                .MoveNext.AddKeyCode(Keys.D9)
                .MoveFirst.AddKeyCode(Keys.Home)
                .MovePrevious.AddKeyCode(Keys.PageUp)
                .MoveNext.AddKeyCode(Keys.PageDown)
                .MoveLast.AddKeyCode(Keys.End)
                .MovePrevious.AddKeyCode(Keys.Up)
                .MovePrevious.AddKeyCode(Keys.H)
                .MovePrevious.AddKeyCode(Keys.W)
            End With
            With .SimuAction
                ' On the numpad, 1 and 3 turn left and right, 2 puts, and 4 and 6 move left and
                ' right. Digit 5 is a second turn-right key, so OperationTurnRight holds both 3
                ' and 5.
                .OperationTurnLeft.AddKeyCode(Keys.NumPad1)
                .OperationPut.AddKeyCode(Keys.NumPad2)
                .OperationTurnRight.AddKeyCode(Keys.NumPad3)
                .OperationMoveLeft.AddKeyCode(Keys.NumPad4)
                .OperationTurnRight.AddKeyCode(Keys.NumPad5)
                .OperationMoveRight.AddKeyCode(Keys.NumPad6)
                .OperationTurnLeft.AddKeyCode(Keys.D1)
                .OperationPut.AddKeyCode(Keys.D2)
                .OperationTurnRight.AddKeyCode(Keys.D3)
                .OperationMoveLeft.AddKeyCode(Keys.D4)
                .OperationTurnRight.AddKeyCode(Keys.D5)
                .OperationMoveRight.AddKeyCode(Keys.D6)
                ' Three letter rows repeat move left, put and move right as B N M and then A S D.
                ' The pairs Z X and K L give turn left and turn right.
                .OperationMoveLeft.AddKeyCode(Keys.Left)
                .OperationMoveRight.AddKeyCode(Keys.Right)
                .OperationPut.AddKeyCode(Keys.Down)
                .OperationMoveLeft.AddKeyCode(Keys.B)
                .OperationPut.AddKeyCode(Keys.N)
                .OperationMoveRight.AddKeyCode(Keys.M)
                .OperationMoveLeft.AddKeyCode(Keys.A)
                .OperationPut.AddKeyCode(Keys.S)
                .OperationMoveRight.AddKeyCode(Keys.D)
                .OperationTurnLeft.AddKeyCode(Keys.Z)
                .OperationTurnRight.AddKeyCode(Keys.X)
                .OperationTurnLeft.AddKeyCode(Keys.K)
                .OperationTurnRight.AddKeyCode(Keys.L)
                ' Of the remaining actions, OjyamaInsert gets two keys, Insert and O, while
                ' SetFirst gets none at all.
                .ClearOperation.AddKeyCode(Keys.C)
                .RandomOrder.AddKeyCode(Keys.R)
                .OjyamaInsert.AddKeyCode(Keys.Insert)
                .OjyamaInsert.AddKeyCode(Keys.O)
                .OjyamaDelete.AddKeyCode(Keys.Delete)
                .OrderVisible.AddKeyCode(Keys.V)
            End With
            With .ViewPlay
                .MoveFirst.AddKeyCode(Keys.NumPad7)
                .MovePrevious.AddKeyCode(Keys.NumPad8)
                .MoveNext.AddKeyCode(Keys.NumPad9)
                .MoveFirst.AddKeyCode(Keys.D7)
                .MovePrevious.AddKeyCode(Keys.D8)
                .MoveNext.AddKeyCode(Keys.D9)
                .MoveFirst.AddKeyCode(Keys.Home)
                .MovePrevious.AddKeyCode(Keys.PageUp)
                .MoveNext.AddKeyCode(Keys.PageDown)
                .MoveLast.AddKeyCode(Keys.End)
                ' The extra keys here come in pairs, Up/Down, H/N and W/S. The first key of each
                ' pair goes to MovePrevious and the second to MoveNext.
                .MovePrevious.AddKeyCode(Keys.Up)
                .MoveNext.AddKeyCode(Keys.Down)
                .MovePrevious.AddKeyCode(Keys.H)
                .MoveNext.AddKeyCode(Keys.N)
                .MovePrevious.AddKeyCode(Keys.W)
                .MoveNext.AddKeyCode(Keys.S)
            End With
            With .ViewAction
                ' Digits 0 to 6 map to Stop and to Play1, 2, 4, 6, 8 and 10. Play3, Play5, Play7
                ' and Play9 get no default key.
                .Stop.AddKeyCode(Keys.NumPad0)
                .Play1.AddKeyCode(Keys.NumPad1)
                .Play2.AddKeyCode(Keys.NumPad2)
                .Play4.AddKeyCode(Keys.NumPad3)
                .Play6.AddKeyCode(Keys.NumPad4)
                .Play8.AddKeyCode(Keys.NumPad5)
                .Play10.AddKeyCode(Keys.NumPad6)
                .Stop.AddKeyCode(Keys.D0)
                .Play1.AddKeyCode(Keys.D1)
                .Play2.AddKeyCode(Keys.D2)
                .Play4.AddKeyCode(Keys.D3)
                .Play6.AddKeyCode(Keys.D4)
                .Play8.AddKeyCode(Keys.D5)
                .Play10.AddKeyCode(Keys.D6)
                ' Space goes to Pause, and P is a second key for Play1 beside digit 1.
                .Pause.AddKeyCode(Keys.Space)
                .Play1.AddKeyCode(Keys.P)
                ' SpeedDown and SpeedUp each take three keys, as the left and right key of
                ' Left/Right, A/D and B/M.
                .SpeedDown.AddKeyCode(Keys.Left)
                .SpeedUp.AddKeyCode(Keys.Right)
                .SpeedDown.AddKeyCode(Keys.A)
                .SpeedUp.AddKeyCode(Keys.D)
                .SpeedDown.AddKeyCode(Keys.B)
                .SpeedUp.AddKeyCode(Keys.M)
                ' V goes to OrderVisible, as it does in SimuAction.
                .OrderVisible.AddKeyCode(Keys.V)
            End With
            With .NazoPlay
                ' NazoPlay repeats SimuPlay's bindings key for key.
                .MoveFirst.AddKeyCode(Keys.NumPad7)
                .MovePrevious.AddKeyCode(Keys.NumPad8)
                .MoveNext.AddKeyCode(Keys.NumPad9)
                .MoveFirst.AddKeyCode(Keys.D7)
                .MovePrevious.AddKeyCode(Keys.D8)
                .MoveNext.AddKeyCode(Keys.D9)
                .MoveFirst.AddKeyCode(Keys.Home)
                .MovePrevious.AddKeyCode(Keys.PageUp)
                .MoveNext.AddKeyCode(Keys.PageDown)
                .MoveLast.AddKeyCode(Keys.End)
                .MovePrevious.AddKeyCode(Keys.Up)
                .MovePrevious.AddKeyCode(Keys.H)
                .MovePrevious.AddKeyCode(Keys.W)
            End With
            With .NazoAction
                ' NazoAction repeats SimuAction's operation keys and C for ClearOperation. It has
                ' no RandomOrder, Ojyama or OrderVisible members, so R, O, Insert, Delete and V
                ' stay unbound in this group.
                .OperationTurnLeft.AddKeyCode(Keys.NumPad1)
                .OperationPut.AddKeyCode(Keys.NumPad2)
                .OperationTurnRight.AddKeyCode(Keys.NumPad3)
                .OperationMoveLeft.AddKeyCode(Keys.NumPad4)
                .OperationTurnRight.AddKeyCode(Keys.NumPad5)
                .OperationMoveRight.AddKeyCode(Keys.NumPad6)
                .OperationTurnLeft.AddKeyCode(Keys.D1)
                .OperationPut.AddKeyCode(Keys.D2)
                .OperationTurnRight.AddKeyCode(Keys.D3)
                .OperationMoveLeft.AddKeyCode(Keys.D4)
                .OperationTurnRight.AddKeyCode(Keys.D5)
                .OperationMoveRight.AddKeyCode(Keys.D6)
                .OperationMoveLeft.AddKeyCode(Keys.Left)
                .OperationMoveRight.AddKeyCode(Keys.Right)
                .OperationPut.AddKeyCode(Keys.Down)
                .OperationMoveLeft.AddKeyCode(Keys.B)
                .OperationPut.AddKeyCode(Keys.N)
                .OperationMoveRight.AddKeyCode(Keys.M)
                .OperationMoveLeft.AddKeyCode(Keys.A)
                .OperationPut.AddKeyCode(Keys.S)
                .OperationMoveRight.AddKeyCode(Keys.D)
                .OperationTurnLeft.AddKeyCode(Keys.Z)
                .OperationTurnRight.AddKeyCode(Keys.X)
                .OperationTurnLeft.AddKeyCode(Keys.K)
                .OperationTurnRight.AddKeyCode(Keys.L)
                .ClearOperation.AddKeyCode(Keys.C)
            End With
        End With
        ' The caller receives the only reference to this new instance, and nothing is kept on the
        ' class between calls.
        Return conf
    End Function

    'ファイルから読み込み
    Public Sub LoadFile(ByVal filePath As String)
        ' Tracks whether the reader is inside this section. It starts False, so lines before any
        ' header are never applied.
        Dim matched As Boolean = False

        ' The whole file is read first and parsed from memory. Lines of other sections are passed
        ' over and not kept.
        Dim fileText As String = CFileText.OpenTextFile(filePath)
        ' Because Peek has already found a character, ReadLine below returns a line rather than
        ' Nothing, so TrimStart can be called directly. StringReader.ReadLine ends a line at CR,
        ' LF or CR LF, so files with any of these endings parse the same way.
        Using sr As New StringReader(fileText)
            ' Peek returns -1 at the end of the text, which ends the loop. An empty file changes
            ' nothing.
            While sr.Peek >= 0
                ' For a line "x=a,b,c,d" the name is x and the value is a,b,c,d. The value is not
                ' trimmed, so spaces before the line end reach the group's setter and stay inside
                ' its last field.
                Const DELIM As String = "="
                ' Only leading whitespace is removed. A header with trailing spaces does not equal
                ' SECTION_NAME, so its section is skipped. A name with spaces before "=" matches
                ' no case.
                Dim line As String = sr.ReadLine.TrimStart
                'セクション名
                If 0 < line.Length AndAlso line.Substring(0, 1) = "[" Then
                    ' Any other bracketed line ends this section. A later repeat of the same
                    ' header reopens it, and its entries overwrite earlier ones.
                    If line = SECTION_NAME Then
                        ' Once set, matched stays True for every following line, blank or not,
                        ' until another bracketed line or the end of the text.
                        matched = True
                    Else
                        matched = False
                    End If
                    ' Skipping here keeps a header line from being split as an entry, even when
                    ' the header contains "=".
                    Continue While
                ElseIf matched = False Then
                    ' Lines of other sections, and any lines before the first header, are
                    ' discarded here without further checks.
                    Continue While
                End If
                'セクションにマッチした時のみ下位処理
                Dim buf() As String = Strings.Split(line, DELIM, 2)
                ' A line without "=" splits into one part and is skipped. Blank lines inside the
                ' section are skipped this way too.
                If buf.Length < 2 Then Continue While
                ' The split limit of 2 keeps any further "=" inside the value, e.g. "a=b=c" gives
                ' the name "a" and the value "b=c".
                Dim value As String = buf(1)
                ' Names are compared exactly. Unknown names are ignored. A group missing from the
                ' file keeps what this instance already held, so loading onto a DefaultKeyConfig
                ' result keeps the defaults for that group.
                Select Case buf(0)
                    ' Assigning Text hands the whole value to that group's setter. The setter
                    ' applies it only when there are enough comma-separated fields, so a short
                    ' value is dropped without notice and LoadFile still returns normally.
                    Case NAME_MODE_CHANGE
                        ' If the same name appears twice within the section, each assignment
                        ' replaces the one before, so the last line wins.
                        ModeChange.Text = value
                    Case NAME_EDIT_PLAY
                        EditPlay.Text = value
                    Case NAME_EDIT_ACTION
                        EditAction.Text = value
                    Case NAME_EDIT_SELECT
                        EditSelect.Text = value
                    Case NAME_EDIT_FIELD
                        EditField.Text = value
                    Case NAME_EDIT_ORDER
                        EditOrder.Text = value
                    ' EditPlay, SimuPlay, ViewPlay and NazoPlay all parse through the same
                    ' CKeyConfigPlay setter, so a value copied between any of those four names
                    ' loads unchanged.
                    Case NAME_SIMU_PLAY
                        SimuPlay.Text = value
                    Case NAME_SIMU_ACTION
                        SimuAction.Text = value
                    Case NAME_VIEW_PLAY
                        ViewPlay.Text = value
                    Case NAME_VIEW_ACTION
                        ViewAction.Text = value
                    Case NAME_NAZO_PLAY
                        NazoPlay.Text = value
                    Case NAME_NAZO_ACTION
                        NazoAction.Text = value
                End Select
            End While
        End Using
    End Sub

    'ファイルに保存
    Public Sub SaveFile(ByVal filePath As String)
        ' The name goes before "=" and the joined group text after it. This is the shape LoadFile
        ' takes apart with its split at the first "=".
        Dim fmt As String = "{0}={1}"
        ' Append is False, so the file is replaced and afterwards holds only this section.
        ' Encoding.UTF8 keeps the Japanese names intact, and StreamWriter writes a byte order mark
        ' with it.
        Using sw As New StreamWriter(filePath, False, Encoding.UTF8)
            ' The header has to come first, because LoadFile ignores every line until it sees
            ' SECTION_NAME.
            Dim line As String = SECTION_NAME
            sw.WriteLine(line)
            ' Each name written here must match a case in LoadFile, or that group is saved but
            ' never read back.
            line = String.Format(fmt, NAME_MODE_CHANGE, ModeChange.Text)
            ' Group lines may appear in any order in the file, since LoadFile matches each by
            ' name. The order here decides only how the saved file reads.
            sw.WriteLine(line)
            line = String.Format(fmt, NAME_EDIT_PLAY, EditPlay.Text)
            ' Any exception from opening or writing the file reaches the caller. The Using block
            ' still disposes the writer, which flushes and closes it.
            sw.WriteLine(line)
            line = String.Format(fmt, NAME_EDIT_ACTION, EditAction.Text)
            sw.WriteLine(line)
            line = String.Format(fmt, NAME_EDIT_SELECT, EditSelect.Text)
            sw.WriteLine(line)
            line = String.Format(fmt, NAME_EDIT_FIELD, EditField.Text)
            sw.WriteLine(line)
            line = String.Format(fmt, NAME_EDIT_ORDER, EditOrder.Text)
            sw.WriteLine(line)
            line = String.Format(fmt, NAME_SIMU_PLAY, SimuPlay.Text)
            sw.WriteLine(line)
            line = String.Format(fmt, NAME_SIMU_ACTION, SimuAction.Text)
            sw.WriteLine(line)
            line = String.Format(fmt, NAME_VIEW_PLAY, ViewPlay.Text)
            sw.WriteLine(line)
            line = String.Format(fmt, NAME_VIEW_ACTION, ViewAction.Text)
            sw.WriteLine(line)
            line = String.Format(fmt, NAME_NAZO_PLAY, NazoPlay.Text)
            sw.WriteLine(line)
            line = String.Format(fmt, NAME_NAZO_ACTION, NazoAction.Text)
            ' The old contents were already cut when the writer opened. A failure part way through
            ' therefore leaves a file holding only the lines written so far.
            sw.WriteLine(line)
        End Using
    End Sub

#End Region

    'モード変更
    Public Class CKeyConfigModeChange
        ''' <summary>
        ''' Each member is one CKeys whose Text becomes one comma-separated field of the モード変更 line.
        ''' </summary>
        Public ModeEdit As New CKeys
        Public ModeSimu As New CKeys
        Public ModeView As New CKeys
        Public ModeNazo As New CKeys

        ''' <summary>
        ''' Getting and then setting Text restores the same bindings only when no member's Text
        ''' contains a comma. In that case the getter yields exactly the four fields the setter
        ''' requires.
        ''' </summary>
        Public Property Text() As String
            Get
                ' This order is the saved file format and must match the indexes in the setter.
                ' Reordering members makes lines saved earlier load into the wrong actions.
                Dim array() As String = { _
                    ModeEdit.Text, _
                    ModeSimu.Text, _
                    ModeView.Text, _
                    ModeNazo.Text _
                }
                ' The join uses a comma, so no CKeys.Text may contain one. A comma inside a value
                ' would shift every later field on reload and could fail the length check.
                Return Strings.Join(array, ",")
            End Get
            Set(ByVal value As String)
                ' Strings.Split with no limit keeps empty fields. For example, "a,,c,d" gives four
                ' fields with an empty second one, which passes the check below and is handed to
                ' ModeSimu as it is.
                Dim array() As String = Strings.Split(value, ",")
                ' With fewer than four comma-separated fields, all four members stay as they were,
                ' so a short or empty value is ignored whole rather than filled in part. Fields
                ' after the fourth are dropped.
                If array.Length > 3 Then
                    ModeEdit.Text = array(0)
                    ModeSimu.Text = array(1)
                    ModeView.Text = array(2)
                    ModeNazo.Text = array(3)
                End If
            End Set
        End Property
    End Class

    '再生移動用
    Public Class CKeyConfigPlay
        ''' <summary>
        ''' This shape serves four lines of the file: エディタ再生, シミュレータ再生, ビューワ再生 and なぞぷよ再生.
        ''' </summary>
        Public MoveFirst As New CKeys
        Public MovePrevious As New CKeys
        Public MoveNext As New CKeys
        Public MoveLast As New CKeys

        Public Property Text() As String
            Get
                ' This type is shared by four groups, so a change to its field list changes the
                ' line format of all four.
                Dim array() As String = { _
                    MoveFirst.Text, _
                    MovePrevious.Text, _
                    MoveNext.Text, _
                    MoveLast.Text _
                }
                ' With members whose Text reads a, b, c and d, the result is "a,b,c,d", which has
                ' four fields and three commas.
                Return Strings.Join(array, ",")
            End Get
            Set(ByVal value As String)
                Dim array() As String = Strings.Split(value, ",")
                ' At least four fields are needed. For example, "A,B,C" splits into 3 parts, 3 > 3
                ' is False, and the current bindings stay.
                If array.Length > 3 Then
                    ' Indexes 0 to 3 follow the getter's order of first, previous, next and last.
                    MoveFirst.Text = array(0)
                    MovePrevious.Text = array(1)
                    MoveNext.Text = array(2)
                    MoveLast.Text = array(3)
                End If
            End Set
        End Property
    End Class

    'エディタ処理用
    Public Class CKeyConfigEditAction
        Public ChangeFieldOrder As New CKeys
        Public ClearField As New CKeys
        Public ClearOrder As New CKeys
        Public ClearOperation As New CKeys
        Public ChangeOrderCount As New CKeys
        Public RandomOrder As New CKeys

        Public Property Text() As String
            Get
                ' The six fields follow declaration order, from ChangeFieldOrder at index 0 to
                ' RandomOrder at index 5.
                Dim array() As String = { _
                    ChangeFieldOrder.Text, _
                    ClearField.Text, _
                    ClearOrder.Text, _
                    ClearOperation.Text, _
                    ChangeOrderCount.Text, _
                    RandomOrder.Text _
                }
                Return Strings.Join(array, ",")
            End Get
            Set(ByVal value As String)
                ' An empty value splits into one empty field, so, like any short value, it leaves
                ' all six members unchanged.
                Dim array() As String = Strings.Split(value, ",")
                ' Six fields are needed (indexes 0 to 5). If a member is appended later, lines
                ' saved before that have too few fields and are skipped whole.
                If array.Length > 5 Then
                    ChangeFieldOrder.Text = array(0)
                    ClearField.Text = array(1)
                    ClearOrder.Text = array(2)
                    ClearOperation.Text = array(3)
                    ChangeOrderCount.Text = array(4)
                    RandomOrder.Text = array(5)
                End If
            End Set
        End Property
    End Class

    'エディタ選択用
    Public Class CKeyConfigEditSelect
        ''' <summary>
        ''' The 25 members form four runs that the Text order keeps together: ten colours, seven
        ''' numbers, four directions and four endings. Unlike EditOrder, this class has no Select
        ''' members.
        ''' </summary>
        Public PuyoS As New CKeys
        Public PuyoR As New CKeys
        Public PuyoG As New CKeys
        Public PuyoB As New CKeys
        Public PuyoY As New CKeys
        Public PuyoP As New CKeys
        Public PuyoO As New CKeys
        Public PuyoW As New CKeys
        Public PuyoT As New CKeys
        Public PuyoK As New CKeys
        Public Num0 As New CKeys
        Public Num1 As New CKeys
        Public Num2 As New CKeys
        Public Num3 As New CKeys
        Public Num4 As New CKeys
        Public Num5 As New CKeys
        Public Num6 As New CKeys
        Public DirU As New CKeys
        Public DirR As New CKeys
        Public DirD As New CKeys
        Public DirL As New CKeys
        Public EndN As New CKeys
        Public EndW As New CKeys
        Public EndL As New CKeys
        Public EndE As New CKeys

        Public Property Text() As String
            Get
                Dim array() As String = { _
                    PuyoS.Text, _
                    PuyoR.Text, _
                    PuyoG.Text, _
                    PuyoB.Text, _
                    PuyoY.Text, _
                    PuyoP.Text, _
                    PuyoO.Text, _
                    PuyoW.Text, _
                    PuyoT.Text, _
                    PuyoK.Text, _
                    Num0.Text, _
                    Num1.Text, _
                    Num2.Text, _
                    Num3.Text, _
                    Num4.Text, _
                    Num5.Text, _
                    Num6.Text, _
                    DirU.Text, _
                    DirR.Text, _
                    DirD.Text, _
                    DirL.Text, _
                    EndN.Text, _
                    EndW.Text, _
                    EndL.Text, _
                    EndE.Text _
                }
                Return Strings.Join(array, ",")
            End Get
            Set(ByVal value As String)
                Dim array() As String = Strings.Split(value, ",")
                ' 25 fields are needed, one per member. Anything shorter is ignored without an
                ' error.
                If array.Length > 24 Then
                    ' Index ranges are colours 0 to 9, numbers 10 to 16, directions 17 to 20 and
                    ' endings 21 to 24.
                    PuyoS.Text = array(0)
                    PuyoR.Text = array(1)
                    PuyoG.Text = array(2)
                    PuyoB.Text = array(3)
                    PuyoY.Text = array(4)
                    PuyoP.Text = array(5)
                    PuyoO.Text = array(6)
                    PuyoW.Text = array(7)
                    PuyoT.Text = array(8)
                    PuyoK.Text = array(9)
                    Num0.Text = array(10)
                    Num1.Text = array(11)
                    Num2.Text = array(12)
                    Num3.Text = array(13)
                    Num4.Text = array(14)
                    Num5.Text = array(15)
                    Num6.Text = array(16)
                    DirU.Text = array(17)
                    DirR.Text = array(18)
                    DirD.Text = array(19)
                    DirL.Text = array(20)
                    EndN.Text = array(21)
                    EndW.Text = array(22)
                    EndL.Text = array(23)
                    EndE.Text = array(24)
                End If
            End Set
        End Property
    End Class

    'エディターぷよ図用
    Public Class CKeyConfigEditField
        ''' <summary>
        ''' The first eight members are movement, followed by three edit actions and ten colours,
        ''' and PuyoSelect comes last. The saved line uses the same grouping.
        ''' </summary>
        Public MoveLeft As New CKeys
        Public MoveRight As New CKeys
        Public MoveUp As New CKeys
        Public MoveDown As New CKeys
        Public MovePageUp As New CKeys
        Public MovePageDown As New CKeys
        Public MoveFirst As New CKeys
        Public MoveLast As New CKeys

        Public Insert As New CKeys
        Public Delete As New CKeys
        Public Back As New CKeys

        Public PuyoS As New CKeys
        Public PuyoR As New CKeys
        Public PuyoG As New CKeys
        Public PuyoB As New CKeys
        Public PuyoY As New CKeys
        Public PuyoP As New CKeys
        Public PuyoO As New CKeys
        Public PuyoW As New CKeys
        Public PuyoT As New CKeys
        Public PuyoK As New CKeys
        Public PuyoSelect As New CKeys

        Public Property Text() As String
            Get
                Dim array() As String = { _
                    MoveLeft.Text, _
                    MoveRight.Text, _
                    MoveUp.Text, _
                    MoveDown.Text, _
                    MovePageUp.Text, _
                    MovePageDown.Text, _
                    MoveFirst.Text, _
                    MoveLast.Text, _
                    Insert.Text, _
                    Delete.Text, _
                    Back.Text, _
                    PuyoS.Text, _
                    PuyoR.Text, _
                    PuyoG.Text, _
                    PuyoB.Text, _
                    PuyoY.Text, _
                    PuyoP.Text, _
                    PuyoO.Text, _
                    PuyoW.Text, _
                    PuyoT.Text, _
                    PuyoK.Text, _
                    PuyoSelect.Text _
                }
                Return Strings.Join(array, ",")
            End Get
            Set(ByVal value As String)
                Dim array() As String = Strings.Split(value, ",")
                ' 22 fields are needed (indexes 0 to 21). PuyoSelect is last.
                If array.Length > 21 Then
                    ' Index map: movement 0 to 7, Insert, Delete and Back 8 to 10, colours PuyoS
                    ' to PuyoK 11 to 20, and PuyoSelect 21.
                    MoveLeft.Text = array(0)
                    MoveRight.Text = array(1)
                    MoveUp.Text = array(2)
                    MoveDown.Text = array(3)
                    MovePageUp.Text = array(4)
                    MovePageDown.Text = array(5)
                    MoveFirst.Text = array(6)
                    MoveLast.Text = array(7)
                    Insert.Text = array(8)
                    Delete.Text = array(9)
                    Back.Text = array(10)
                    PuyoS.Text = array(11)
                    PuyoR.Text = array(12)
                    PuyoG.Text = array(13)
                    PuyoB.Text = array(14)
                    PuyoY.Text = array(15)
                    PuyoP.Text = array(16)
                    PuyoO.Text = array(17)
                    PuyoW.Text = array(18)
                    PuyoT.Text = array(19)
                    PuyoK.Text = array(20)
                    PuyoSelect.Text = array(21)
                End If
            End Set
        End Property
    End Class

    'エディターぷよ譜用
    Public Class CKeyConfigEditOrder
        ''' <summary>
        ''' EditOrder starts with the same eleven movement and edit members as EditField, at the
        ''' same indexes 0 to 10. It then has only seven colours and adds number, direction and
        ''' ending groups, each closed by its own Select member.
        ''' </summary>
        Public MoveLeft As New CKeys
        Public MoveRight As New CKeys
        Public MoveUp As New CKeys
        Public MoveDown As New CKeys
        Public MovePageUp As New CKeys
        Public MovePageDown As New CKeys
        Public MoveFirst As New CKeys
        Public MoveLast As New CKeys

        Public Insert As New CKeys
        Public Delete As New CKeys
        Public Back As New CKeys

        Public PuyoS As New CKeys
        Public PuyoR As New CKeys
        Public PuyoG As New CKeys
        Public PuyoB As New CKeys
        Public PuyoY As New CKeys
        Public PuyoP As New CKeys
        Public PuyoO As New CKeys
        Public PuyoSelect As New CKeys

        Public Num0 As New CKeys
        Public Num1 As New CKeys
        Public Num2 As New CKeys
        Public Num3 As New CKeys
        Public Num4 As New CKeys
        Public Num5 As New CKeys
        Public Num6 As New CKeys
        Public NumSelect As New CKeys

        Public DirU As New CKeys
        Public DirR As New CKeys
        Public DirD As New CKeys
        Public DirL As New CKeys
        Public DirSelect As New CKeys

        Public EndN As New CKeys
        Public EndW As New CKeys
        Public EndL As New CKeys
        Public EndE As New CKeys
        Public EndSelect As New CKeys

        Public Property Text() As String
            Get
                Dim array() As String = { _
                    MoveLeft.Text, _
                    MoveRight.Text, _
                    MoveUp.Text, _
                    MoveDown.Text, _
                    MovePageUp.Text, _
                    MovePageDown.Text, _
                    MoveFirst.Text, _
                    MoveLast.Text, _
                    Insert.Text, _
                    Delete.Text, _
                    Back.Text, _
                    PuyoS.Text, _
                    PuyoR.Text, _
                    PuyoG.Text, _
                    PuyoB.Text, _
                    PuyoY.Text, _
                    PuyoP.Text, _
                    PuyoO.Text, _
                    PuyoSelect.Text, _
                    Num0.Text, _
                    Num1.Text, _
                    Num2.Text, _
                    Num3.Text, _
                    Num4.Text, _
                    Num5.Text, _
                    Num6.Text, _
                    NumSelect.Text, _
                    DirU.Text, _
                    DirR.Text, _
                    DirD.Text, _
                    DirL.Text, _
                    DirSelect.Text, _
                    EndN.Text, _
                    EndW.Text, _
                    EndL.Text, _
                    EndE.Text, _
                    EndSelect.Text _
                }
                Return Strings.Join(array, ",")
            End Get
            Set(ByVal value As String)
                Dim array() As String = Strings.Split(value, ",")
                ' 37 fields are required (indexes 0 to 36). The order differs from
                ' CKeyConfigEditField because each Select entry follows its own group, so a line
                ' saved by one class cannot be read by the other.
                If array.Length > 36 Then
                    ' Index map: colours 11 to 17, PuyoSelect 18, numbers 19 to 25, NumSelect 26,
                    ' directions 27 to 30, DirSelect 31, endings 32 to 35 and EndSelect 36.
                    MoveLeft.Text = array(0)
                    MoveRight.Text = array(1)
                    MoveUp.Text = array(2)
                    MoveDown.Text = array(3)
                    MovePageUp.Text = array(4)
                    MovePageDown.Text = array(5)
                    MoveFirst.Text = array(6)
                    MoveLast.Text = array(7)
                    Insert.Text = array(8)
                    Delete.Text = array(9)
                    Back.Text = array(10)
                    PuyoS.Text = array(11)
                    PuyoR.Text = array(12)
                    PuyoG.Text = array(13)
                    PuyoB.Text = array(14)
                    PuyoY.Text = array(15)
                    PuyoP.Text = array(16)
                    PuyoO.Text = array(17)
                    PuyoSelect.Text = array(18)
                    Num0.Text = array(19)
                    Num1.Text = array(20)
                    Num2.Text = array(21)
                    Num3.Text = array(22)
                    Num4.Text = array(23)
                    Num5.Text = array(24)
                    Num6.Text = array(25)
                    NumSelect.Text = array(26)
                    DirU.Text = array(27)
                    DirR.Text = array(28)
                    DirD.Text = array(29)
                    DirL.Text = array(30)
                    DirSelect.Text = array(31)
                    EndN.Text = array(32)
                    EndW.Text = array(33)
                    EndL.Text = array(34)
                    EndE.Text = array(35)
                    EndSelect.Text = array(36)
                End If
            End Set
        End Property
    End Class

    'シミュレータ処理用
    Public Class CKeyConfigSimuAction
        ''' <summary>
        ''' Five piece operations come first, followed by six further actions. SetFirst is the only
        ''' member DefaultKeyConfig leaves without a key.
        ''' </summary>
        Public OperationMoveLeft As New CKeys
        Public OperationMoveRight As New CKeys
        Public OperationTurnLeft As New CKeys
        Public OperationTurnRight As New CKeys
        Public OperationPut As New CKeys
        Public OrderVisible As New CKeys
        Public ClearOperation As New CKeys
        Public RandomOrder As New CKeys
        Public OjyamaInsert As New CKeys
        Public OjyamaDelete As New CKeys
        Public SetFirst As New CKeys

        Public Property Text() As String
            Get
                ' The moves, turns and put come first in this order, which CKeyConfigNazoAction
                ' also uses for its first five fields.
                Dim array() As String = { _
                    OperationMoveLeft.Text, _
                    OperationMoveRight.Text, _
                    OperationTurnLeft.Text, _
                    OperationTurnRight.Text, _
                    OperationPut.Text, _
                    OrderVisible.Text, _
                    ClearOperation.Text, _
                    RandomOrder.Text, _
                    OjyamaInsert.Text, _
                    OjyamaDelete.Text, _
                    SetFirst.Text _
                }
                Return Strings.Join(array, ",")
            End Get
            Set(ByVal value As String)
                Dim array() As String = Strings.Split(value, ",")
                ' 11 fields are needed. SetFirst is last, at index 10.
                If array.Length > 10 Then
                    ' Fields beyond index 10 are ignored, so a longer value is still accepted and
                    ' only its first eleven parts are used.
                    OperationMoveLeft.Text = array(0)
                    OperationMoveRight.Text = array(1)
                    OperationTurnLeft.Text = array(2)
                    OperationTurnRight.Text = array(3)
                    OperationPut.Text = array(4)
                    OrderVisible.Text = array(5)
                    ClearOperation.Text = array(6)
                    RandomOrder.Text = array(7)
                    OjyamaInsert.Text = array(8)
                    OjyamaDelete.Text = array(9)
                    SetFirst.Text = array(10)
                End If
            End Set
        End Property
    End Class

    'ビューワ処理用
    Public Class CKeyConfigViewAction
        Public Play1 As New CKeys
        Public Play2 As New CKeys
        Public Play3 As New CKeys
        Public Play4 As New CKeys
        Public Play5 As New CKeys
        Public Play6 As New CKeys
        Public Play7 As New CKeys
        Public Play8 As New CKeys
        Public Play9 As New CKeys
        Public Play10 As New CKeys
        ''' <summary>
        ''' Stop is a Visual Basic keyword, so the brackets are needed wherever this member is
        ''' named, as in the getter and setter below.
        ''' </summary>
        Public [Stop] As New CKeys
        Public Pause As New CKeys
        Public SpeedDown As New CKeys
        Public SpeedUp As New CKeys
        Public OrderVisible As New CKeys

        Public Property Text() As String
            Get
                ' The ten Play members come first in numeric order, with Play1 at index 0 and
                ' Play10 at index 9.
                Dim array() As String = { _
                    Play1.Text, _
                    Play2.Text, _
                    Play3.Text, _
                    Play4.Text, _
                    Play5.Text, _
                    Play6.Text, _
                    Play7.Text, _
                    Play8.Text, _
                    Play9.Text, _
                    Play10.Text, _
                    [Stop].Text, _
                    Pause.Text, _
                    SpeedDown.Text, _
                    SpeedUp.Text, _
                    OrderVisible.Text _
                }
                Return Strings.Join(array, ",")
            End Get
            Set(ByVal value As String)
                Dim array() As String = Strings.Split(value, ",")
                ' 15 fields are needed. [Stop] is at index 10, after the ten Play entries.
                If array.Length > 14 Then
                    Play1.Text = array(0)
                    Play2.Text = array(1)
                    Play3.Text = array(2)
                    Play4.Text = array(3)
                    Play5.Text = array(4)
                    Play6.Text = array(5)
                    Play7.Text = array(6)
                    Play8.Text = array(7)
                    Play9.Text = array(8)
                    Play10.Text = array(9)
                    [Stop].Text = array(10)
                    Pause.Text = array(11)
                    SpeedDown.Text = array(12)
                    SpeedUp.Text = array(13)
                    OrderVisible.Text = array(14)
                End If
            End Set
        End Property
    End Class

    'なぞぷよ処理用
    Public Class CKeyConfigNazoAction
        ''' <summary>
        ''' The first five fields match CKeyConfigSimuAction's order, but ClearOperation sits at
        ''' index 5 here and at index 6 there. A SimuAction value loaded into this class would put
        ''' its OrderVisible text, at index 5, into ClearOperation.
        ''' </summary>
        Public OperationMoveLeft As New CKeys
        Public OperationMoveRight As New CKeys
        Public OperationTurnLeft As New CKeys
        Public OperationTurnRight As New CKeys
        Public OperationPut As New CKeys
        Public ClearOperation As New CKeys

        Public Property Text() As String
            Get
                Dim array() As String = { _
                    OperationMoveLeft.Text, _
                    OperationMoveRight.Text, _
                    OperationTurnLeft.Text, _
                    OperationTurnRight.Text, _
                    OperationPut.Text, _
                    ClearOperation.Text _
                }
                Return Strings.Join(array, ",")
            End Get
            Set(ByVal value As String)
                Dim array() As String = Strings.Split(value, ",")
                ' Six fields are needed. This is the same count as CKeyConfigEditAction, but each
                ' index means something different.
                If array.Length > 5 Then
                    OperationMoveLeft.Text = array(0)
                    OperationMoveRight.Text = array(1)
                    OperationTurnLeft.Text = array(2)
                    OperationTurnRight.Text = array(3)
                    OperationPut.Text = array(4)
                    ClearOperation.Text = array(5)
                End If
            End Set
        End Property
    End Class

End Class
