''' <summary>
''' ぷよの種類（フィールドのセル・ぷよ譜の種類に共通のコード）
''' </summary>
Public Enum EPuyo
    Hole = 0
    Red = 1
    Green = 2
    Blue = 3
    Yellow = 4
    Purple = 5
    Ojyama = 6
    Wall = 7
    ''' <summary>
    ''' Wait shares this value 8, so the two names compare equal.
    ''' </summary>
    Target = 8
    SameColor = 9
    ''' <summary>ぷよ譜の待ち（Target と同じ値）</summary>
    Wait = 8
End Enum
