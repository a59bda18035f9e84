''' <summary>
''' Wires this form into its base class: the constructor passes the configuration, the simulation
''' data and the optional base data upward, then builds the designer controls. InitControls then
''' copies each designer control into the matching m-prefixed field.
''' </summary>
Public Class frmMDIChild16
    Public Sub New(ByVal config As CConfig, _
                   ByVal simuData As PuyoSet.CSimuData, _
       Optional ByVal baseData As PuyoSet.CSimuData = Nothing)
        ' VB requires the base constructor call to be the first statement, so base setup always
        ' runs before InitializeComponent.
        MyBase.New(config, simuData, baseData)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
    Public Overrides Function InitControls() As Boolean

        ' なぞぷよの情報表示用
        Me.mlblNazoTitle = Me.lblNazoTitle
        Me.mlblNazoInfo = Me.lblNazoInfo

        ' フィールドやオペレーションなど
        Me.mucSelect = Me.ucSelect
        Me.mucOperation = Me.ucOperation
        Me.mucField = Me.ucField

        ' オーダーリスト
        Me.mucOrderList = Me.ucOrderList
        Me.mucOrder = Me.ucOrder

        ' モード設定コントロール
        Me.mucMode = Me.ucMode

        ' ネクスト
        Me.mucNext1P = Me.ucNext1P
        Me.mucNext2P = Me.ucNext2P

        ' スコア表示用
        Me.mucScore = Me.ucScore

        ' よこくコントロール
        Me.mucYokoku = Me.ucYokoku

        ' 編集ボタン
        Me.mucEditButton = Me.ucEditButton
        ' シミュレータボタン
        Me.mucSimuButton = Me.ucSimuButton
        ' 閲覧ボタン
        Me.mucViewButton = Me.ucViewButton

        ' なぞぷよ条件コントロール
        Me.mpnlNazo = Me.pnlNazo
        Me.mbtnNazo = Me.btnNazo

        ' Returns True unconditionally; none of the assigned controls is checked for Nothing.
        Return True

    End Function
End Class
