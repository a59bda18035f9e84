<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Partial Class frmMDIParent
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDIParent))
        Me.mainMenu = New System.Windows.Forms.MenuStrip()
        Me.miF = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.miFClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFSaveName = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFReplica = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.miFInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFInputUrl = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFInputText = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFInputImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFOutputUrl = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFOutputHtml = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFOutputImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.miFDataFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFRecentSep = New System.Windows.Forms.ToolStripSeparator()
        Me.miFRecent1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFRecent2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFRecent3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFRecent4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFRecent5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFRecent6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFRecent7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFRecent8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFRecent9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.miFExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.miE = New System.Windows.Forms.ToolStripMenuItem()
        Me.miESep = New System.Windows.Forms.ToolStripSeparator()
        Me.miA = New System.Windows.Forms.ToolStripMenuItem()
        Me.miASep = New System.Windows.Forms.ToolStripSeparator()
        Me.miM = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMSimu = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMView = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMNazo = New System.Windows.Forms.ToolStripMenuItem()
        Me.miT = New System.Windows.Forms.ToolStripMenuItem()
        Me.miTSep = New System.Windows.Forms.ToolStripSeparator()
        Me.miW = New System.Windows.Forms.ToolStripMenuItem()
        Me.miWCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.miWTileVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.miWTileHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.miWArrangeIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.miH = New System.Windows.Forms.ToolStripMenuItem()
        Me.miHOpenIPS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.miHOpenBBS = New System.Windows.Forms.ToolStripMenuItem()
        Me.miHAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.slblMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.slblChildCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.timAction = New System.Windows.Forms.Timer(Me.components)
        Me.miFOpenFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFOpenFolderSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mainMenu.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu
        '
        Me.mainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miF, Me.miE, Me.miA, Me.miM, Me.miT, Me.miW, Me.miH})
        Me.mainMenu.Location = New System.Drawing.Point(0, 0)
        Me.mainMenu.MdiWindowListItem = Me.miW
        Me.mainMenu.Name = "mainMenu"
        Me.mainMenu.Size = New System.Drawing.Size(624, 24)
        Me.mainMenu.TabIndex = 5
        Me.mainMenu.Text = "MenuStrip"
        '
        'miF
        '
        Me.miF.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miFOpenFolder, Me.miFOpenFolderSep, Me.miFNew, Me.miFOpen, Me.ToolStripSeparator13, Me.miFClose, Me.miFSave, Me.miFSaveName, Me.miFReturn, Me.miFReplica, Me.ToolStripSeparator4, Me.miFInput, Me.miFOutput, Me.ToolStripSeparator3, Me.miFDataFile, Me.miFRecentSep, Me.miFRecent1, Me.miFRecent2, Me.miFRecent3, Me.miFRecent4, Me.miFRecent5, Me.miFRecent6, Me.miFRecent7, Me.miFRecent8, Me.miFRecent9, Me.ToolStripSeparator9, Me.miFExit})
        Me.miF.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.miF.Name = "miF"
        Me.miF.Size = New System.Drawing.Size(70, 20)
        Me.miF.Text = "ファイル(&F)"
        '
        'miFNew
        '
        Me.miFNew.Image = CType(resources.GetObject("miFNew.Image"), System.Drawing.Image)
        Me.miFNew.ImageTransparentColor = System.Drawing.Color.Black
        Me.miFNew.Name = "miFNew"
        Me.miFNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.miFNew.Size = New System.Drawing.Size(240, 22)
        Me.miFNew.Text = "新規作成(&N)"
        '
        'miFOpen
        '
        Me.miFOpen.Image = CType(resources.GetObject("miFOpen.Image"), System.Drawing.Image)
        Me.miFOpen.ImageTransparentColor = System.Drawing.Color.Black
        Me.miFOpen.Name = "miFOpen"
        Me.miFOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.miFOpen.Size = New System.Drawing.Size(240, 22)
        Me.miFOpen.Text = "開く(&O)..."
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(237, 6)
        '
        'miFClose
        '
        Me.miFClose.Name = "miFClose"
        Me.miFClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.miFClose.Size = New System.Drawing.Size(240, 22)
        Me.miFClose.Text = "閉じる(&C)"
        '
        'miFSave
        '
        Me.miFSave.Image = CType(resources.GetObject("miFSave.Image"), System.Drawing.Image)
        Me.miFSave.ImageTransparentColor = System.Drawing.Color.Black
        Me.miFSave.Name = "miFSave"
        Me.miFSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.miFSave.Size = New System.Drawing.Size(240, 22)
        Me.miFSave.Text = "上書き保存(&S)"
        '
        'miFSaveName
        '
        Me.miFSaveName.Name = "miFSaveName"
        Me.miFSaveName.Size = New System.Drawing.Size(240, 22)
        Me.miFSaveName.Text = "名前を付けて保存(&A)..."
        '
        'miFReturn
        '
        Me.miFReturn.Name = "miFReturn"
        Me.miFReturn.Size = New System.Drawing.Size(240, 22)
        Me.miFReturn.Text = "復帰(&T)..."
        '
        'miFReplica
        '
        Me.miFReplica.Name = "miFReplica"
        Me.miFReplica.Size = New System.Drawing.Size(240, 22)
        Me.miFReplica.Text = "複製(&R)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(237, 6)
        '
        'miFInput
        '
        Me.miFInput.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miFInputUrl, Me.miFInputText, Me.miFInputImage})
        Me.miFInput.Name = "miFInput"
        Me.miFInput.Size = New System.Drawing.Size(240, 22)
        Me.miFInput.Text = "入力(&I)"
        '
        'miFInputUrl
        '
        Me.miFInputUrl.Name = "miFInputUrl"
        Me.miFInputUrl.Size = New System.Drawing.Size(164, 22)
        Me.miFInputUrl.Text = "URL入力(&U)..."
        '
        'miFInputText
        '
        Me.miFInputText.Name = "miFInputText"
        Me.miFInputText.Size = New System.Drawing.Size(164, 22)
        Me.miFInputText.Text = "テキスト入力(&T)..."
        '
        'miFInputImage
        '
        Me.miFInputImage.Name = "miFInputImage"
        Me.miFInputImage.Size = New System.Drawing.Size(164, 22)
        Me.miFInputImage.Text = "画像入力(&I)..."
        '
        'miFOutput
        '
        Me.miFOutput.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miFOutputUrl, Me.miFOutputHtml, Me.miFOutputImage})
        Me.miFOutput.Name = "miFOutput"
        Me.miFOutput.Size = New System.Drawing.Size(240, 22)
        Me.miFOutput.Text = "出力(&E)"
        '
        'miFOutputUrl
        '
        Me.miFOutputUrl.Name = "miFOutputUrl"
        Me.miFOutputUrl.Size = New System.Drawing.Size(163, 22)
        Me.miFOutputUrl.Text = "URL出力(&U)..."
        '
        'miFOutputHtml
        '
        Me.miFOutputHtml.Name = "miFOutputHtml"
        Me.miFOutputHtml.Size = New System.Drawing.Size(163, 22)
        Me.miFOutputHtml.Text = "HTML出力(&H)..."
        '
        'miFOutputImage
        '
        Me.miFOutputImage.Name = "miFOutputImage"
        Me.miFOutputImage.Size = New System.Drawing.Size(163, 22)
        Me.miFOutputImage.Text = "画像出力(&I)..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(237, 6)
        '
        'miFDataFile
        '
        Me.miFDataFile.Name = "miFDataFile"
        Me.miFDataFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.miFDataFile.Size = New System.Drawing.Size(240, 22)
        Me.miFDataFile.Text = "データファイル管理(&M)..."
        '
        'miFRecentSep
        '
        Me.miFRecentSep.Name = "miFRecentSep"
        Me.miFRecentSep.Size = New System.Drawing.Size(237, 6)
        '
        'miFRecent1
        '
        Me.miFRecent1.Name = "miFRecent1"
        Me.miFRecent1.Size = New System.Drawing.Size(240, 22)
        Me.miFRecent1.Text = "1 最近使用したファイル1"
        '
        'miFRecent2
        '
        Me.miFRecent2.Name = "miFRecent2"
        Me.miFRecent2.Size = New System.Drawing.Size(240, 22)
        Me.miFRecent2.Text = "2 最近使用したファイル2"
        '
        'miFRecent3
        '
        Me.miFRecent3.Name = "miFRecent3"
        Me.miFRecent3.Size = New System.Drawing.Size(240, 22)
        Me.miFRecent3.Text = "3 最近使用したファイル3"
        '
        'miFRecent4
        '
        Me.miFRecent4.Name = "miFRecent4"
        Me.miFRecent4.Size = New System.Drawing.Size(240, 22)
        Me.miFRecent4.Text = "4 最近使用したファイル4"
        '
        'miFRecent5
        '
        Me.miFRecent5.Name = "miFRecent5"
        Me.miFRecent5.Size = New System.Drawing.Size(240, 22)
        Me.miFRecent5.Text = "5 最近使用したファイル5"
        '
        'miFRecent6
        '
        Me.miFRecent6.Name = "miFRecent6"
        Me.miFRecent6.Size = New System.Drawing.Size(240, 22)
        Me.miFRecent6.Text = "6 最近使用したファイル6"
        '
        'miFRecent7
        '
        Me.miFRecent7.Name = "miFRecent7"
        Me.miFRecent7.Size = New System.Drawing.Size(240, 22)
        Me.miFRecent7.Text = "7 最近使用したファイル7"
        '
        'miFRecent8
        '
        Me.miFRecent8.Name = "miFRecent8"
        Me.miFRecent8.Size = New System.Drawing.Size(240, 22)
        Me.miFRecent8.Text = "8 最近使用したファイル8"
        '
        'miFRecent9
        '
        Me.miFRecent9.Name = "miFRecent9"
        Me.miFRecent9.Size = New System.Drawing.Size(240, 22)
        Me.miFRecent9.Text = "9 最近使用したファイル9"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(237, 6)
        '
        'miFExit
        '
        Me.miFExit.Name = "miFExit"
        Me.miFExit.Size = New System.Drawing.Size(240, 22)
        Me.miFExit.Text = "終了(&X)"
        '
        'miE
        '
        Me.miE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miESep})
        Me.miE.Name = "miE"
        Me.miE.Size = New System.Drawing.Size(60, 20)
        Me.miE.Text = "編集(&E)"
        '
        'miESep
        '
        Me.miESep.Name = "miESep"
        Me.miESep.Size = New System.Drawing.Size(57, 6)
        '
        'miA
        '
        Me.miA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miASep})
        Me.miA.Name = "miA"
        Me.miA.Size = New System.Drawing.Size(61, 20)
        Me.miA.Text = "操作(&A)"
        '
        'miASep
        '
        Me.miASep.Name = "miASep"
        Me.miASep.Size = New System.Drawing.Size(57, 6)
        '
        'miM
        '
        Me.miM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miMEdit, Me.miMSimu, Me.miMView, Me.miMNazo})
        Me.miM.Name = "miM"
        Me.miM.Size = New System.Drawing.Size(66, 20)
        Me.miM.Text = "モード(&M)"
        '
        'miMEdit
        '
        Me.miMEdit.Name = "miMEdit"
        Me.miMEdit.Size = New System.Drawing.Size(127, 22)
        Me.miMEdit.Text = "EDIT(&E)"
        '
        'miMSimu
        '
        Me.miMSimu.Name = "miMSimu"
        Me.miMSimu.Size = New System.Drawing.Size(127, 22)
        Me.miMSimu.Text = "SIMU(&S)"
        '
        'miMView
        '
        Me.miMView.Name = "miMView"
        Me.miMView.Size = New System.Drawing.Size(127, 22)
        Me.miMView.Text = "VIEW(&V)"
        '
        'miMNazo
        '
        Me.miMNazo.Name = "miMNazo"
        Me.miMNazo.Size = New System.Drawing.Size(127, 22)
        Me.miMNazo.Text = "NAZO(&N)"
        '
        'miT
        '
        Me.miT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miTSep})
        Me.miT.Name = "miT"
        Me.miT.Size = New System.Drawing.Size(66, 20)
        Me.miT.Text = "ツール(&T)"
        '
        'miTSep
        '
        Me.miTSep.Name = "miTSep"
        Me.miTSep.Size = New System.Drawing.Size(57, 6)
        '
        'miW
        '
        Me.miW.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miWCascade, Me.miWTileVertical, Me.miWTileHorizontal, Me.miWArrangeIcons})
        Me.miW.Name = "miW"
        Me.miW.Size = New System.Drawing.Size(83, 20)
        Me.miW.Text = "ウィンドウ(&W)"
        '
        'miWCascade
        '
        Me.miWCascade.Name = "miWCascade"
        Me.miWCascade.Size = New System.Drawing.Size(181, 22)
        Me.miWCascade.Text = "重ねて表示(&C)"
        '
        'miWTileVertical
        '
        Me.miWTileVertical.Name = "miWTileVertical"
        Me.miWTileVertical.Size = New System.Drawing.Size(181, 22)
        Me.miWTileVertical.Text = "左右に並べて表示(&V)"
        '
        'miWTileHorizontal
        '
        Me.miWTileHorizontal.Name = "miWTileHorizontal"
        Me.miWTileHorizontal.Size = New System.Drawing.Size(181, 22)
        Me.miWTileHorizontal.Text = "上下に並べて表示(&H)"
        '
        'miWArrangeIcons
        '
        Me.miWArrangeIcons.Name = "miWArrangeIcons"
        Me.miWArrangeIcons.Size = New System.Drawing.Size(181, 22)
        Me.miWArrangeIcons.Text = "アイコンの整列(&A)"
        '
        'miH
        '
        Me.miH.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miHOpenIPS, Me.ToolStripSeparator8, Me.miHOpenBBS, Me.miHAbout})
        Me.miH.Name = "miH"
        Me.miH.Size = New System.Drawing.Size(67, 20)
        Me.miH.Text = "ヘルプ(&H)"
        '
        'miHOpenIPS
        '
        Me.miHOpenIPS.Name = "miHOpenIPS"
        Me.miHOpenIPS.Size = New System.Drawing.Size(206, 22)
        Me.miHOpenIPS.Text = "IPSサイトを開く(&I)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(203, 6)
        '
        'miHOpenBBS
        '
        Me.miHOpenBBS.Name = "miHOpenBBS"
        Me.miHOpenBBS.Size = New System.Drawing.Size(206, 22)
        Me.miHOpenBBS.Text = "不具合報告・機能要望(&R)"
        '
        'miHAbout
        '
        Me.miHAbout.Name = "miHAbout"
        Me.miHAbout.Size = New System.Drawing.Size(206, 22)
        Me.miHAbout.Text = "バージョン情報(&A)..."
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.slblMessage, Me.slblChildCount})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 537)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(624, 24)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'slblMessage
        '
        Me.slblMessage.Name = "slblMessage"
        Me.slblMessage.Size = New System.Drawing.Size(591, 19)
        Me.slblMessage.Spring = True
        Me.slblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'slblChildCount
        '
        Me.slblChildCount.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.slblChildCount.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.slblChildCount.Name = "slblChildCount"
        Me.slblChildCount.Size = New System.Drawing.Size(18, 19)
        Me.slblChildCount.Text = "0"
        '
        'timAction
        '
        '
        'miFOpenFolder
        '
        Me.miFOpenFolder.Name = "miFOpenFolder"
        Me.miFOpenFolder.Size = New System.Drawing.Size(240, 22)
        Me.miFOpenFolder.Text = "フォルダを開く(&F)"
        '
        'miFOpenFolderSep
        '
        Me.miFOpenFolderSep.Name = "miFOpenFolderSep"
        Me.miFOpenFolderSep.Size = New System.Drawing.Size(237, 6)
        '
        'frmMDIParent
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 561)
        Me.Controls.Add(Me.mainMenu)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mainMenu
        Me.Name = "frmMDIParent"
        Me.Text = "IPSぷよシミュレータ"
        Me.mainMenu.ResumeLayout(False)
        Me.mainMenu.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents miH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miHAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miWArrangeIcons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miWCascade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miWTileVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miWTileHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents slblMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miFExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFSaveName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents miE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFInputUrl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFOutputHtml As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFOutputImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miFDataFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miASep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMSimu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMNazo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miHOpenIPS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miHOpenBBS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miFRecent1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFRecent2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFRecent3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFRecent4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFRecent5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFRecent6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFRecent7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFRecent8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFRecent9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miESep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents slblChildCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents miFReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFReplica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFInputText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miFOutputUrl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFInputImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFRecentSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents timAction As System.Windows.Forms.Timer
    Friend WithEvents miFOpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFOpenFolderSep As System.Windows.Forms.ToolStripSeparator

End Class
