Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports ICSharpCode.SharpZipLib.Zip

Public Class FrmPlant

    ''' <summary>
    ''' Path of the archive last passed to LoadSubStation; UnzipFile derives the extraction folder
    ''' name from it.
    ''' </summary>
    Private fileName As String
    ''' <summary>
    ''' Full path of the file the user double-clicked in the tree, or unchanged if no file node was
    ''' chosen before the form closed.
    ''' </summary>
    Private _propertyFileName As String

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Within this class only the double-click handler assigns this, just before closing the form,
    ''' so it holds the selection once the form has closed.
    ''' </summary>
    Public Property PropertyFileName() As String
        Get
            Return _propertyFileName
        End Get
        Set(ByVal value As String)
            _propertyFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Takes an archive path, extracts it through UnzipFile, deserializes the .stb file found there
    ''' as XML into a structDatabaseTree, and rebuilds the tree from it. Any exception in these
    ''' steps, including ones thrown while building the tree, is shown to the user as a message box
    ''' instead of propagating.
    ''' </summary>
    Public Sub LoadSubStation(ByVal name As String)
        fileName = name
        Dim serSubStation As New Xml.Serialization.XmlSerializer(GetType(MDDatabase.structDatabaseTree))
        Dim objDatabaseTree As MDDatabase.structDatabaseTree
        Dim srReader As StreamReader
        Dim stbPath As String


        Try


            ' Nothing here means extraction failed or no .stb file was found, and the tree is then
            ' left as it was or cleared by UnzipFile.
            stbPath = UnzipFile()
            If stbPath IsNot Nothing Then

                srReader = New StreamReader(stbPath)

                ' The .stb file must hold XML that matches structDatabaseTree, or Deserialize
                ' throws and the message box below reports it.
                objDatabaseTree = CType(serSubStation.Deserialize(srReader), MDDatabase.structDatabaseTree)

                Call PopulateTree(objDatabaseTree)
                srReader.Close()

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)

        Finally
            ' Runs on both success and failure, so the reader is released even when
            ' deserialization or PopulateTree throws.
            If Not (srReader Is Nothing) Then srReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the path of the .stb file inside the folder for the current archive, extracting the
    ''' archive only when that folder does not exist yet. The folder path is DIR_UNZIP_STB joined by
    ''' plain concatenation with the archive name minus its extension, so reopening the same archive
    ''' reuses earlier extracted content. Also records the found file in General.stbFileName, which
    ''' the double-click handler uses to resolve relative file names.
    ''' </summary>
    Private Function UnzipFile() As String
        Dim stbName As String = Path.GetFileNameWithoutExtension(fileName)
        Dim stbDirectory As String

        ' Derives the name of the folder that holds the previously loaded .stb file: for a
        ' stbFileName of ...\PlantA\data.stb, GetDirectoryName gives ...\PlantA and GetFileName of
        ' that gives PlantA.
        If General.stbFileName IsNot String.Empty Then
            stbDirectory = System.IO.Path.GetDirectoryName(General.stbFileName)
            stbDirectory = Path.GetFileName(stbDirectory)
        End If

        If Not Directory.Exists(General.DIR_UNZIP_STB + stbName) Then
            ' When the base folder is missing, CreateDirectory builds it and the archive folder in
            ' one call, so there is nothing older to remove.
            If Not Directory.Exists(General.DIR_UNZIP_STB) Then
                Directory.CreateDirectory(General.DIR_UNZIP_STB + stbName)
            Else
                ' Removes the whole folder extracted for the previously loaded archive before
                ' extracting the new one, so only the latest extraction is kept next to the new
                ' one.
                Directory.Delete(General.DIR_UNZIP_STB + stbDirectory, True)
                Directory.CreateDirectory(General.DIR_UNZIP_STB + stbName)
            End If
            Dim zip As New FastZip
            Try
                ' Extracts the archive into its own folder; a corrupt or unreadable archive throws
                ' and is handled by the Catch below.
                zip.ExtractZip(fileName, General.DIR_UNZIP_STB + stbName, "")
                Dim STBPath As String

                ' If several .stb files are present, the last one returned by GetFiles wins, both
                ' for the return value and for General.stbFileName.
                For Each stb As String In Directory.GetFiles(General.DIR_UNZIP_STB + stbName, "*.stb")
                    STBPath = stb
                    General.stbFileName = stb
                Next

                ' STBPath is still Nothing when the archive held no .stb file, which makes
                ' LoadSubStation skip deserialization.
                Return STBPath

            Catch ex As Exception
                ' Undoes the partial extraction and forgets the previous .stb path, so the next
                ' call extracts again instead of reusing a broken folder.
                General.stbFileName = String.Empty
                Directory.Delete(General.DIR_UNZIP_STB + stbName, True)
                Me.TreeSTB.Nodes.Clear()
                Return Nothing
            End Try

        End If
        ' Reached only when the archive folder already existed; same selection rule as above,
        ' returning Nothing if the folder holds no .stb file.
        Dim existingPath As String = Nothing
        For Each stb As String In Directory.GetFiles(General.DIR_UNZIP_STB + stbName, "*.stb")
            existingPath = stb
            General.stbFileName = stb
        Next
        Return existingPath
    End Function

    ''' <summary>
    ''' Rebuilds TreeSTB as substation, line, header category, header, date and file levels. Each
    ''' level finds the node it just added by a running index that matches the order items are
    ''' added, so every counter must start at 0 for its parent and be incremented once per added
    ''' child. The image index on each node selects the picture by its position in LoadImageList.
    ''' </summary>
    Private Sub PopulateTree(ByVal substations As MDDatabase.structDatabaseTree)

        Dim substationNode As Integer = 0
        Dim lineNode As Integer
        Dim headerCTNode As Integer
        Dim headerCBNode As Integer
        Dim headerCTItemNode As Integer
        Dim headerGGNode As Integer
        Dim headerPTNode As Integer
        Dim headerVTNode As Integer
        Dim imageList As ImageList

        ' Index order in this list is what the ImageIndex values below rely on: 0 substation, 1
        ' line, 2 to 6 the five header categories, 7 date, 8 file.
        imageList = LoadImageList()

        TreeSTB.Nodes.Clear()
        ' Suspends repainting while thousands of nodes may be added; the Finally block resumes it
        ' even if building throws partway.
        TreeSTB.BeginUpdate()
        Try

        ' The previous list is disposed only after the tree has been switched to the new one, so
        ' repeated loads do not keep old image lists alive.
        Dim oldImageList As ImageList = TreeSTB.ImageList
        TreeSTB.ImageList = imageList
        If oldImageList IsNot Nothing Then oldImageList.Dispose()

        For Each plant In substations.Substations

            ' Each substation node gets a label prefix taken from the message table, followed by
            ' its name.
            TreeSTB.Nodes.Add(MDMessages.Messages(542) & " " & plant.SubstationName)
            TreeSTB.Nodes(substationNode).SelectedImageIndex = 0
            TreeSTB.Nodes(substationNode).ImageIndex = 0

            ' Line indexes restart for each substation, since they address children of the current
            ' substation node.
            lineNode = 0
            For Each line In plant.Lines
                TreeSTB.Nodes(substationNode).Nodes.Add(MDMessages.Messages(543) & " " & line.LineName)
                TreeSTB.Nodes(substationNode).Nodes(lineNode).ImageIndex = 1
                TreeSTB.Nodes(substationNode).Nodes(lineNode).SelectedImageIndex = 1

                ' headerCTNode counts the category nodes already added under the current line, not
                ' CT headers; for example, with HeadersCB Nothing and HeadersCT present the CT
                ' category sits at index 0, with both present at index 1. The other counters index
                ' the headers inside each category and also index that category's array on the
                ' line.
                headerCTNode = 0
                headerCBNode = 0
                headerCTItemNode = 0
                headerGGNode = 0
                headerPTNode = 0
                headerVTNode = 0

                ' A category node is added only when its array is not Nothing; an empty but
                ' present array still gets a category node with no children.
                If plant.Lines(lineNode).HeadersCB IsNot Nothing Then
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes.Add(MDMessages.Messages(541))
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).ImageIndex = 2
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).SelectedImageIndex = 2
                    For Each break In plant.Lines(lineNode).HeadersCB

                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes.Add(MDMessages.Messages(544) & " " & break.HeaderName)
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCBNode).ImageIndex = 2
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCBNode).SelectedImageIndex = 2

                        Dim dateNodeCB As Integer = 0
                        ' headerCBNode indexes the HeadersCB array in step with the For Each, so
                        ' the two must stay in the same order.
                        For Each result In plant.Lines(lineNode).HeadersCB(headerCBNode).Dates

                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCBNode).Nodes.Add(result.DateResult)
                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCBNode).Nodes(dateNodeCB).ImageIndex = 7
                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCBNode).Nodes(dateNodeCB).SelectedImageIndex = 7

                            Dim fileNodeCB As Integer = 0
                            ' dateNodeCB addresses both the date node just added and the matching
                            ' entry in Dates, so the two must stay in step.
                            For Each fileName In plant.Lines(lineNode).HeadersCB(headerCBNode).Dates(dateNodeCB).FileNames

                                ' The shown name drops the last 21 characters, e.g. a 30-character
                                ' file name shows its first 9; a name shorter than 21 characters
                                ' makes Substring throw, which ends tree building and is reported
                                ' by LoadSubStation.
                                Call TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCBNode).Nodes(dateNodeCB).Nodes.Add(fileName.Substring(0, fileName.Length - 21))
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCBNode).Nodes(dateNodeCB).Nodes(fileNodeCB).ImageIndex = 8
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCBNode).Nodes(dateNodeCB).Nodes(fileNodeCB).SelectedImageIndex = 8
                                ' The full file name goes in Tag; only file nodes get a Tag, which
                                ' is how the double-click handler tells them apart from every
                                ' other level.
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCBNode).Nodes(dateNodeCB).Nodes(fileNodeCB).Tag = fileName
                                fileNodeCB = fileNodeCB + 1
                            Next
                            dateNodeCB = dateNodeCB + 1
                        Next
                        headerCBNode = headerCBNode + 1
                    Next
                    ' Moves the category index past the CB category so the next present category
                    ' lands on the next child of the line.
                    headerCTNode = headerCTNode + 1
                End If
                ' Same build pattern as the CB block, with headerCTItemNode counting headers
                ' inside this category and image 3 for them.
                If plant.Lines(lineNode).HeadersCT IsNot Nothing Then
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes.Add(MDMessages.Messages(540))
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).ImageIndex = 3
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).SelectedImageIndex = 3
                    For Each break In plant.Lines(lineNode).HeadersCT

                        Dim dateNodeCT As Integer = 0
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes.Add(MDMessages.Messages(544) & " " & break.HeaderName)
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCTItemNode).ImageIndex = 3
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCTItemNode).SelectedImageIndex = 3

                        For Each result In plant.Lines(lineNode).HeadersCT(headerCTItemNode).Dates

                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCTItemNode).Nodes.Add(result.DateResult)
                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCTItemNode).Nodes(dateNodeCT).ImageIndex = 7
                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCTItemNode).Nodes(dateNodeCT).SelectedImageIndex = 7

                            Dim fileNodeCT As Integer = 0
                            For Each fileName In plant.Lines(lineNode).HeadersCT(headerCTItemNode).Dates(dateNodeCT).FileNames

                                Call TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCTItemNode).Nodes(dateNodeCT).Nodes.Add(fileName.Substring(0, fileName.Length - 21))
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCTItemNode).Nodes(dateNodeCT).Nodes(fileNodeCT).ImageIndex = 8
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCTItemNode).Nodes(dateNodeCT).Nodes(fileNodeCT).SelectedImageIndex = 8
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerCTItemNode).Nodes(dateNodeCT).Nodes(fileNodeCT).Tag = fileName
                                fileNodeCT = fileNodeCT + 1
                            Next
                            dateNodeCT = dateNodeCT + 1
                        Next
                        headerCTItemNode = headerCTItemNode + 1
                    Next

                    ' Advances past the CT category so GG, PT or VT, if present, take the next
                    ' position.
                    headerCTNode = headerCTNode + 1
                End If

                ' Same pattern with image 4 and headerGGNode as the header counter.
                If plant.Lines(lineNode).HeadersGG IsNot Nothing Then
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes.Add(MDMessages.Messages(539))
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).ImageIndex = 4
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).SelectedImageIndex = 4
                    For Each break In plant.Lines(lineNode).HeadersGG

                        Dim dateNodeGG As Integer = 0
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes.Add(MDMessages.Messages(544) & " " & break.HeaderName)
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerGGNode).ImageIndex = 4
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerGGNode).SelectedImageIndex = 4

                        For Each result In plant.Lines(lineNode).HeadersGG(headerGGNode).Dates

                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerGGNode).Nodes.Add(result.DateResult)
                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerGGNode).Nodes(dateNodeGG).ImageIndex = 7
                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerGGNode).Nodes(dateNodeGG).SelectedImageIndex = 7

                            Dim fileNodeGG As Integer = 0
                            For Each fileName In plant.Lines(lineNode).HeadersGG(headerGGNode).Dates(dateNodeGG).FileNames

                                Call TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerGGNode).Nodes(dateNodeGG).Nodes.Add(fileName.Substring(0, fileName.Length - 21))
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerGGNode).Nodes(dateNodeGG).Nodes(fileNodeGG).ImageIndex = 8
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerGGNode).Nodes(dateNodeGG).Nodes(fileNodeGG).SelectedImageIndex = 8
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerGGNode).Nodes(dateNodeGG).Nodes(fileNodeGG).Tag = fileName
                                fileNodeGG = fileNodeGG + 1
                            Next
                            dateNodeGG = dateNodeGG + 1
                        Next
                        headerGGNode = headerGGNode + 1
                    Next

                    headerCTNode = headerCTNode + 1
                End If
                ' Same pattern with image 5 and headerPTNode as the header counter.
                If plant.Lines(lineNode).HeadersPT IsNot Nothing Then
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes.Add(MDMessages.Messages(538))
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).ImageIndex = 5
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).SelectedImageIndex = 5
                    For Each break In plant.Lines(lineNode).HeadersPT

                        Dim dateNodePT As Integer = 0
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes.Add(MDMessages.Messages(544) & " " & break.HeaderName)
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerPTNode).ImageIndex = 5
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerPTNode).SelectedImageIndex = 5
                        For Each result In plant.Lines(lineNode).HeadersPT(headerPTNode).Dates

                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerPTNode).Nodes.Add(result.DateResult)
                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerPTNode).Nodes(dateNodePT).ImageIndex = 7
                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerPTNode).Nodes(dateNodePT).SelectedImageIndex = 7

                            Dim fileNodePT As Integer = 0
                            For Each fileName In plant.Lines(lineNode).HeadersPT(headerPTNode).Dates(dateNodePT).FileNames

                                Call TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerPTNode).Nodes(dateNodePT).Nodes.Add(fileName.Substring(0, fileName.Length - 21))
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerPTNode).Nodes(dateNodePT).Nodes(fileNodePT).ImageIndex = 8
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerPTNode).Nodes(dateNodePT).Nodes(fileNodePT).SelectedImageIndex = 8
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerPTNode).Nodes(dateNodePT).Nodes(fileNodePT).Tag = fileName
                                fileNodePT = fileNodePT + 1

                            Next
                            dateNodePT = dateNodePT + 1
                        Next
                        headerPTNode = headerPTNode + 1
                    Next

                    headerCTNode = headerCTNode + 1
                End If
                ' Same pattern with image 6 and headerVTNode as the header counter; being last,
                ' its increment only matters for consistency.
                If plant.Lines(lineNode).HeadersVT IsNot Nothing Then
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes.Add(MDMessages.Messages(537))
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).ImageIndex = 6
                    TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).SelectedImageIndex = 6
                    For Each break In plant.Lines(lineNode).HeadersVT

                        Dim dateNodeVT As Integer = 0
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes.Add(MDMessages.Messages(544) & " " & break.HeaderName)
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerVTNode).ImageIndex = 6
                        TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerVTNode).SelectedImageIndex = 6

                        For Each result In plant.Lines(lineNode).HeadersVT(headerVTNode).Dates

                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerVTNode).Nodes.Add(result.DateResult)
                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerVTNode).Nodes(dateNodeVT).ImageIndex = 7
                            TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerVTNode).Nodes(dateNodeVT).SelectedImageIndex = 7

                            Dim fileNodeVT As Integer = 0
                            For Each fileName In plant.Lines(lineNode).HeadersVT(headerVTNode).Dates(dateNodeVT).FileNames

                                Call TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerVTNode).Nodes(dateNodeVT).Nodes.Add(fileName.Substring(0, fileName.Length - 21))
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerVTNode).Nodes(dateNodeVT).Nodes(fileNodeVT).ImageIndex = 8
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerVTNode).Nodes(dateNodeVT).Nodes(fileNodeVT).SelectedImageIndex = 8
                                TreeSTB.Nodes(substationNode).Nodes(lineNode).Nodes(headerCTNode).Nodes(headerVTNode).Nodes(dateNodeVT).Nodes(fileNodeVT).Tag = fileName
                                fileNodeVT = fileNodeVT + 1
                            Next
                            dateNodeVT = dateNodeVT + 1
                        Next
                        headerVTNode = headerVTNode + 1
                    Next
                    headerCTNode = headerCTNode + 1
                End If
                ' Keeps lineNode equal to the position of the next line node, which the
                ' Lines(lineNode) lookups above also depend on.
                lineNode = lineNode + 1
            Next
            substationNode = substationNode + 1
        Next

        Finally
            ' Paired with BeginUpdate above so the control repaints even when an exception leaves
            ' the tree half built.
            TreeSTB.EndUpdate()
        End Try

    End Sub

    ''' <summary>
    ''' Builds a fresh image list from the project resources on each call; PopulateTree gives it to
    ''' the tree and disposes the previous one.
    ''' </summary>
    Private Function LoadImageList() As ImageList
        Dim imageList As New Windows.Forms.ImageList

        imageList.Images.Add(My.Resources.ResourceManager.GetObject("Substation"))
        imageList.Images.Add(My.Resources.ResourceManager.GetObject("Line"))
        imageList.Images.Add(My.Resources.ResourceManager.GetObject("HeaderCB"))
        imageList.Images.Add(My.Resources.ResourceManager.GetObject("HeaderCT"))
        imageList.Images.Add(My.Resources.ResourceManager.GetObject("HeaderGG"))
        imageList.Images.Add(My.Resources.ResourceManager.GetObject("HeaderPT"))
        imageList.Images.Add(My.Resources.ResourceManager.GetObject("HeaderVT"))
        imageList.Images.Add(My.Resources.ResourceManager.GetObject("_Date"))
        imageList.Images.Add(My.Resources.ResourceManager.GetObject("File"))

        Return imageList
    End Function

    ''' <summary>
    ''' Double-clicking a file node resolves it against the folder of the current .stb file, stores
    ''' the full path and closes the form; other nodes do nothing.
    ''' </summary>
    Private Sub TreeSTB_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeSTB.NodeMouseDoubleClick
        If Not IsNothing(e.Node) Then
            ' Only file nodes carry a Tag, so this filters out substation, line, category, header
            ' and date nodes.
            If IsNothing(e.Node.Tag) Then Exit Sub
            ' The tag holds a name relative to the folder that contains General.stbFileName, i.e.
            ' the extraction folder of the loaded archive.
            Dim filePath As String = Path.Combine(System.IO.Path.GetDirectoryName(General.stbFileName), CStr(e.Node.Tag))
            ' If the file is not in the extracted folder, the form stays open and PropertyFileName
            ' is left unchanged.
            If Not File.Exists(filePath) Then Exit Sub
            PropertyFileName = filePath
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Applies translated texts to this form's controls, keyed by the form's Name.
    ''' </summary>
    Private Sub FrmPlant_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MDGlobal.g_fMain.Translations.TranslateControls(Me.Name, Me)
    End Sub
End Class
