''' <summary>
''' Builds a tool menu and dispatches its clicks to the parent MDI form. SetToolMenuItems adds the
''' items in a fixed order with separators and stores in each item's Tag a CAction holding the
''' parent form, the child form, the action and an index. miC_Click reads that Tag back and calls
''' the matching frmMDIParent method. The forms are captured when the menu is built, so each click
''' acts on the forms passed at that time.
''' </summary>
Public Class CMenuItemParent
  ''' <summary>
  ''' The enum is private to this class, so its values matter only to the Select Case in miC_Click.
  ''' </summary>
  Private Enum EActionType
    OpenSite = 101
    OpenTwitter
    OpenTodaySimuData
    OpenHashSimuData
    OpenRandomSimuData
    ChangeScoreBonus
    ApplicationConfig
  End Enum

  ''' <summary>
  ''' This holds values set once in the constructor and read back by miC_Click through the menu
  ''' item's Tag.
  ''' </summary>
  Private Class CAction
    Private mParentForm As frmMDIParent
    Private mChildForm As frmMDIChildBase
    Private mActionType As EActionType
    ''' <summary>
    ''' This is the position in config.Site.SiteList for site items and 0 for every item built
    ''' without an index.
    ''' </summary>
    Private mActionIndex As Integer

    Public ReadOnly Property ParentForm() As frmMDIParent
      Get
        Return Me.mParentForm
      End Get
    End Property

    Public ReadOnly Property ChildForm() As frmMDIChildBase
      Get
        Return Me.mChildForm
      End Get
    End Property

    Public ReadOnly Property ActionType() As EActionType
      Get
        Return Me.mActionType
      End Get
    End Property

    Public ReadOnly Property ActionIndex() As Integer
      Get
        Return Me.mActionIndex
      End Get
    End Property

    Public Sub New(ByVal frmParent As frmMDIParent, ByVal frmChild As frmMDIChildBase, ByVal actionType As EActionType, ByVal actionIndex As Integer)
      Me.mParentForm = frmParent
      Me.mChildForm = frmChild
      Me.mActionType = actionType
      Me.mActionIndex = actionIndex
    End Sub
  End Class

  Public Overloads Shared Sub SetToolMenuItems(ByVal tsic As System.Windows.Forms.ToolStripItemCollection, _
                                               ByVal frmParent As frmMDIParent, ByVal frmChild As frmMDIChildBase, ByVal config As CConfig)
    With tsic
      ' This first item is disabled, so it gets no Click handler and its action is never
      ' dispatched.
      .Add(MakeToolStripMenuItem("puyosimu.netを開く", frmParent, frmChild, EActionType.OpenSite, 0, False))

      Dim sites As List(Of CPuyoSimuSite) = config.Site.SiteList
      Dim cnt As Integer = sites.Count
      ' Each configured site gets an enabled item whose ActionIndex is its position in SiteList,
      ' which OpenSite receives on click. An empty list adds no items.
      For i As Integer = 0 To cnt - 1
        .Add(MakeToolStripMenuItem(String.Format("{0}を開く", sites.Item(i).Title), frmParent, frmChild, EActionType.OpenSite, i, True))
      Next

      ' Adding the text "-" to a ToolStrip item collection creates a separator rather than a
      ' clickable item.
      .Add("-")

      .Add(MakeToolStripMenuItem("ツイートする(&T)", frmParent, frmChild, EActionType.OpenTwitter, True))

      .Add("-")

      ' Ctrl+T, Ctrl+H and Ctrl+R raise the same Click handler as a mouse click.
      .Add(MakeToolStripMenuItem("今日の配ぷよ(&D)", frmParent, frmChild, EActionType.OpenTodaySimuData, True, Keys.Control Or Keys.T))
      .Add(MakeToolStripMenuItem("ハッシュ配ぷよの生成(&H)...", frmParent, frmChild, EActionType.OpenHashSimuData, True, Keys.Control Or Keys.H))
      .Add(MakeToolStripMenuItem("ランダム配色の生成(&R)...", frmParent, frmChild, EActionType.OpenRandomSimuData, True, Keys.Control Or Keys.R))

      .Add("-")

      .Add(MakeToolStripMenuItem("得点計算の変更(&C)...", frmParent, frmChild, EActionType.ChangeScoreBonus, True))
      .Add(MakeToolStripMenuItem(String.Format("{0}の設定(&S)...", App.ProductName), frmParent, frmChild, EActionType.ApplicationConfig, True))
    End With
  End Sub

  ''' <summary>
  ''' The handler is attached only when the item is created enabled, so an item enabled later would
  ''' still do nothing on click.
  ''' </summary>
  Private Shared Function MakeToolStripMenuItem(ByVal text As String, ByVal frmParent As frmMDIParent, ByVal frmChild As frmMDIChildBase, ByVal actionType As EActionType, ByVal actionIndex As Integer, ByVal enabled As Boolean) As System.Windows.Forms.ToolStripMenuItem
    Dim mi As New ToolStripMenuItem(text)
    mi.Tag = New CAction(frmParent, frmChild, actionType, actionIndex)
    mi.Enabled = enabled
    If enabled Then AddHandler mi.Click, AddressOf miC_Click
    Return mi
  End Function

  ''' <summary>
  ''' This works like the overload above but fixes ActionIndex at 0.
  ''' </summary>
  Private Shared Function MakeToolStripMenuItem(ByVal text As String, ByVal frmParent As frmMDIParent, ByVal frmChild As frmMDIChildBase, ByVal actionType As EActionType, ByVal enabled As Boolean) As System.Windows.Forms.ToolStripMenuItem
    Dim mi As New ToolStripMenuItem(text)
    mi.Tag = New CAction(frmParent, frmChild, actionType, 0)
    mi.Enabled = enabled
    If enabled Then AddHandler mi.Click, AddressOf miC_Click
    Return mi
  End Function

  ''' <summary>
  ''' This also sets shortcut keys and otherwise matches the index-free overload.
  ''' </summary>
  Private Shared Function MakeToolStripMenuItem(ByVal text As String, ByVal frmParent As frmMDIParent, ByVal frmChild As frmMDIChildBase, ByVal actionType As EActionType, ByVal enabled As Boolean, ByVal shortCutKeys As System.Windows.Forms.Keys) As System.Windows.Forms.ToolStripMenuItem
    Dim mi As New ToolStripMenuItem(text)
    mi.Tag = New CAction(frmParent, frmChild, actionType, 0)
    mi.ShortcutKeys = shortCutKeys
    mi.Enabled = enabled
    If enabled Then AddHandler mi.Click, AddressOf miC_Click
    Return mi
  End Function

  Private Shared Sub miC_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    ' The type checks are exact, so a subclass of ToolStripMenuItem, a missing Tag or a Tag of
    ' another type makes the click do nothing.
    If sender.[GetType]() IsNot GetType(ToolStripMenuItem) Then Return
    Dim mi As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
    If mi.Tag Is Nothing Then Return
    If mi.Tag.[GetType]() IsNot GetType(CAction) Then Return

    Dim c As CAction = DirectCast(mi.Tag, CAction)
    Dim frmParent As frmMDIParent = c.ParentForm
    Dim frmChild As frmMDIChildBase = c.ChildForm

    Try
      ' Each action exits right after its call, and an action value that is not listed does
      ' nothing.
      Select Case c.ActionType
        Case EActionType.OpenSite
          frmParent.OpenSite(frmChild, c.ActionIndex)
          Exit Sub
        Case EActionType.OpenTwitter
          frmParent.Tweet(frmChild)
          Exit Sub
        Case EActionType.OpenTodaySimuData
          frmParent.OpenTodaySimuData()
          Exit Sub
        Case EActionType.OpenHashSimuData
          frmParent.OpenHashSimuData()
          Exit Sub
        Case EActionType.OpenRandomSimuData
          frmParent.OpenRandomSimuData()
          Exit Sub
        Case EActionType.ChangeScoreBonus
          frmParent.ChangeScoreBonus()
          Exit Sub
        Case EActionType.ApplicationConfig
          frmParent.ApplicationConfig()
          Exit Sub
      End Select
    Catch ex As Exception
      ' An exception from the parent form's method is shown with its message in an error box and
      ' is not rethrown.
      MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return
    End Try
  End Sub

End Class
