''' <summary>
''' A form whose constructor hands the configuration and simulation data to frmMDIChildBase, then
''' builds its designer controls, which InitControls passes on to the base fields.
''' </summary>
Public Class frmMDIChild32
    Inherits frmMDIChildBase

    Public Sub New(ByVal config As CConfig, ByVal simuData As PuyoSet.CSimuData, Optional ByVal baseData As PuyoSet.CSimuData = Nothing)
        MyBase.New(config, simuData, baseData)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Copies each designer control into its base field so base code can reach it; called before
    ''' InitializeComponent, these fields would receive Nothing. Returns True without checking any
    ''' control.
    ''' </summary>
    Public Overrides Function InitControls() As Boolean
        mlblNazoTitle = lblNazoTitle
        mlblNazoInfo = lblNazoInfo
        mucSelect = ucSelect
        mucOperation = ucOperation
        mucField = ucField
        mucOrderList = ucOrderList
        mucOrder = ucOrder
        mucMode = ucMode
        mucNext1P = ucNext1P
        mucNext2P = ucNext2P
        mucScore = ucScore
        mucYokoku = ucYokoku
        mucEditButton = ucEditButton
        mucSimuButton = ucSimuButton
        mucViewButton = ucViewButton
        mpnlNazo = pnlNazo
        mbtnNazo = btnNazo
        Return True
    End Function

End Class
