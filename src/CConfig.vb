' Holds every user setting of the application as a tree of nested section objects whose fields
' carry their defaults, and persists that tree to and from one XML file. LoadXmlFile merges a file
' onto the current object: each value is looked up by tag name and passes the value already in
' memory as its default, so absent or unparsable entries leave that setting unchanged. SaveXmlFile
' writes the whole tree back under a config root with one child element per section, and writes
' list-valued sections as repeated settings elements carrying an index attribute. The private
' GetElementValue and WriteElement overloads convert Integer and Boolean values through ToString
' on save and TryParse on load, so saved text reads back to the same values. Neither loading nor
' saving raises ConfigChanged; callers announce changes through RaiseEventConfigChanged.
Imports System.Xml

Public Class CConfig

	''' <summary>
	''' Raised only through RaiseEventConfigChanged, so listeners learn of a change only when a
	''' caller explicitly announces it after editing or loading settings.
	''' </summary>
	Public Event ConfigChanged(ByVal sender As Object, ByVal e As System.EventArgs)

	''' <summary>
	''' Persisted as its integer value under app_start/new_child_form. The members after None count
	''' up from 0, so Edit is saved as 1 and RandomOrder as 3.
	''' </summary>
	Public Enum ENewChildFormType
		None = 0
		Edit
		TodayOrder
		RandomOrder
	End Enum

#Region "システム"

	''' <summary>
	''' Starts from the running application's title and version. LoadXmlFile overwrites these fields
	''' from the file, but SaveXmlFile ignores them and writes the running application's values
	''' instead.
	''' </summary>
	Public Class CVersion
		Public Title As String = App.Title
		Public Major As Integer = My.Application.Info.Version.Major
		Public Minor As Integer = My.Application.Info.Version.Minor
		Public Revision As Integer = My.Application.Info.Version.Revision
	End Class
	Public Version As New CVersion

	Public Class CSectionAppStart
		Public NewChildForm As ENewChildFormType = ENewChildFormType.Edit
	End Class
	Public AppStart As New CSectionAppStart

	''' <summary>
	''' Has no fields. Saving still writes an empty app_end element, and loading locates that
	''' element without reading anything from it.
	''' </summary>
	Public Class CSectionAppEnd
	End Class
	Public AppEnd As New CSectionAppEnd

	Public Class CSectionPuyo
		Public PlayerNo As Integer = 1
		Public NextCount As Integer = 2
	End Class
	Public Puyo As New CSectionPuyo

	''' <summary>
	''' The constructor fills the list with three built-in presets. A load replaces them only when
	''' the score element contains at least one settings child.
	''' </summary>
	Public Class CSectionScore
		Public ScoreBonusList As New List(Of CScoreBonus)

		Public Sub New()
			SetDefault()
		End Sub

		Public Sub SetDefault()
			' Clearing first means a call on a populated list resets it to exactly the presets
			' instead of appending after the existing entries.
			With ScoreBonusList
				.Clear()
				.Add(CScoreBonus.DefaultACPuyo1)
				.Add(CScoreBonus.DefaultACPuyo2CPU)
				.Add(CScoreBonus.DefaultACPuyo2VS)
			End With
		End Sub
	End Class
	Public Score As New CSectionScore

	Public Class CSectionEdit
		Public UseKey As Boolean = True
		Public UseMouse As Boolean = True
	End Class
	Public Edit As New CSectionEdit

	Public Class CSectionSimu
		Public HiddenOrder As Boolean = False
		''' <summary>
		''' LoadXmlFile writes into this object's fields in place through With rather than assigning
		''' a new CRandomOrder, so the field must hold an instance before a load.
		''' </summary>
		Public RandomOrder As CRandomOrder = CRandomOrder.DefaultACPuyo2
		Public OjyamaFall As New COjyamaFallSettings
	End Class
	Public Simu As New CSectionSimu

	Public Class CSectionView
		Public PlaybackSpeed As Integer = 100
	End Class
	Public View As New CSectionView

	''' <summary>
	''' Stays empty here; the CConfig constructor adds the five default names.
	''' </summary>
	Public Class CSectionMeta
		Public DefaultMetaNameList As New List(Of String)
	End Class
	Public Meta As New CSectionMeta

	''' <summary>
	''' Works like CSectionScore. The constructor installs three presets, and a load replaces them
	''' only when at least one settings element is found under output.
	''' </summary>
	Public Class CSectionOutput
		Public OutputHtmlList As New List(Of COutputHtml)

		Public Sub New()
			SetDefault()
		End Sub

		Public Sub SetDefault()
			With OutputHtmlList
				.Clear()
				.Add(COutputHtml.DefaultOutputHtmlText)
				.Add(COutputHtml.DefaultOutputHtmlNoImage)
				.Add(COutputHtml.DefaultOutputHtmlImage)
			End With
		End Sub
	End Class
	Public Output As New CSectionOutput

	''' <summary>
	''' Command is read and written as plain text, and no {url} substitution happens in this class.
	''' FilePath goes through the path helpers, so it is stored relative to the application folder
	''' when it lies inside it.
	''' </summary>
	Public Class CSectionWeb
		Public DefaultBrowser As Boolean = True
		Public FilePath As String = ""
		Public Command As String = "{url}"
	End Class
	Public Web As New CSectionWeb

	''' <summary>
	''' Works like CSectionScore with four presets. A load replaces them only when the site element
	''' has at least one settings child.
	''' </summary>
	Public Class CSectionSite
		Public SiteList As New List(Of CPuyoSimuSite)

		Public Sub New()
			SetDefault()
		End Sub

		Public Sub SetDefault()
			With SiteList
				.Clear()
				.Add(CPuyoSimuSite.DefaultIpsKarouJp)
				.Add(CPuyoSimuSite.DefaultPuyoPCom)
				.Add(CPuyoSimuSite.DefaultInosendoCom)
				.Add(CPuyoSimuSite.DefaultMattulwan)
			End With
		End Sub
	End Class
	Public Site As New CSectionSite

	''' <summary>
	''' Supplies the chip bitmap used for drawing. That bitmap is either the embedded resource or an
	''' image loaded lazily from ImageFilePath; when the file cannot be used, the class falls back
	''' to the resource and switches DefaultImage back on.
	''' </summary>
	Public Class CSectionSkin

		Private mDefaultImage As Boolean = True
		''' <summary>
		''' Created once per section instance from the resources, and the same object is handed out
		''' on every get.
		''' </summary>
		Private mDefaultImageBitmap16 As Bitmap = My.Resources.chip

		Private mImageFilePath As String = ""
		''' <summary>
		''' Cache for the file-based image. Nothing means not loaded yet, and the ImageBitmap16
		''' getter fills it on first use.
		''' </summary>
		Private mImageBitmap16 As Bitmap

		''' <summary>
		''' Persisted as draw_size independently of the bitmap; nothing in this class scales the
		''' image to this value.
		''' </summary>
		Public DrawSize As Integer = 16

		'DefaultImage
		Public Property DefaultImage() As Boolean
			Get
				Return mDefaultImage
			End Get
			Set(ByVal value As Boolean)
				mDefaultImage = value
			End Set
		End Property

		'ImageFilePath
		Public Property ImageFilePath() As String
			Get
				Return mImageFilePath
			End Get
			Set(ByVal value As String)
				' Changing the path does not clear mImageBitmap16, so a previously cached image
				' keeps being returned until ImageBitmap16 is set to Nothing.
				mImageFilePath = value
			End Set
		End Property

		'DefaultImageBitmap16
		Public ReadOnly Property DefaultImageBitmap16() As Bitmap
			Get
				Return mDefaultImageBitmap16
			End Get
		End Property

		'ImageBitmap16
		Public Property ImageBitmap16() As Bitmap
			Get
				' With DefaultImage on, neither the cache nor the file path is consulted.
				If mDefaultImage Then
					Return mDefaultImageBitmap16
				Else
					' Storing the result makes the file load happen once. After a failed load
					' GetBitmap has set mDefaultImage, so the next get takes the first branch. The
					' resource bitmap is also stored in the cache, so turning DefaultImage off
					' again later still returns the resource until the cache is reset.
					mImageBitmap16 = GetBitmap(mImageBitmap16, mImageFilePath, mDefaultImageBitmap16)
					Return mImageBitmap16
				End If
			End Get

			Set(ByVal value As Bitmap)
				' Assigning Nothing clears the cache, so the next get with DefaultImage off
				' reloads from ImageFilePath.
				mImageBitmap16 = value
			End Set
		End Property

#Region "関数"

		'Bitmapを取得する
		Private Function GetBitmap(ByVal nowBitmap As Bitmap, ByVal nowFilePath As String, ByVal defaultBitmap As Bitmap) As Bitmap
			' A cached bitmap is returned untouched. Otherwise the image is loaded from
			' nowFilePath. An empty path, a missing file or any load error sets mDefaultImage and
			' returns defaultBitmap instead.
			If Not nowBitmap Is Nothing Then
				Return nowBitmap
			End If

			If (nowFilePath.Length > 0) AndAlso (My.Computer.FileSystem.FileExists(nowFilePath)) Then
				Try
					' Copying into a new Bitmap and disposing the file-backed one releases the
					' file, which GDI+ keeps locked for the lifetime of a Bitmap created from a
					' path.
					Using image As New Bitmap(nowFilePath)
						Return New Bitmap(image)
					End Using
				Catch ex As Exception
					mDefaultImage = True
					Return defaultBitmap
				End Try
			Else
				mDefaultImage = True
				Return defaultBitmap
			End If
		End Function

#End Region

	End Class
	Public Skin As New CSectionSkin

#End Region

	Public KeyConfig As New CKeyConfig

#Region "セキュリティ"

	''' <summary>
	''' Plain limits persisted under the safety element; nothing in this class checks values against
	''' them.
	''' </summary>
	Public Class CSectionSafety
		Public ConfirmSaveMessage As Boolean = True
		Public OpenFileCountMax As Integer = 16
		Public WebOrderCountMax As Integer = 32
		Public InputTextFieldLineMax As Integer = 100
	End Class
	Public Safety As New CSectionSafety

#End Region

#Region "ファイル"

	Public Class CSectionFile
		Public SaveLogFile As Boolean = True
		Public MakeBackup As Boolean = True
		Public BackupCount As Integer = 3
		Public RecentFileCount As Integer = 8
	End Class
	Public File As New CSectionFile

#End Region

#Region "その他"

	''' <summary>
	''' Written to the file only when True. When it is False no etc element is saved, and a later
	''' load keeps whatever value is in memory, which for a new instance is False.
	''' </summary>
	Public Class CSectionEtc
		Public ShowMenuItemOpenFolder As Boolean = False
	End Class
	Public Etc As New CSectionEtc

#End Region

#Region "関数"

	'コンストラクタ
	Public Sub New()
		' Default metadata names live here rather than in CSectionMeta. A load that finds a meta
		' element clears them first.
		With Meta
			Me.Meta.DefaultMetaNameList.Add("タイトル")
			Me.Meta.DefaultMetaNameList.Add("作成者")
			Me.Meta.DefaultMetaNameList.Add("作成日")
			Me.Meta.DefaultMetaNameList.Add("説明")
			Me.Meta.DefaultMetaNameList.Add("タグ")
		End With

		' Replaces the New CKeyConfig from the field initializer with the default key set.
		' LoadXmlFile later edits the Text of each entry on this object in place.
		KeyConfig = CKeyConfig.DefaultKeyConfig
	End Sub

	'ConfigChanged イベントを発生
	Public Sub RaiseEventConfigChanged()
		RaiseEvent ConfigChanged(Me, New EventArgs)
	End Sub

	'XMLファイル読込
	Public Function LoadXmlFile(ByVal filePath As String) As Boolean

		' Returns False only for a missing file. A file that is not well-formed XML makes
		' xmlDoc.Load throw before any setting is touched, and that exception reaches the caller.
		If My.Computer.FileSystem.FileExists(filePath) = False Then
			Return False
		End If

		Dim xmlDoc As New XmlDocument
		' Clearing the resolver stops Load from fetching external DTDs or entities that the file
		' refers to.
		xmlDoc.XmlResolver = Nothing
		xmlDoc.Load(filePath)

		' Every section below follows one pattern. It finds the section's element anywhere under
		' the root, skips the section when that element is absent, and passes each current field
		' as the default. GetElementsByTagName searches all descendants, so the first element with
		' a given name in document order wins, even when it is nested.
		With xmlDoc.DocumentElement

			'version
			Dim version As XmlElement = GetElement(xmlDoc.DocumentElement, "version")
			If Not version Is Nothing Then
				Me.Version.Title = GetElementValue(version, "title", Me.Version.Title)
				Me.Version.Major = GetElementValue(version, "major", Me.Version.Major)
				Me.Version.Minor = GetElementValue(version, "minor", Me.Version.Minor)
				Me.Version.Revision = GetElementValue(version, "revision", Me.Version.Revision)
			End If

			'起動・終了
			Dim appStart As XmlElement = GetElement(xmlDoc.DocumentElement, "app_start")
			If Not appStart Is Nothing Then
				Try
					' The stored integer is cast to the enum, so for example a stored 2 gives
					' TodayOrder. Text that does not parse as an integer falls back to the current
					' setting through the Integer overload.
					Me.AppStart.NewChildForm = CType(GetElementValue(appStart, "new_child_form", CInt(Me.AppStart.NewChildForm)), ENewChildFormType)
				Catch ex As Exception
				End Try
			End If
			' The element is located but not read, matching the field-less CSectionAppEnd.
			Dim appEnd As XmlElement = GetElement(xmlDoc.DocumentElement, "app_end")

			'ぷよ
			Dim puyo As XmlElement = GetElement(xmlDoc.DocumentElement, "puyo")
			If Not puyo Is Nothing Then
				Me.Puyo.PlayerNo = GetElementValue(puyo, "player_no", Me.Puyo.PlayerNo)
				Me.Puyo.NextCount = GetElementValue(puyo, "next_count", Me.Puyo.NextCount)
			End If

			'得点
			Dim score As XmlElement = GetElementScore(xmlDoc.DocumentElement, "score", Me.Score)

			'編集モード
			Dim editMode As XmlElement = GetElement(xmlDoc.DocumentElement, "edit_mode")
			If Not editMode Is Nothing Then
				Me.Edit.UseKey = GetElementValue(editMode, "use_key", Me.Edit.UseKey)
				Me.Edit.UseMouse = GetElementValue(editMode, "use_mouse", Me.Edit.UseMouse)
			End If

			'シュミレート
			Dim simuMode As XmlElement = GetElement(xmlDoc.DocumentElement, "simu_mode")
			If Not simuMode Is Nothing Then
				Me.Simu.HiddenOrder = GetElementValue(simuMode, "hidden_order", Me.Simu.HiddenOrder)

				' random_order and ojyama_fall are searched only inside simu_mode, so they are
				' ignored when simu_mode is absent.
				Dim randomOrder As XmlElement = GetElement(simuMode, "random_order")
				If Not randomOrder Is Nothing Then
					With Me.Simu.RandomOrder
						.Title = GetElementValue(randomOrder, "title", .Title)
						.UseRed = GetElementValue(randomOrder, "use_red", .UseRed)
						.UseGreen = GetElementValue(randomOrder, "use_green", .UseGreen)
						.UseBlue = GetElementValue(randomOrder, "use_blue", .UseBlue)
						.UseYellow = GetElementValue(randomOrder, "use_yellow", .UseYellow)
						.UsePurple = GetElementValue(randomOrder, "use_purple", .UsePurple)
						.UseColor = GetElementValue(randomOrder, "use_color", .UseColor)
						.MakeCount = GetElementValue(randomOrder, "make_count", .MakeCount)
						.CorrectCount = GetElementValue(randomOrder, "correct_count", .CorrectCount)
						.LimitColor = GetElementValue(randomOrder, "limit_color", .LimitColor)
						.LimitCount = GetElementValue(randomOrder, "limit_count", .LimitCount)
					End With
				End If

				Dim ojyamaFall As XmlElement = GetElement(simuMode, "ojyama_fall")
				If Not ojyamaFall Is Nothing Then
					With Me.Simu.OjyamaFall
						.Count1Min = GetElementValue(ojyamaFall, "count1_min", .Count1Min)
						.Count1Max = GetElementValue(ojyamaFall, "count1_max", .Count1Max)
						.Count2Min = GetElementValue(ojyamaFall, "count2_min", .Count2Min)
						.Count2Max = GetElementValue(ojyamaFall, "count2_max", .Count2Max)
						.Count3Min = GetElementValue(ojyamaFall, "count3_min", .Count3Min)
						.Count3Max = GetElementValue(ojyamaFall, "count3_max", .Count3Max)
						' counts_text is handled like any other string, so an empty counts_text
						' element loads as an empty string rather than keeping the current text.
						.CountsText = GetElementValue(ojyamaFall, "counts_text", .CountsText)
					End With
				End If
			End If

			'ビューモード
			Dim viewMode As XmlElement = GetElement(xmlDoc.DocumentElement, "view_mode")
			If Not viewMode Is Nothing Then
				Me.View.PlaybackSpeed = GetElementValue(viewMode, "playback_speed", Me.View.PlaybackSpeed)
			End If

			'メタデータ
			Dim meta As XmlElement = GetElement(xmlDoc.DocumentElement, "meta")
			If Not meta Is Nothing Then
				With Me.Meta.DefaultMetaNameList
					' The list is cleared as soon as a meta element exists, even one with no
					' default_meta children. A file containing an empty meta element therefore
					' yields an empty list, while a file with no meta element keeps the five
					' constructor defaults.
					.Clear()
					Dim list As XmlNodeList = meta.GetElementsByTagName("default_meta")
					' Names are added in document order, and the index attributes written by
					' SaveXmlFile are not read.
					For Each elem As XmlElement In list
						Dim defaultMeta As String = elem.InnerText
						.Add(defaultMeta)
					Next
				End With
			End If

			'出力
			Dim outputHtml As XmlElement = GetElementOutputHtml(xmlDoc.DocumentElement, "output", Me.Output)

			'Web
			Dim web As XmlElement = GetElement(xmlDoc.DocumentElement, "web")
			If Not web Is Nothing Then
				Me.Web.DefaultBrowser = GetElementValue(web, "default_browser", Me.Web.DefaultBrowser)
				' GetPathElementValue turns a stored relative path into an absolute one before it
				' lands in the setting.
				Me.Web.FilePath = GetPathElementValue(web, "file_path", Me.Web.FilePath)
				Me.Web.Command = GetElementValue(web, "command", Me.Web.Command)
			End If

			'サイト
			Dim site As XmlElement = GetElementSite(xmlDoc.DocumentElement, "site", Me.Site)

			'スキン
			Dim skin As XmlElement = GetElement(xmlDoc.DocumentElement, "skin")
			If Not skin Is Nothing Then
				Me.Skin.DefaultImage = GetElementValue(skin, "default_image", Me.Skin.DefaultImage)
				Me.Skin.ImageFilePath = GetPathElementValue(skin, "image_file_path", Me.Skin.ImageFilePath)
				Me.Skin.DrawSize = GetElementValue(skin, "draw_size", Me.Skin.DrawSize)
			End If

			'キー設定
			Dim keyConfig As XmlElement = GetElement(xmlDoc.DocumentElement, "key_config")
			If Not keyConfig Is Nothing Then
				' Only the Text of each key entry is persisted, and each entry is read and written
				' under its own element name.
				With Me.KeyConfig
					.ModeChange.Text = GetElementValue(keyConfig, "mode_change", .ModeChange.Text)
					.EditSelect.Text = GetElementValue(keyConfig, "edit_select", .EditSelect.Text)
					.EditPlay.Text = GetElementValue(keyConfig, "edit_play", .EditPlay.Text)
					.EditAction.Text = GetElementValue(keyConfig, "edit_action", .EditAction.Text)
					.EditField.Text = GetElementValue(keyConfig, "edit_field", .EditField.Text)
					.EditOrder.Text = GetElementValue(keyConfig, "edit_order", .EditOrder.Text)
					.SimuPlay.Text = GetElementValue(keyConfig, "simu_play", .SimuPlay.Text)
					.SimuAction.Text = GetElementValue(keyConfig, "simu_action", .SimuAction.Text)
					.ViewPlay.Text = GetElementValue(keyConfig, "view_play", .ViewPlay.Text)
					.ViewAction.Text = GetElementValue(keyConfig, "view_action", .ViewAction.Text)
					.NazoPlay.Text = GetElementValue(keyConfig, "nazo_play", .NazoPlay.Text)
					.NazoAction.Text = GetElementValue(keyConfig, "nazo_action", .NazoAction.Text)
				End With
			End If

			'セキュリティ
			Dim safety As XmlElement = GetElement(xmlDoc.DocumentElement, "safety")
			If Not safety Is Nothing Then
				Me.Safety.ConfirmSaveMessage = GetElementValue(safety, "confirm_save_message", Me.Safety.ConfirmSaveMessage)
				Me.Safety.WebOrderCountMax = GetElementValue(safety, "web_order_count_max", Me.Safety.WebOrderCountMax)
				Me.Safety.OpenFileCountMax = GetElementValue(safety, "open_file_count_max", Me.Safety.OpenFileCountMax)
				Me.Safety.InputTextFieldLineMax = GetElementValue(safety, "input_text_field_line_max", Me.Safety.InputTextFieldLineMax)
			End If

			'ファイル
			Dim file As XmlElement = GetElement(xmlDoc.DocumentElement, "file")
			If Not file Is Nothing Then
				Me.File.SaveLogFile = GetElementValue(file, "save_log_file", Me.File.SaveLogFile)
				Me.File.MakeBackup = GetElementValue(file, "make_backup", Me.File.MakeBackup)
				Me.File.BackupCount = GetElementValue(file, "backup_count", Me.File.BackupCount)
				Me.File.RecentFileCount = GetElementValue(file, "recent_file_count", Me.File.RecentFileCount)
			End If

			'その他
			Dim etc As XmlElement = GetElement(xmlDoc.DocumentElement, "etc")
			If Not etc Is Nothing Then
				Me.Etc.ShowMenuItemOpenFolder = GetElementValue(etc, "show_menu_item_open_folder", Me.Etc.ShowMenuItemOpenFolder)
			End If

		End With

		' Reaching here means the document parsed. Individual values that failed to parse have
		' silently kept their previous settings.
		Return True

	End Function

	'XMLファイル保存
	Public Function SaveXmlFile(ByVal filePath As String) As Boolean

		'フォルダがなければ作成
		Dim dirPath As String = System.IO.Path.GetDirectoryName(filePath)
		' GetDirectoryName returns an empty string for a bare file name such as config.xml. In
		' that case no folder is created and the file is written relative to the current
		' directory.
		If dirPath.Length > 0 Then
			If Not My.Computer.FileSystem.DirectoryExists(dirPath) Then
				My.Computer.FileSystem.CreateDirectory(dirPath)
			End If
		End If

		'XMLを作る
		Dim xmlSetting As New XmlWriterSettings
		' XmlWriter.Create on a path creates or overwrites that file, here as UTF-8 with tab
		' indentation.
		xmlSetting.Encoding = System.Text.Encoding.UTF8
		xmlSetting.Indent = True
		xmlSetting.IndentChars = ControlChars.Tab

		'XMLファイルに書き込む
		Using xmlWr As XmlWriter = XmlWriter.Create(filePath, xmlSetting)

			'node:config
			xmlWr.WriteStartElement("config")

			' Element order does not matter to LoadXmlFile, which looks each element up by name;
			' the order only shapes how the file reads.
			With Me

				'node:version
				With .Version
					xmlWr.WriteStartElement("version")
					' The running application's title and version are written rather than the
					' Version fields, so any load followed by a save stamps the file with the
					' current version.
					Me.WriteElement(xmlWr, "title", App.Title)
					Me.WriteElement(xmlWr, "major", My.Application.Info.Version.Major)
					Me.WriteElement(xmlWr, "minor", My.Application.Info.Version.Minor)
					Me.WriteElement(xmlWr, "revision", My.Application.Info.Version.Revision)
					xmlWr.WriteEndElement()
				End With

				'node:app_start
				With .AppStart
					xmlWr.WriteStartElement("app_start")
					' Stored as the enum's integer value, which LoadXmlFile casts back.
					Me.WriteElement(xmlWr, "new_child_form", CType(.NewChildForm, Integer).ToString)
					xmlWr.WriteEndElement()
				End With

				'node:app_end
				With .AppEnd
					xmlWr.WriteStartElement("app_end")
					xmlWr.WriteEndElement()
				End With

				'node:puyo
				With .Puyo
					xmlWr.WriteStartElement("puyo")
					Me.WriteElement(xmlWr, "player_no", .PlayerNo)
					Me.WriteElement(xmlWr, "next_count", .NextCount)
					xmlWr.WriteEndElement()
				End With

				'node:score
				With .Score
					xmlWr.WriteStartElement("score")
					Me.WriteElementScore(xmlWr, .ScoreBonusList)
					xmlWr.WriteEndElement()
				End With

				'node:edit_mode
				With .Edit
					xmlWr.WriteStartElement("edit_mode")
					Me.WriteElement(xmlWr, "use_key", .UseKey)
					Me.WriteElement(xmlWr, "use_mouse", .UseMouse)
					xmlWr.WriteEndElement()
				End With

				'node:simu_mode
				With .Simu
					' random_order and ojyama_fall are nested inside simu_mode. Each has its own
					' WriteEndElement, and the final one closes simu_mode itself.
					xmlWr.WriteStartElement("simu_mode")
					Me.WriteElement(xmlWr, "hidden_order", .HiddenOrder)
					Dim rand As CRandomOrder = .RandomOrder
					xmlWr.WriteStartElement("random_order")
					Me.WriteElement(xmlWr, "title", rand.Title)
					Me.WriteElement(xmlWr, "use_red", rand.UseRed)
					Me.WriteElement(xmlWr, "use_green", rand.UseGreen)
					Me.WriteElement(xmlWr, "use_blue", rand.UseBlue)
					Me.WriteElement(xmlWr, "use_yellow", rand.UseYellow)
					Me.WriteElement(xmlWr, "use_purple", rand.UsePurple)
					Me.WriteElement(xmlWr, "use_color", rand.UseColor)
					Me.WriteElement(xmlWr, "make_count", rand.MakeCount)
					Me.WriteElement(xmlWr, "correct_count", rand.CorrectCount)
					Me.WriteElement(xmlWr, "limit_color", rand.LimitColor)
					Me.WriteElement(xmlWr, "limit_count", rand.LimitCount)
					xmlWr.WriteEndElement()
					Dim ojyamaFall As COjyamaFallSettings = .OjyamaFall
					xmlWr.WriteStartElement("ojyama_fall")
					Me.WriteElement(xmlWr, "count1_min", ojyamaFall.Count1Min)
					Me.WriteElement(xmlWr, "count1_max", ojyamaFall.Count1Max)
					Me.WriteElement(xmlWr, "count2_min", ojyamaFall.Count2Min)
					Me.WriteElement(xmlWr, "count2_max", ojyamaFall.Count2Max)
					Me.WriteElement(xmlWr, "count3_min", ojyamaFall.Count3Min)
					Me.WriteElement(xmlWr, "count3_max", ojyamaFall.Count3Max)
					Me.WriteElement(xmlWr, "counts_text", ojyamaFall.CountsText)
					xmlWr.WriteEndElement()
					xmlWr.WriteEndElement()
				End With

				'node:view_mode
				With .View
					xmlWr.WriteStartElement("view_mode")
					Me.WriteElement(xmlWr, "playback_speed", .PlaybackSpeed)
					xmlWr.WriteEndElement()
				End With

				'node:meta
				With .Meta
					xmlWr.WriteStartElement("meta")
					With .DefaultMetaNameList
						Dim count As Integer = .Count
						For i As Integer = 0 To count - 1
							' Each name carries its list position as an index attribute, which is
							' informational only because loading relies on document order.
							Me.WriteElement(xmlWr, "default_meta", .Item(i).ToString, "index", i.ToString)
						Next
					End With
					xmlWr.WriteEndElement()
				End With

				'node:output
				With .Output
					xmlWr.WriteStartElement("output")
					Me.WriteElementOutputHtml(xmlWr, .OutputHtmlList)
					xmlWr.WriteEndElement()
				End With

				'node:web
				With .Web
					xmlWr.WriteStartElement("web")
					Me.WriteElement(xmlWr, "default_browser", .DefaultBrowser)
					' Stored relative to the application folder when the path lies inside it; see
					' WritePathElement.
					Me.WritePathElement(xmlWr, "file_path", .FilePath)
					Me.WriteElement(xmlWr, "command", .Command)
					xmlWr.WriteEndElement()
				End With

				'node:site
				With .Site
					xmlWr.WriteStartElement("site")
					Me.WriteElementSite(xmlWr, .SiteList)
					xmlWr.WriteEndElement()
				End With

				'node:skin
				With .Skin
					xmlWr.WriteStartElement("skin")
					Me.WriteElement(xmlWr, "default_image", .DefaultImage)
					Me.WritePathElement(xmlWr, "image_file_path", .ImageFilePath)
					Me.WriteElement(xmlWr, "draw_size", .DrawSize)
					xmlWr.WriteEndElement()
				End With

				'node:key_config
				With .KeyConfig
					xmlWr.WriteStartElement("key_config")
					Me.WriteElement(xmlWr, "mode_change", .ModeChange.Text)
					Me.WriteElement(xmlWr, "edit_select", .EditSelect.Text)
					Me.WriteElement(xmlWr, "edit_play", .EditPlay.Text)
					Me.WriteElement(xmlWr, "edit_action", .EditAction.Text)
					Me.WriteElement(xmlWr, "edit_field", .EditField.Text)
					Me.WriteElement(xmlWr, "edit_order", .EditOrder.Text)
					Me.WriteElement(xmlWr, "simu_play", .SimuPlay.Text)
					Me.WriteElement(xmlWr, "simu_action", .SimuAction.Text)
					Me.WriteElement(xmlWr, "view_play", .ViewPlay.Text)
					Me.WriteElement(xmlWr, "view_action", .ViewAction.Text)
					Me.WriteElement(xmlWr, "nazo_play", .NazoPlay.Text)
					Me.WriteElement(xmlWr, "nazo_action", .NazoAction.Text)
					xmlWr.WriteEndElement()
				End With

				'node:safety
				With .Safety
					xmlWr.WriteStartElement("safety")
					Me.WriteElement(xmlWr, "confirm_save_message", .ConfirmSaveMessage)
					Me.WriteElement(xmlWr, "web_order_count_max", .WebOrderCountMax)
					Me.WriteElement(xmlWr, "open_file_count_max", .OpenFileCountMax)
					Me.WriteElement(xmlWr, "input_text_field_line_max", .InputTextFieldLineMax)
					xmlWr.WriteEndElement()
				End With

				'node:file
				With .File
					xmlWr.WriteStartElement("file")
					Me.WriteElement(xmlWr, "save_log_file", .SaveLogFile)
					Me.WriteElement(xmlWr, "make_backup", .MakeBackup)
					Me.WriteElement(xmlWr, "backup_count", .BackupCount)
					Me.WriteElement(xmlWr, "recent_file_count", .RecentFileCount)
					xmlWr.WriteEndElement()
				End With

				'node:etc
				With .Etc
					' When the flag is False the whole etc element is omitted, and loading then
					' leaves the in-memory value as it is.
					If .ShowMenuItemOpenFolder Then
						xmlWr.WriteStartElement("etc")
						Me.WriteElement(xmlWr, "show_menu_item_open_folder", .ShowMenuItemOpenFolder)
						xmlWr.WriteEndElement()
					End If
				End With

			End With

			'/node:config
			xmlWr.WriteEndElement()

		End Using

		' Folder creation and write errors surface as exceptions, so the method has no path that
		' returns False.
		Return True

	End Function

	'XMLファイル読み込み（得点）
	Private Function GetElementScore(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal score As CConfig.CSectionScore) As XmlElement

		' Rebuilds score.ScoreBonusList from the settings children of the named element. The list
		' is cleared only when at least one settings element exists, so an empty or missing score
		' element keeps the constructor presets. For example, two settings children leave exactly
		' those two bonuses in document order.
		Dim scoreElement As XmlElement = GetElement(parentElement, elementName)

		If Not scoreElement Is Nothing Then
			Dim nodeList As XmlNodeList = scoreElement.GetElementsByTagName("settings")
			If nodeList.Count > 0 Then
				score.ScoreBonusList.Clear()
			End If
			For Each xml As XmlElement In nodeList
				' Each entry starts from a fresh CScoreBonus, so a missing child element takes
				' that class's own initial value, not the value of the preset being replaced.
				Dim scoreBonus As New CScoreBonus
				With scoreBonus
					.Title = GetElementValue(xml, "title", .Title)
					.PuyoScore = GetElementValue(xml, "puyo_score", .PuyoScore)
					.OjyamaScore = GetElementValue(xml, "ojyama_score", .OjyamaScore)
					.KataScore = GetElementValue(xml, "kata_score", .KataScore)
					.IppatuScore = GetElementValue(xml, "ippatu_score", .IppatuScore)
					.IppatuBonus = GetElementValue(xml, "ippatu_bonus", .IppatuBonus)
					' The bonus tables and yokoku are persisted only through their DataText
					' strings.
					.BonusA.DataText = GetElementValue(xml, "bonus_a", .BonusA.DataText)
					.BonusB.DataText = GetElementValue(xml, "bonus_b", .BonusB.DataText)
					.BonusC.DataText = GetElementValue(xml, "bonus_c", .BonusC.DataText)
					.BonusD.DataText = GetElementValue(xml, "bonus_d", .BonusD.DataText)
					.Rate = GetElementValue(xml, "rate", .Rate)
					.Yokoku.DataText = GetElementValue(xml, "yokoku", .Yokoku.DataText)
				End With
				score.ScoreBonusList.Add(scoreBonus)
			Next
		End If

		Return scoreElement
	End Function

	'XMLファイル読み込み（出力.HTML）
	Private Function GetElementOutputHtml(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal output As CConfig.CSectionOutput) As XmlElement

		' Same rebuild rule as GetElementScore: the output list is replaced only when at least one
		' settings element is present, and entries follow document order.
		Dim outputHtmlElement As XmlElement = GetElement(parentElement, elementName)

		If Not outputHtmlElement Is Nothing Then
			Dim nodeList As XmlNodeList = outputHtmlElement.GetElementsByTagName("settings")
			If nodeList.Count > 0 Then
				output.OutputHtmlList.Clear()
			End If
			For Each xml As XmlElement In nodeList
				' Each entry starts from a new COutputHtml, so children missing from the file keep
				' that object's initial values.
				Dim outputHtml As New COutputHtml
				With outputHtml
					.Title = GetElementValue(xml, "title", .Title)
					.PuyoDataText = GetElementValue(xml, "puyo", .PuyoDataText)
					.WallDataText = GetElementValue(xml, "wall", .WallDataText)
					.NumDataText = GetElementValue(xml, "number", .NumDataText)
					.DirDataText = GetElementValue(xml, "direction", .DirDataText)
					.EndDataText = GetElementValue(xml, "end_flag", .EndDataText)
					.UseDataText = GetElementValue(xml, "use", .UseDataText)
					.ImageExt = GetElementValue(xml, "image_ext", .ImageExt)
					.ImageFront = GetElementValue(xml, "image_front", .ImageFront)
					.ImageBack = GetElementValue(xml, "image_back", .ImageBack)
					.FieldFirst = GetElementValue(xml, "field_first", .FieldFirst)
					.FieldLast = GetElementValue(xml, "field_last", .FieldLast)
					.FieldRowFirst = GetElementValue(xml, "field_row_first", .FieldRowFirst)
					.FieldRowLast = GetElementValue(xml, "field_row_last", .FieldRowLast)
					.FieldColFirst = GetElementValue(xml, "field_col_first", .FieldColFirst)
					.FieldColLast = GetElementValue(xml, "field_col_last", .FieldColLast)
					.OrderFirst = GetElementValue(xml, "order_first", .OrderFirst)
					.OrderLast = GetElementValue(xml, "order_last", .OrderLast)
					.OrderLineFirst = GetElementValue(xml, "order_line_first", .OrderLineFirst)
					.OrderLineLast = GetElementValue(xml, "order_line_last", .OrderLineLast)
					.OrderNoFront = GetElementValue(xml, "order_no_front", .OrderNoFront)
					.OrderNoBack = GetElementValue(xml, "order_no_back", .OrderNoBack)
					.OrderColorFront = GetElementValue(xml, "order_color_front", .OrderColorFront)
					.OrderColorBack = GetElementValue(xml, "order_color_back", .OrderColorBack)
					.OrderPutFront = GetElementValue(xml, "order_put_front", .OrderPutFront)
					.OrderPutBack = GetElementValue(xml, "order_put_back", .OrderPutBack)
				End With
				output.OutputHtmlList.Add(outputHtml)
			Next
		End If

		Return outputHtmlElement
	End Function

	'XMLファイル読み込み（サイト）
	Private Function GetElementSite(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal site As CConfig.CSectionSite) As XmlElement

		' Same rebuild rule as GetElementScore, applied to the site list, with each entry starting
		' from a new CPuyoSimuSite.
		Dim siteElement As XmlElement = GetElement(parentElement, elementName)

		If Not siteElement Is Nothing Then
			Dim nodeList As XmlNodeList = siteElement.GetElementsByTagName("settings")
			If nodeList.Count > 0 Then
				site.SiteList.Clear()
			End If
			For Each xml As XmlElement In nodeList
				Dim cps As New CPuyoSimuSite
				With cps
					.Title = GetElementValue(xml, "title", .Title)
					.URL = GetElementValue(xml, "url", .URL)
					.EditURL = GetElementValue(xml, "edit", .EditURL)
					.SimuURL = GetElementValue(xml, "simu", .SimuURL)
					.ViewURL = GetElementValue(xml, "view", .ViewURL)
					.NazoURL = GetElementValue(xml, "nazo", .NazoURL)
					Try
						' data_type is stored as the EDataType integer. Text that does not parse
						' as an integer keeps the value the new CPuyoSimuSite started with.
						.DataType = CType(GetElementValue(xml, "data_type", CInt(.DataType)), CPuyoSimuSite.EDataType)
					Catch ex As Exception
					End Try
					.Delimiter = GetElementValue(xml, "delimiter", .Delimiter)
				End With

				site.SiteList.Add(cps)
			Next
		End If

		Return siteElement
	End Function

#End Region

#Region "XML関数"

	'ファイルが存在する
	Private Function FileExists(ByVal filePath As String) As Boolean
		' Returns False for an empty path before the file system is asked.
		If filePath.Length = 0 Then Return False
		If My.Computer.FileSystem.FileExists(filePath) = False Then Return False
		Return True
	End Function

	'タグ要素を取得
	Private Function GetElement(ByVal parentElement As XmlElement, ByVal elementName As String) As XmlElement
		' Searches every descendant, not just direct children, and returns the first match in
		' document order, or Nothing when there is none.
		Dim list As XmlNodeList = parentElement.GetElementsByTagName(elementName)
		If list.Count > 0 Then
			Return CType(list(0), XmlElement)
		End If
		Return Nothing
	End Function

	'タグ要素を取得
	Private Function GetElementValue(ByVal parentElement As XmlElement, ByVal elementName As String) As String
		' An absent element becomes an empty string. The typed overloads treat that string as
		' unparsable and replace it with their default.
		Return GetElementValue(parentElement, elementName, "")
	End Function
	Private Function GetElementValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultValue As String) As String
		Dim list As XmlNodeList = parentElement.GetElementsByTagName(elementName)
		If list.Count > 0 Then
			' An element that is present but empty yields an empty string, not the default. For
			' example, an empty command element loads Command as an empty string.
			Return list(0).InnerText
		End If
		Return defaultValue
	End Function
	Private Function GetElementValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultValue As Boolean) As Boolean
		Dim text As String = GetElementValue(parentElement, elementName)
		Dim value As Boolean
		' Boolean.TryParse accepts True or False in any letter case, which matches what
		' Boolean.ToString writes on save. Text such as 1 or yes keeps the default.
		If Boolean.TryParse(text, value) Then
			Return value
		End If
		Return defaultValue
	End Function
	Private Function GetElementValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultValue As Integer) As Integer
		Dim text As String = GetElementValue(parentElement, elementName)
		Dim value As Integer
		' Integer.TryParse rejects decimals and values outside the Int32 range. For example, 1.5
		' or 2147483648 keeps the default.
		If Integer.TryParse(text, value) Then
			Return value
		End If
		Return defaultValue
	End Function

	'Attr取得
	Private Function GetElementAttr(ByVal element As XmlElement, ByVal attrName As String) As String
		Return GetElementAttr(element, attrName, "")
	End Function
	Private Function GetElementAttr(ByVal element As XmlElement, ByVal attrName As String, ByVal defaultValue As String) As String
		Dim result = element.GetAttribute(attrName)
		If result Is Nothing Then
			Return defaultValue
		End If
		Return result
	End Function
	Private Function GetElementAttr(ByVal element As XmlElement, ByVal attrName As String, ByVal defaultValue As Boolean) As Boolean
		Dim text As String = GetElementAttr(element, attrName)
		Dim value As Boolean
		' Empty text, which is what a missing attribute yields, goes straight to the default
		' without parsing.
		If text.Length > 0 AndAlso Boolean.TryParse(text, value) Then
			Return value
		End If
		Return defaultValue
	End Function
	Private Function GetElementAttr(ByVal element As XmlElement, ByVal attrName As String, ByVal defaultValue As Integer) As Integer
		Dim text As String = GetElementAttr(element, attrName)
		Dim value As Integer
		If text.Length > 0 AndAlso Integer.TryParse(text, value) Then
			Return value
		End If
		Return defaultValue
	End Function

	'path取得(File.GetFullPath)
	Private Function GetPathElementValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultPath As String) As String

		' Reads the path text and, when it is non-empty, resolves it with Path.GetFullPath.
		' GetFullPath expands a relative path against the process's current directory, so with
		' current directory C:\App a stored skin\chip.png becomes C:\App\skin\chip.png. An empty
		' element gives an empty path, and a path GetFullPath rejects gives defaultPath.
		Dim filePath As String = GetElementValue(parentElement, elementName, defaultPath)

		If filePath.Length > 0 Then
			Try
				Return IO.Path.GetFullPath(GetElementValue(parentElement, elementName, defaultPath))
			Catch ex As Exception
				Return defaultPath
			End Try

		Else
			Return filePath
		End If

	End Function

	'XMLファイル書き込み（得点）
	Private Sub WriteElementScore(ByVal wr As XmlWriter, ByVal scoreBonusList As List(Of CScoreBonus))

		' Writes one settings element per entry, with its list position as index. The child names
		' must stay identical to those GetElementScore reads, or the values fall back to defaults
		' on the next load.
		Dim count As Integer = scoreBonusList.Count
		For i As Integer = 0 To count - 1

			wr.WriteStartElement("settings")
			wr.WriteAttributeString("index", i.ToString)

			Dim scoreBonus As CScoreBonus = scoreBonusList(i)
			With scoreBonus
				WriteElement(wr, "title", .Title)
				WriteElement(wr, "puyo_score", .PuyoScore)
				WriteElement(wr, "ojyama_score", .OjyamaScore)
				WriteElement(wr, "kata_score", .KataScore)
				WriteElement(wr, "ippatu_score", .IppatuScore)
				WriteElement(wr, "ippatu_bonus", .IppatuBonus)
				WriteElement(wr, "bonus_a", .BonusA.DataText)
				WriteElement(wr, "bonus_b", .BonusB.DataText)
				WriteElement(wr, "bonus_c", .BonusC.DataText)
				WriteElement(wr, "bonus_d", .BonusD.DataText)
				WriteElement(wr, "rate", .Rate)
				WriteElement(wr, "yokoku", .Yokoku.DataText)
			End With

			wr.WriteEndElement()

		Next

	End Sub

	'XMLファイル書き込み（出力.HTML）
	Private Sub WriteElementOutputHtml(ByVal wr As XmlWriter, ByVal outputHtmlList As List(Of COutputHtml))

		' Writes one settings element per output entry. The element names here must match those
		' GetElementOutputHtml looks up, for example number for NumDataText and end_flag for
		' EndDataText.
		Dim count As Integer = outputHtmlList.Count
		For i As Integer = 0 To count - 1

			wr.WriteStartElement("settings")
			wr.WriteAttributeString("index", i.ToString)

			Dim outputHtml As COutputHtml = outputHtmlList(i)
			With outputHtml
				WriteElement(wr, "title", .Title)
				WriteElement(wr, "puyo", .PuyoDataText)
				WriteElement(wr, "wall", .WallDataText)
				WriteElement(wr, "number", .NumDataText)
				WriteElement(wr, "direction", .DirDataText)
				WriteElement(wr, "end_flag", .EndDataText)
				WriteElement(wr, "use", .UseDataText)
				WriteElement(wr, "image_ext", .ImageExt)
				WriteElement(wr, "image_front", .ImageFront)
				WriteElement(wr, "image_back", .ImageBack)
				WriteElement(wr, "field_first", .FieldFirst)
				WriteElement(wr, "field_last", .FieldLast)
				WriteElement(wr, "field_row_first", .FieldRowFirst)
				WriteElement(wr, "field_row_last", .FieldRowLast)
				WriteElement(wr, "field_col_first", .FieldColFirst)
				WriteElement(wr, "field_col_last", .FieldColLast)
				WriteElement(wr, "order_first", .OrderFirst)
				WriteElement(wr, "order_last", .OrderLast)
				WriteElement(wr, "order_line_first", .OrderLineFirst)
				WriteElement(wr, "order_line_last", .OrderLineLast)
				WriteElement(wr, "order_no_front", .OrderNoFront)
				WriteElement(wr, "order_no_back", .OrderNoBack)
				WriteElement(wr, "order_color_front", .OrderColorFront)
				WriteElement(wr, "order_color_back", .OrderColorBack)
				WriteElement(wr, "order_put_front", .OrderPutFront)
				WriteElement(wr, "order_put_back", .OrderPutBack)
			End With

			wr.WriteEndElement()

		Next

	End Sub

	'XMLファイル書き込み（サイト）
	Private Sub WriteElementSite(ByVal wr As XmlWriter, ByVal siteList As List(Of CPuyoSimuSite))

		' Writes one settings element per site. The edit, simu, view and nazo names must match
		' those GetElementSite reads.
		Dim count As Integer = siteList.Count
		For i As Integer = 0 To count - 1

			wr.WriteStartElement("settings")
			wr.WriteAttributeString("index", i.ToString)

			Dim cps As CPuyoSimuSite = siteList(i)

			With cps
				WriteElement(wr, "title", .Title)
				WriteElement(wr, "url", .URL)
				WriteElement(wr, "edit", .EditURL)
				WriteElement(wr, "simu", .SimuURL)
				WriteElement(wr, "view", .ViewURL)
				WriteElement(wr, "nazo", .NazoURL)
				' Cast to Integer to mirror the CType back to EDataType on load.
				WriteElement(wr, "data_type", CType(.DataType, Integer).ToString)
				WriteElement(wr, "delimiter", .Delimiter)
			End With

			wr.WriteEndElement()

		Next

	End Sub

	'XMLファイル書き込み
	Private Sub WriteElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As Integer)
		' Integer.ToString and the Integer.TryParse used on load both follow the current culture.
		WriteElement(wr, name, value.ToString)
	End Sub
	Private Sub WriteElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As Boolean)
		' Boolean.ToString produces True or False, which the Boolean overload of GetElementValue
		' parses back.
		WriteElement(wr, name, value.ToString)
	End Sub
	Private Sub WriteElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As String)
		wr.WriteStartElement(name)
		wr.WriteValue(value)	'Value=""ではなく、</x>にする
		wr.WriteEndElement()
	End Sub
	Private Sub WriteElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As String, ByVal attName As String, ByVal attValue As String)

		' Used for the meta names, where the attribute carries the list position.
		wr.WriteStartElement(name)
		wr.WriteAttributeString(attName, attValue)
		wr.WriteValue(value)	'Value=""ではなく、</x>にする
		wr.WriteEndElement()

	End Sub

	'XMLファイル書き込み（path(File.GetFullPath)）
	Private Sub WritePathElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As String, ByVal attName As String, ByVal attValue As String)

		If value.Length > 0 Then
			Try
				' Same conversion as the overload without an attribute; the attribute is simply
				' added to the element.
				value = IO.Path.GetFullPath(value).Replace(My.Application.Info.DirectoryPath & "\", "")
			Catch ex As Exception
				value = ""
			End Try
		End If

		wr.WriteStartElement(name)
		wr.WriteAttributeString(attName, attValue)
		wr.WriteValue(value)	'Value=""ではなく、</x>にする
		wr.WriteEndElement()

	End Sub
	Private Sub WritePathElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As String)

		If value.Length > 0 Then
			Try
				' Makes the path absolute, then removes the application folder followed by a
				' backslash. With the application in C:\App, C:\App\skin\chip.png is saved as
				' skin\chip.png, while paths elsewhere stay absolute. String.Replace is
				' case-sensitive and removes every occurrence. A path GetFullPath rejects is saved
				' as empty.
				value = IO.Path.GetFullPath(value).Replace(My.Application.Info.DirectoryPath & "\", "")
			Catch ex As Exception
				value = ""
			End Try
		End If

		wr.WriteStartElement(name)
		wr.WriteValue(value)	'Value=""ではなく、</x>にする
		wr.WriteEndElement()

	End Sub

#End Region

End Class
