' Keeps per-window screen geometry and a few per-window options in memory and persists them to and
' from one XML settings file, and also provides a repeatable number generator seeded from a text
' through MD5. LoadXmlFile reads each known section by tag name and overwrites only the fields
' whose elements parse, so defaults set in the field initialisers survive missing or bad values.
' SaveXmlFile writes the same section names in a fixed order, and the private Get and Write
' helpers on each side mirror each other's element names. CHash derives every output from a
' counter and a hash of its constructor text, so two instances built from the same text return the
' same sequence.
Imports System.IO
Imports System.Text.Encoding
Imports System.Xml
Imports System.Security.Cryptography

''' <summary>
''' Y[UtH[ݒ菑o
''' </summary>
Public Class CFormSettings
    ''' <summary>
    ''' Every field starts from the running application's title and version, and LoadXmlFile may
    ''' replace them with the values recorded in a loaded file.
    ''' </summary>
    Public Class CVersion
        Public Title As String = App.Title
        Public Major As Integer = My.Application.Info.Version.Major
        Public Minor As Integer = My.Application.Info.Version.Minor
        Public Revision As Integer = My.Application.Info.Version.Revision
    End Class
    ''' <summary>
    ''' Holds a window's position and size as four plain integers, which start at zero until a
    ''' settings file or the caller fills them in.
    ''' </summary>
    Public Class CForm
        Dim mLeft As Integer = 0
        Dim mTop As Integer = 0
        Dim mWidth As Integer = 0
        Dim mHeight As Integer = 0
        Public Property Left() As Integer
            Get
                Return Me.mLeft
            End Get
            Set(ByVal value As Integer)
                Me.mLeft = value
            End Set
        End Property
        Public Property Top() As Integer
            Get
                Return Me.mTop
            End Get
            Set(ByVal value As Integer)
                Me.mTop = value
            End Set
        End Property
        Public Property Width() As Integer
            Get
                Return Me.mWidth
            End Get
            Set(ByVal value As Integer)
                Me.mWidth = value
            End Set
        End Property
        Public Property Heigt() As Integer
            Get
                Return Me.mHeight
            End Get
            Set(ByVal value As Integer)
                Me.mHeight = value
            End Set
        End Property
        ''' <summary>
        ''' Builds a Point from the stored left and top on each read, so changing the returned Point
        ''' does not change this object; the setter splits a Point back into the two fields.
        ''' </summary>
        Public Property Location() As System.Drawing.Point
            Get
                Dim value = New System.Drawing.Point(Me.mLeft, Me.mTop)
                Return value
            End Get
            Set(ByVal value As System.Drawing.Point)
                Me.mLeft = value.X
                Me.mTop = value.Y
            End Set
        End Property
        ''' <summary>
        ''' Works like Location but for width and height, so a Size of 800 by 600 sets mWidth to 800
        ''' and mHeight to 600.
        ''' </summary>
        Public Property Size() As System.Drawing.Size
            Get
                Dim value = New System.Drawing.Size(Me.mWidth, Me.mHeight)
                Return value
            End Get
            Set(ByVal value As System.Drawing.Size)
                Me.mWidth = value.Width
                Me.mHeight = value.Height
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Most-recently-used list of file paths, ordered oldest first and newest last, capped at
    ''' MAX_COUNT entries.
    ''' </summary>
    Public Class CRecentFileList
        Inherits List(Of String)

        Private Const MAX_COUNT = 9

        ''' <summary>
        ''' Ignores empty paths and paths to files that do not exist, so only files present at the
        ''' time of the call enter the list.
        ''' </summary>
        Public Sub AddRecentFile(ByVal filePath As String)
            If filePath.Length = 0 Then
                Exit Sub
            End If
            If Not My.Computer.FileSystem.FileExists(filePath) Then
                Exit Sub
            End If
            ' Normalising to a full path makes a relative and an absolute spelling of the same
            ' file compare equal in the duplicate check below.
            filePath = Path.GetFullPath(filePath)

            Dim i As Integer, v As String

            Dim le = Me.Count()
            ' Walking from the end lets RemoveAt drop every earlier copy of the path without
            ' shifting the indexes still to be visited.
            For i = le - 1 To 0 Step -1
                v = Me(i)
                If v = filePath Then
                    Me.RemoveAt(i)
                End If
            Next

            ' The path goes to the end as the newest entry; with 9 entries already present the
            ' list grows to 10 and the loop removes index 0, the oldest.
            Me.Add(filePath)
            Do Until Me.Count() <= MAX_COUNT
                Me.RemoveAt(0)
            Loop
        End Sub

        ''' <summary>
        ''' Returns a new list, newest first, holding only the entries whose files still exist; the
        ''' stored list itself is not changed.
        ''' </summary>
        Public Function GetFilePathList() As List(Of String)
            Dim list = New List(Of String)
            Dim le = Me.Count()
            Dim v As String
            Dim i As Integer
            For i = le - 1 To 0 Step -1
                v = Me(i)
                If My.Computer.FileSystem.FileExists(v) Then
                    list.Add(v)
                End If
            Next
            Return list
        End Function
    End Class

    Public Class CFormMain
        Inherits CForm
        Public RecentFileList As New CRecentFileList()
        Dim mDataFolderPath As String = ""
        ''' <summary>
        ''' The getter falls back to a data folder beside the executable when the stored path is
        ''' empty or missing, and creates whichever folder it returns, so reading this property can
        ''' create a directory on disk.
        ''' </summary>
        Public Property DataFolderPath() As String
            Get
                If mDataFolderPath.Length = 0 OrElse Not My.Computer.FileSystem.DirectoryExists(mDataFolderPath) Then
                    mDataFolderPath = String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "data")
                End If

                If Not My.Computer.FileSystem.DirectoryExists(mDataFolderPath) Then
                    My.Computer.FileSystem.CreateDirectory(mDataFolderPath)
                End If
                Return mDataFolderPath
            End Get
            Set(ByVal value As String)
                ' Stores the value as given; it is checked and replaced only on the next read.
                mDataFolderPath = value
            End Set
        End Property
        Public DataFileExt As String = ".spf"
    End Class

    Public Class CFormMeta
        Inherits CForm
        ''' <summary>
        ''' Separator position used when the settings file has no grid_separator_x value.
        ''' </summary>
        Public GridSeparatorX As Integer = 100
    End Class

    Public Class CFormHashSimuData
        Inherits CForm
        Public Keyword As String = ""
    End Class

    Public Class CFormFile
        Inherits CForm
        Public SelectedIndex As Integer = 0
        Dim mFolderPath As String = ""
        ''' <summary>
        ''' Behaves like CFormMain.DataFolderPath but falls back to an output folder beside the
        ''' executable, again creating the folder when a read finds it missing.
        ''' </summary>
        Public Property FolderPath() As String
            Get
                If mFolderPath.Length = 0 OrElse Not My.Computer.FileSystem.DirectoryExists(mFolderPath) Then
                    mFolderPath = String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "output")
                End If

                If Not My.Computer.FileSystem.DirectoryExists(mFolderPath) Then
                    My.Computer.FileSystem.CreateDirectory(mFolderPath)
                End If
                Return mFolderPath
            End Get
            Set(ByVal value As String)
                mFolderPath = value
            End Set
        End Property
        Public FileExt As String = ""
    End Class

    Public Class CFormGrid
        Inherits CForm
        ''' <summary>
        ''' Column widths by column index, rebuilt by LoadXmlFile from the cols count and the col
        ''' elements.
        ''' </summary>
        Public GridColWidthList As New List(Of Integer)
    End Class
    Public Version As New CVersion
    Public FormMain As New CFormMain
    Public FormDataList As New CFormGrid
    Public FormDataListEdit As New CFormMeta
    Public FormSelectFolder As New CForm
    Public FormInputURL As New CForm
    Public FormInputText As New CForm
    Public FormInputImage As New CForm
    Public FormOutputURL As New CFormFile
    Public FormOutputURLSettings As New CFormFile
    ''' <summary>
    ''' The initialiser value of 2 stays in place whenever a loaded file has no usable
    ''' selected_index for this window.
    ''' </summary>
    Public FormOutputHtml As New CFormFile With {.SelectedIndex = 2}
    Public FormOutputHtmlSettings As New CFormFile
    Public FormOutputImage As New CFormFile With {.SelectedIndex = 2}
    Public FormScore As New CFormFile With {.SelectedIndex = 2}
    Public FormScoreSettings As New CFormFile
    Public FormOrderListNo As New CForm
    Public FormEditOrderCount As New CForm
    Public FormSimuRandomOrder As New CFormFile
    Public FormSimuOjyamaFall As New CFormFile
    Public FormNazoSettings As New CForm
    Public FormNazoCheckAnswer As New CForm
    Public FormHashSimuData As New CFormHashSimuData
    Public FormMetaSettings As New CFormMeta
    Public FormConfig As New CForm
    Public FormKeyConfig As New CFormFile
    ''' <summary>
    ''' Returns False only when the file does not exist; otherwise it loads the XML and returns
    ''' True. Content that cannot be parsed makes XmlDocument.Load throw, and the exception passes
    ''' to the caller.
    ''' </summary>
    Public Function LoadXmlFile(ByVal filePath As String) As Boolean
        If Not My.Computer.FileSystem.FileExists(filePath) Then
            Return False
        End If
        Dim xmlDoc = New XmlDocument
        xmlDoc.Load(filePath)
        Dim root As XmlElement

        ' Every section lookup below goes through GetElementsByTagName, which searches all
        ' descendants, so each section is taken as the first element of that name anywhere under
        ' the root.
        root = xmlDoc.DocumentElement
        Dim element As XmlElement

        ' Version fields are overwritten only when a version element exists, and each child keeps
        ' its current value when it is missing or does not parse.
        With Me.Version
            element = Me.GetElement(root, "version")
            If Not element Is Nothing Then
                .Title = GetElementValue(element, "title", .Title)
                .Major = GetElementValue(element, "major", .Major)
                .Minor = GetElementValue(element, "minor", .Minor)
                .Revision = GetElementValue(element, "revision", .Revision)
            End If
        End With

        With Me.FormMain
            element = Me.GetElementForm(root, "main", Me.FormMain)
            If Not element Is Nothing Then
                ' The recent list is cleared and refilled in document order from every recent_file
                ' element, skipping AddRecentFile, so no existence check, full-path normalisation
                ' or 9-entry cap applies here and the index attribute is ignored.
                With .RecentFileList
                    Dim nodeList = element.GetElementsByTagName("recent_file")
                    Dim e As XmlElement
                    .Clear()
                    For Each e In nodeList
                        .Add(e.InnerText)
                    Next
                End With

                ' Reading .DataFolderPath for the default runs its getter, which can create the
                ' data folder even when the file supplies another path.
                .DataFolderPath = GetPathElementValue(element, "data_folder_path", .DataFolderPath)
                .DataFileExt = GetElementValue(element, "data_file_ext", .DataFileExt)
            End If
        End With

        With Me.FormDataList
            element = Me.GetElementForm(root, "data_list", Me.FormDataList)
            If Not element Is Nothing Then
                ' cols decides the list length; a missing or non-numeric cols gives 0, which
                ' leaves the width list empty.
                Dim cols = GetElementValue(element, "cols", 0)
                .GridColWidthList.Clear()
                Dim i As Integer
                ' Every column first gets a width of 100 so columns without a col element still
                ' have a value.
                For i = 0 To cols - 1
                    .GridColWidthList.Add(100)
                Next

                Dim nodeList = element.GetElementsByTagName("col")
                Dim e As XmlElement, idx As Integer

                ' A col element overrides its column only when its index lies in 0 to cols-1; with
                ' cols 3 and a col of index 1 and width 150 the list becomes 100, 150, 100, while
                ' index 5 or a missing index is ignored.
                For Each e In nodeList
                    idx = Me.GetElementAttr(e, "index", -1)
                    If 0 <= idx AndAlso idx < cols Then
                        .GridColWidthList(idx) = GetElementAttr(e, "width", .GridColWidthList(idx))
                    End If
                Next
            End If
        End With

        With Me.FormDataListEdit
            element = Me.GetElementForm(root, "data_list_edit", Me.FormDataListEdit)
            If Not element Is Nothing Then
                .GridSeparatorX = GetElementValue(element, "grid_separator_x", .GridSeparatorX)
            End If
        End With

        ' These windows store only position and size, so GetElementForm is the whole load and its
        ' returned element is not used.
        With Me.FormSelectFolder
            element = Me.GetElementForm(root, "select_folder", Me.FormSelectFolder)
        End With

        With Me.FormInputURL
            element = Me.GetElementForm(root, "input_url", Me.FormInputURL)
        End With

        With Me.FormInputText
            element = Me.GetElementForm(root, "input_text", Me.FormInputText)
        End With

        With Me.FormInputImage
            element = Me.GetElementForm(root, "input_image", Me.FormInputImage)
        End With

        ' FormOutputURL is a CFormFile, but its section is read with GetElementForm, so only its
        ' position and size are loaded here.
        With Me.FormOutputURL
            element = Me.GetElementForm(root, "output_url", Me.FormOutputURL)
        End With

        With Me.FormOutputURLSettings
            element = Me.GetElementFormFile(root, "output_url_settings", Me.FormOutputURLSettings)
        End With

        With Me.FormOutputHtml
            element = Me.GetElementFormFile(root, "output_html", Me.FormOutputHtml)
        End With

        With Me.FormOutputHtmlSettings
            element = Me.GetElementFormFile(root, "output_html_settings", Me.FormOutputHtmlSettings)
        End With

        With Me.FormOutputImage
            element = Me.GetElementFormFile(root, "output_image", Me.FormOutputImage)
        End With

        With Me.FormScore
            element = Me.GetElementFormFile(root, "score", Me.FormScore)
        End With

        With Me.FormScoreSettings
            element = Me.GetElementFormFile(root, "score_settings", Me.FormScoreSettings)
        End With

        With Me.FormOrderListNo
            element = Me.GetElementForm(root, "order_list_no", Me.FormOrderListNo)
        End With

        With Me.FormEditOrderCount
            element = Me.GetElementForm(root, "edit_order_count", Me.FormEditOrderCount)
        End With

        With Me.FormSimuRandomOrder
            element = Me.GetElementFormFile(root, "simu_random_order", Me.FormSimuRandomOrder)
        End With

        With Me.FormSimuOjyamaFall
            element = Me.GetElementFormFile(root, "simu_ojyama_fall", Me.FormSimuOjyamaFall)
        End With

        With Me.FormNazoSettings
            element = Me.GetElementForm(root, "nazo_settings", Me.FormNazoSettings)
        End With

        With Me.FormNazoCheckAnswer
            element = Me.GetElementForm(root, "nazo_check_answer", Me.FormNazoCheckAnswer)
        End With

        ' Same grid_separator_x handling as the data_list_edit section, applied to a separate
        ' CFormMeta instance.
        With Me.FormMetaSettings
            element = Me.GetElementForm(root, "meta_settings", Me.FormMetaSettings)
            If Not element Is Nothing Then
                .GridSeparatorX = GetElementValue(element, "grid_separator_x", .GridSeparatorX)
            End If
        End With

        With Me.FormHashSimuData
            element = Me.GetElementForm(root, "hash_simu_data", Me.FormHashSimuData)
            If Not element Is Nothing Then
                .Keyword = GetElementValue(element, "keyword", .Keyword)
            End If
        End With

        With Me.FormConfig
            element = Me.GetElementForm(root, "config", Me.FormConfig)
        End With

        With Me.FormKeyConfig
            element = Me.GetElementFormFile(root, "key_config", Me.FormKeyConfig)
        End With

        Return True
    End Function

    ''' <summary>
    ''' Overwrites the file at filePath with a UTF-8, tab-indented document rooted at form_settings,
    ''' and returns True when writing finishes; I/O errors are not caught here.
    ''' </summary>
    Public Function SaveXmlFile(ByVal filePath As String) As Boolean
        Dim directoryPath As String
        directoryPath = Path.GetDirectoryName(filePath)
        ' GetDirectoryName gives an empty string for a bare file name, and that case means the
        ' current directory, so nothing is created.
        If directoryPath.Length > 0 AndAlso Not My.Computer.FileSystem.DirectoryExists(directoryPath) Then
            My.Computer.FileSystem.CreateDirectory(directoryPath)
        End If
        Dim xws = New XmlWriterSettings
        xws.Encoding = System.Text.Encoding.UTF8
        xws.Indent = True
        xws.IndentChars = vbTab
        Using wr = XmlWriter.Create(filePath, xws)
            wr.WriteStartElement("form_settings")
            ' The version section is written from the running application's title and version, not
            ' from the Version fields, so a file loaded from an older release is stamped with the
            ' current values when saved.
            With Me.Version
                wr.WriteStartElement("version")
                Me.WriteElement(wr, "title", App.Title)
                Me.WriteElement(wr, "major", My.Application.Info.Version.Major)
                Me.WriteElement(wr, "minor", My.Application.Info.Version.Minor)
                Me.WriteElement(wr, "revision", My.Application.Info.Version.Revision)
                wr.WriteEndElement()
            End With
            With Me.FormMain
                wr.WriteStartElement("main")
                Me.WriteElementForm(wr, Me.FormMain)
                With .RecentFileList
                    Dim le = .Count()
                    Dim i As Integer
                    ' Entries are written oldest first, each with its position as an index
                    ' attribute; LoadXmlFile reads them back in the same document order.
                    For i = 0 To le - 1
                        Me.WriteElement(wr, "recent_file", .Item(i), "index", i.ToString())
                    Next
                End With
                Me.WritePathElement(wr, "data_folder_path", .DataFolderPath)
                Me.WriteElement(wr, "data_file_ext", .DataFileExt)

                wr.WriteEndElement()
            End With
            With Me.FormDataList
                wr.WriteStartElement("data_list")
                Me.WriteElementForm(wr, Me.FormDataList)
                ' The count goes in its own cols element because LoadXmlFile sizes the width list
                ' from it before applying the col elements.
                Dim cols = .GridColWidthList.Count
                Me.WriteElement(wr, "cols", cols.ToString())
                Dim i As Integer
                For i = 0 To cols - 1
                    wr.WriteStartElement("col")
                    wr.WriteAttributeString("index", i.ToString())
                    wr.WriteAttributeString("width", (.GridColWidthList(i)).ToString())
                    wr.WriteEndElement()
                Next
                wr.WriteEndElement()
            End With
            With Me.FormDataListEdit
                wr.WriteStartElement("data_list_edit")
                Me.WriteElementForm(wr, Me.FormDataListEdit)
                Me.WriteElement(wr, "grid_separator_x", .GridSeparatorX)
                wr.WriteEndElement()
            End With
            With Me.FormSelectFolder
                wr.WriteStartElement("select_folder")
                Me.WriteElementForm(wr, Me.FormSelectFolder)
                wr.WriteEndElement()
            End With
            With Me.FormInputURL
                wr.WriteStartElement("input_url")
                Me.WriteElementForm(wr, Me.FormInputURL)
                wr.WriteEndElement()
            End With
            With Me.FormInputText
                wr.WriteStartElement("input_text")
                Me.WriteElementForm(wr, Me.FormInputText)
                wr.WriteEndElement()
            End With
            With Me.FormInputImage
                wr.WriteStartElement("input_image")
                Me.WriteElementForm(wr, Me.FormInputImage)
                wr.WriteEndElement()
            End With
            ' Matches the load side, which also writes only position and size for this window.
            With Me.FormOutputURL
                wr.WriteStartElement("output_url")
                Me.WriteElementForm(wr, Me.FormOutputURL)
                wr.WriteEndElement()
            End With
            With Me.FormOutputURLSettings
                wr.WriteStartElement("output_url_settings")
                Me.WriteElementFormFile(wr, Me.FormOutputURLSettings)
                wr.WriteEndElement()
            End With
            With Me.FormOutputHtml
                wr.WriteStartElement("output_html")
                Me.WriteElementFormFile(wr, Me.FormOutputHtml)
                wr.WriteEndElement()
            End With
            With Me.FormOutputHtmlSettings
                wr.WriteStartElement("output_html_settings")
                Me.WriteElementFormFile(wr, Me.FormOutputHtmlSettings)
                wr.WriteEndElement()
            End With
            With Me.FormOutputImage
                wr.WriteStartElement("output_image")
                Me.WriteElementFormFile(wr, Me.FormOutputImage)
                wr.WriteEndElement()
            End With
            With Me.FormScore
                wr.WriteStartElement("score")
                Me.WriteElementFormFile(wr, Me.FormScore)
                wr.WriteEndElement()
            End With
            With Me.FormScoreSettings
                wr.WriteStartElement("score_settings")
                Me.WriteElementFormFile(wr, Me.FormScoreSettings)
                wr.WriteEndElement()
            End With
            With Me.FormOrderListNo
                wr.WriteStartElement("order_list_no")
                Me.WriteElementForm(wr, Me.FormOrderListNo)
                wr.WriteEndElement()
            End With
            With Me.FormEditOrderCount
                wr.WriteStartElement("edit_order_count")
                Me.WriteElementForm(wr, Me.FormEditOrderCount)
                wr.WriteEndElement()
            End With
            With Me.FormSimuRandomOrder
                wr.WriteStartElement("simu_random_order")
                Me.WriteElementFormFile(wr, Me.FormSimuRandomOrder)
                wr.WriteEndElement()
            End With
            With Me.FormSimuOjyamaFall
                wr.WriteStartElement("simu_ojyama_fall")
                Me.WriteElementFormFile(wr, Me.FormSimuOjyamaFall)
                wr.WriteEndElement()
            End With
            With Me.FormNazoSettings
                wr.WriteStartElement("nazo_settings")
                Me.WriteElementForm(wr, Me.FormNazoSettings)
                wr.WriteEndElement()
            End With
            With Me.FormNazoCheckAnswer
                wr.WriteStartElement("nazo_check_answer")
                Me.WriteElementForm(wr, Me.FormNazoCheckAnswer)
                wr.WriteEndElement()
            End With
            With Me.FormMetaSettings
                wr.WriteStartElement("meta_settings")
                Me.WriteElementForm(wr, Me.FormMetaSettings)
                Me.WriteElement(wr, "grid_separator_x", .GridSeparatorX)
                wr.WriteEndElement()
            End With
            With Me.FormHashSimuData
                wr.WriteStartElement("hash_simu_data")
                Me.WriteElementForm(wr, Me.FormHashSimuData)
                Me.WriteElement(wr, "keyword", .Keyword)
                wr.WriteEndElement()
            End With
            With Me.FormConfig
                wr.WriteStartElement("config")
                Me.WriteElementForm(wr, Me.FormConfig)
                wr.WriteEndElement()
            End With
            With Me.FormKeyConfig
                wr.WriteStartElement("key_config")
                Me.WriteElementFormFile(wr, Me.FormKeyConfig)
                wr.WriteEndElement()
            End With
            wr.WriteEndElement()
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Finds the first descendant with the given name and copies left, top, width and height into
    ''' the form, each kept unchanged when missing or not an integer; returns Nothing and changes
    ''' nothing when the element is absent.
    ''' </summary>
    Private Function GetElementForm(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal form As CForm) As XmlElement
        Dim nodeList = parentElement.GetElementsByTagName(elementName)
        If nodeList.Count > 0 Then
            Dim element As XmlElement = nodeList(0)
            With form
                .Left = GetElementValue(element, "left", .Left)
                .Top = GetElementValue(element, "top", .Top)
                .Width = GetElementValue(element, "width", .Width)
                .Heigt = GetElementValue(element, "height", .Heigt)
            End With
            Return element
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds the CFormFile fields on top of GetElementForm; reading .FolderPath for the default can
    ''' create the output folder.
    ''' </summary>
    Private Function GetElementFormFile(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal form As CFormFile) As XmlElement
        Dim element = GetElementForm(parentElement, elementName, form)
        If Not element Is Nothing Then
            With form
                .SelectedIndex = GetElementValue(element, "selected_index", .SelectedIndex)
                .FolderPath = GetPathElementValue(element, "folder_path", .FolderPath)
                .FileExt = GetElementValue(element, "file_ext", .FileExt)
            End With
        End If
        Return element
    End Function

    ''' <summary>
    ''' Plain first-descendant lookup that changes nothing; Nothing means the element is absent.
    ''' </summary>
    Private Function GetElement(ByVal parentElement As XmlElement, ByVal elementName As String) As XmlElement
        Dim nodeList = parentElement.GetElementsByTagName(elementName)
        If nodeList.Count > 0 Then
            Dim element As XmlElement = nodeList(0)
            Return element
        End If
        Return Nothing
    End Function

    Private Function GetElementValue(ByVal parentElement As XmlElement, ByVal elementName As String) As String
        Return GetElementValue(parentElement, elementName, "")
    End Function
    ''' <summary>
    ''' Returns the inner text of the first descendant with this name, which is an empty string for
    ''' an element with no content, and uses the default only when no such element exists.
    ''' </summary>
    Private Function GetElementValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultValue As String) As String
        Dim nodeList = parentElement.GetElementsByTagName(elementName)
        If nodeList.Count > 0 Then
            Return nodeList(0).InnerText
        End If
        Return defaultValue
    End Function
    ''' <summary>
    ''' Missing elements give an empty string, which Boolean.TryParse rejects, so absent, empty and
    ''' unparseable values all return the default; TryParse accepts True or False in any letter
    ''' case.
    ''' </summary>
    Private Function GetElementValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultValue As Boolean) As Boolean
        Dim ret As Boolean, s = GetElementValue(parentElement, elementName)
        If Boolean.TryParse(s, ret) Then
            Return ret
        End If
        Return defaultValue
    End Function
    ''' <summary>
    ''' Integer.TryParse turns text such as 120 into 120; empty, missing or overflowing values such
    ''' as 99999999999 fall back to the default.
    ''' </summary>
    Private Function GetElementValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultValue As Integer) As Integer
        Dim ret As Integer, s = GetElementValue(parentElement, elementName)
        If Integer.TryParse(s, ret) Then
            Return ret
        End If
        Return defaultValue
    End Function

    Private Function GetElementAttr(ByVal element As XmlElement, ByVal attrName As String) As String
        Return GetElementAttr(element, attrName, "")
    End Function
    ''' <summary>
    ''' XmlElement.GetAttribute returns an empty string for an absent attribute, so a missing
    ''' attribute reaches the caller as an empty string rather than as the default.
    ''' </summary>
    Private Function GetElementAttr(ByVal element As XmlElement, ByVal attrName As String, ByVal defaultValue As String) As String
        Dim s = element.GetAttribute(attrName)
        If s Is Nothing Then
            Return defaultValue
        End If
        Return s
    End Function
    ''' <summary>
    ''' The length check turns the empty string from an absent attribute into the default.
    ''' </summary>
    Private Function GetElementAttr(ByVal element As XmlElement, ByVal attrName As String, ByVal defaultValue As Boolean) As Boolean
        Dim ret As Boolean, s = GetElementAttr(element, attrName)
        If s.Length > 0 AndAlso Boolean.TryParse(s, ret) Then
            Return ret
        End If
        Return defaultValue
    End Function
    ''' <summary>
    ''' An index attribute of 2 returns 2, while an absent or non-numeric one returns the default,
    ''' such as the -1 LoadXmlFile uses to skip col elements.
    ''' </summary>
    Private Function GetElementAttr(ByVal element As XmlElement, ByVal attrName As String, ByVal defaultValue As Integer) As Integer
        Dim ret As Integer, s = GetElementAttr(element, attrName)
        If s.Length > 0 AndAlso Integer.TryParse(s, ret) Then
            Return ret
        End If
        Return defaultValue
    End Function

    ''' <summary>
    ''' The stored text goes through Path.GetFullPath, which resolves a relative value against the
    ''' process's current directory; an empty element makes GetFullPath throw, and the catch then
    ''' returns the default path.
    ''' </summary>
    Private Function GetPathElementValue(ByVal parentElement As XmlElement, ByVal elementName As String, ByVal defaultPath As String) As String
        Dim ret As String
        Try
            ret = Path.GetFullPath(Me.GetElementValue(parentElement, elementName, defaultPath))
        Catch ex As Exception
            ret = defaultPath
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Integers are written as their ToString text, which the Integer overload of GetElementValue
    ''' parses back.
    ''' </summary>
    Private Sub WriteElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As Integer)
        wr.WriteStartElement(name)
        wr.WriteValue(value.ToString())
        wr.WriteEndElement()
    End Sub

    Private Sub WriteElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As String)
        wr.WriteStartElement(name)
        wr.WriteValue(value)
        wr.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Writes the attribute before the text content, since XmlWriter accepts attributes only before
    ''' any content of the element.
    ''' </summary>
    Private Sub WriteElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As String, ByVal attName As String, ByVal attValue As String)
        wr.WriteStartElement(name)
        wr.WriteAttributeString(attName, attValue)
        wr.WriteValue(value)
        wr.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Writes the four geometry values as child elements named to match the names GetElementForm
    ''' reads.
    ''' </summary>
    Private Sub WriteElementForm(ByVal wr As XmlWriter, ByVal value As CForm)
        WriteElement(wr, "left", value.Left)
        WriteElement(wr, "top", value.Top)
        WriteElement(wr, "width", value.Width)
        WriteElement(wr, "height", value.Heigt)
    End Sub

    ''' <summary>
    ''' Writes geometry first and then the file fields, in the same names GetElementFormFile reads;
    ''' the folder path goes through WritePathElement so folders under the application directory are
    ''' stored relative.
    ''' </summary>
    Private Sub WriteElementFormFile(ByVal wr As XmlWriter, ByVal form As CFormFile)
        Me.WriteElementForm(wr, form)
        With form
            Me.WriteElement(wr, "selected_index", .SelectedIndex.ToString())
            Me.WritePathElement(wr, "folder_path", .FolderPath)
            Me.WriteElement(wr, "file_ext", .FileExt)
        End With
    End Sub
    ''' <summary>
    ''' Same path handling as the two-argument overload, plus one attribute written before the text.
    ''' </summary>
    Private Sub WritePathElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As String, ByVal attName As String, ByVal attValue As String)
        Try
            value = System.IO.Path.GetFullPath(value).Replace(My.Application.Info.DirectoryPath + "\", "")
        Catch ex As Exception
            value = ""
        End Try
        wr.WriteStartElement(name)
        wr.WriteAttributeString(attName, attValue)
        wr.WriteValue(value)
        wr.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Expands the value to a full path and removes every occurrence of the application directory
    ''' followed by a backslash, so with the application in C:\App a value of C:\App\data is written
    ''' as data; a value GetFullPath rejects, such as an empty string, is written as empty.
    ''' </summary>
    Private Sub WritePathElement(ByVal wr As XmlWriter, ByVal name As String, ByVal value As String)
        Try
            value = System.IO.Path.GetFullPath(value).Replace(My.Application.Info.DirectoryPath + "\", "")
        Catch ex As Exception
            value = ""
        End Try
        wr.WriteStartElement(name)
        wr.WriteValue(value)
        wr.WriteEndElement()
    End Sub
End Class

''' <summary>
''' StringʕsƂȂ̐Ղl𓾂@\
''' </summary>
Public Class CHash
    ''' <summary>
    ''' Call counter that GetNextString increments before each hash, so every draw hashes a
    ''' different input.
    ''' </summary>
    Dim mCounter As Integer = 0
    Dim mText As String
    ''' <summary>
    ''' Seed string: the constructor text followed by its own MD5 hex digest.
    ''' </summary>
    Dim mHash As String

    ''' <summary>
    ''' Only the text decides the seed, so the same text always yields the same sequence, starting
    ''' again from the first value for each new instance.
    ''' </summary>
    Public Sub New(ByVal text As String)
        Me.mText = text
        Me.mHash = mText & GetMD5String(Me.mText)
    End Sub
    Public ReadOnly Property Text() As String
        Get
            Return Me.mText
        End Get
    End Property
    Public Function NextString() As String
        Return GetNextString()
    End Function
    Public Function [Next]() As Integer
        Return GetNextValue()
    End Function
    ''' <summary>
    ''' Returns Next() Mod maxValue, in 0 to maxValue-1; a maxValue of zero or less returns 0
    ''' without drawing, so the counter does not advance.
    ''' </summary>
    Public Function [Next](ByVal maxValue As Integer) As Integer
        If maxValue > 0 Then
            Return Me.Next() Mod maxValue
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Shifts a draw from 0 to the span into the range; Next(3, 10) takes Next(7), giving 0 to 6,
    ''' and adds 3 for 3 to 9; when minValue is not below maxValue it returns minValue without
    ''' drawing.
    ''' </summary>
    Public Function [Next](ByVal minValue As Integer, ByVal maxValue As Integer) As Integer
        If minValue < maxValue Then
            Return Me.Next(maxValue - minValue) + minValue
        End If
        Return minValue
    End Function

    ''' <summary>
    ''' Reads the first seven hex digits of the next hash, weighting the digit at position i by 16
    ''' to the power i, so a hash starting a3 contributes 10 + 3*16 = 58 from those two digits.
    ''' Seven digits keep the result between 0 and 268435455, within Integer range.
    ''' </summary>
    Private Function GetNextValue() As Integer
        Dim s As String = LCase(GetNextString()), le As Integer, ret As Integer, i As Integer, v As Integer
        le = System.Math.Min(s.Length(), 7)
        ret = 0
        For i = 0 To le - 1
            v = "0123456789abcdef".IndexOf(s(i))
            If v >= 0 Then
                ret += CInt(System.Math.Pow(16, i)) * v
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' The counter goes up first, so the first call hashes 1_ followed by the seed, the second 2_
    ''' followed by the seed, and so on.
    ''' </summary>
    Private Function GetNextString() As String
        mCounter += 1
        Return GetMD5String(String.Format("{0}_{1}", mCounter, Me.mHash))
    End Function

    ''' <summary>
    ''' Hashes the UTF-8 bytes of the text with MD5 and returns the 16-byte digest as 32 lowercase
    ''' hex characters, with BitConverter's dashes removed.
    ''' </summary>
    Private Function GetMD5String(ByVal text As String) As String
        Dim bytes As Byte(), data As Byte()
        bytes = System.Text.Encoding.UTF8.GetBytes(text)
        Dim md5 As New MD5CryptoServiceProvider
        data = md5.ComputeHash(bytes)
        md5.Clear()
        Dim ret As String = BitConverter.ToString(data).ToLower().Replace("-", "")
        Return ret
    End Function
End Class
