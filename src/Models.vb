''' <summary>
''' Builds a catalogue of models from "*.model" XML files under PathModels and up to three directory
''' levels below, and turns it into a context menu whose model items carry the model id in Tag and
''' share one click handler. Init drives everything: ModelTree.MakeTree walks the directories and
''' calls ReadModel for each file, which parses it and registers the Model in the module's
''' dictionary. GetList, GetAdditionalList and GetModel then read that dictionary, and Model.GetData
''' loads a model's data table lazily on first use.
''' </summary>
Module Models

    Public Menu As System.Windows.Forms.ContextMenu = New System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Keyed by ModelId, which ReadModel sets to the full path of the .model file.
    ''' </summary>
    Private List As Dictionary(Of String, Model) = New Dictionary(Of String, Model)
    Private InputDirectory As String
    ''' <summary>
    ''' Flat "All models" submenu: Init adds the root models and GetMenuItems adds each category's
    ''' models, so each model shows up both here and under its category.
    ''' </summary>
    Private AllMenu As System.Windows.Forms.MenuItem
    Private MenuClickEventHandler As EventHandler
    Public Class Model
        Public ModelId As String
        Public Name As String = ""
        Public Version As String
        Public Desc As String
        Public FileName As String
        Public Data As DataTable = Nothing

        Public Sub New(ByVal aModelId As String)
            ModelId = aModelId
        End Sub

        ''' <summary>
        ''' The file is tab-separated with a dot as decimal separator; Data caches the result, so
        ''' the file is only read while Data is still Nothing. FileName is already absolute from
        ''' ReadModel, and Path.Combine returns a rooted second argument unchanged.
        ''' </summary>
        Public Function GetData() As DataTable
            Dim ImportSetting As New ImportSettings
            ImportSetting.FieldSeparator = GetFieldSeparatorChar(SepFld.TAB)
            ImportSetting.NumberDecimalSeparator = GetDecimalSeparatorChar(SepDec.DOT)
            If Data Is Nothing Then
                LoadCSVFile(IO.Path.Combine(PathModels, FileName), Data, ImportSetting)
            End If
            Return Data
        End Function
    End Class

    ''' <summary>
    ''' Recurses only into categories that hold a model somewhere below, so empty branches are
    ''' dropped here, unlike the root level where Init shows them disabled. Each model gets two
    ''' items, one returned here and one appended to AllMenu.
    ''' </summary>
    Private Function GetMenuItems(ByVal TreeItem As CategoryTreeItem) As System.Windows.Forms.MenuItem()
        Dim Items As New List(Of System.Windows.Forms.MenuItem)

        For Each CatItem As CategoryTreeItem In TreeItem.Categories
            If CatItem.HasModel Then Items.Add(New System.Windows.Forms.MenuItem(CatItem.Name, GetMenuItems(CatItem)))
        Next
        For Each ModelItem As ModelTreeItem In TreeItem.Models
            Dim Item As New System.Windows.Forms.MenuItem(ModelItem.Name)
            Item.Tag = ModelItem.Id
            AddHandler Item.Click, MenuClickEventHandler
            Items.Add(Item)

            Dim ItemAll As New System.Windows.Forms.MenuItem(ModelItem.Name)
            ItemAll.Tag = ModelItem.Id
            AddHandler ItemAll.Click, MenuClickEventHandler
            AllMenu.MenuItems.Add(ItemAll)

        Next

        Return Items.ToArray

    End Function

    ''' <summary>
    ''' MakeTree must run first because it fills the dictionary through ReadModel, and both the
    ''' handler and AllMenu must be set before GetMenuItems runs, since it uses them.
    ''' </summary>
    Public Sub Init(ByRef delMenuClick As EventHandler)
        Dim Tree As ModelTree = New ModelTree(PathModels)

        Tree.MakeTree()
        MenuClickEventHandler = delMenuClick
        Menu = New System.Windows.Forms.ContextMenu

        Dim Item As New System.Windows.Forms.MenuItem("Select model")

        ' A Nothing Tag lets the shared handler tell this entry apart from model entries, which
        ' carry an id.
        Item.Tag = Nothing
        AddHandler Item.Click, MenuClickEventHandler
        Menu.MenuItems.Add(Item)
        '
        AllMenu = New System.Windows.Forms.MenuItem("All models")
        Menu.MenuItems.Add(AllMenu)
        For Each ModelItem As ModelTreeItem In Tree.GetRoot.Models
            Dim ItemAll As New System.Windows.Forms.MenuItem(ModelItem.Name)
            ItemAll.Tag = ModelItem.Id
            AddHandler ItemAll.Click, MenuClickEventHandler
            AllMenu.MenuItems.Add(ItemAll)

        Next
        '
        For Each CatItem As CategoryTreeItem In Tree.GetRoot.Categories
            ' Root categories without any model are still listed, but disabled.
            If CatItem.HasModel Then
                Menu.MenuItems.Add(CatItem.Name, GetMenuItems(CatItem))
            Else
                Dim ItemM As New System.Windows.Forms.MenuItem(CatItem.Name)
                ItemM.Enabled = False
                Menu.MenuItems.Add(ItemM)
            End If
        Next

        For Each ModelItem As ModelTreeItem In Tree.GetRoot.Models
            Dim ItemFM As New System.Windows.Forms.MenuItem(ModelItem.Name)
            ItemFM.Tag = ModelItem.Id
            AddHandler ItemFM.Click, MenuClickEventHandler
            Menu.MenuItems.Add(ItemFM)
        Next

    End Sub

    ''' <summary>
    ''' Returns Nothing on any exception: unreadable XML, no "model" root element (SelectSingleNode
    ''' gives Nothing), or a file whose id is already in the dictionary, because Dictionary.Add
    ''' throws on a duplicate key.
    ''' </summary>
    Public Function ReadModel(ByVal fileName As String) As Model
        Dim File As IO.FileInfo = New IO.FileInfo(fileName)
        Try

            Dim xmlDoc As Xml.XmlDocument = New Xml.XmlDocument
            ' With no resolver, external resources such as DTDs referenced by the file are not
            ' fetched while loading.
            xmlDoc.XmlResolver = Nothing

            xmlDoc.Load(File.FullName)

            Dim Model As Model = New Model(File.FullName)

            For Each Node As Xml.XmlNode In xmlDoc.SelectSingleNode("model").ChildNodes
                Select Case Node.Name
                    Case "name"
                        Model.Name = Node.InnerText
                    Case "desc"
                        Model.Desc = Node.InnerText
                    Case "version"
                        Model.Version = Node.InnerText
                    Case "filename"
                        ' The data file name is resolved relative to the directory of the .model
                        ' file.
                        Model.FileName = IO.Path.Combine(File.Directory.FullName, Node.InnerText)

                End Select
            Next
            List.Add(Model.ModelId, Model)
            Return Model
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    Public Function GetList() As DataTable
        Dim tmpMethod As DataTable = New DataTable
        tmpMethod.Columns.Add("MethodId", GetType(String))
        tmpMethod.Columns.Add("Name", GetType(String))
        For Each KeyValue As KeyValuePair(Of String, Model) In List
            tmpMethod.Rows.Add(KeyValue.Value.ModelId, KeyValue.Value.Name)
        Next
        Return tmpMethod
    End Function
    Public Function GetAdditionalList() As DataTable
        Dim tmpMethod As DataTable = New DataTable
        tmpMethod.Columns.Add("MethodId", GetType(String))
        tmpMethod.Columns.Add("Name", GetType(String))
        ' A leading row with an empty id acts as the "nothing selected" choice.
        tmpMethod.Rows.Add("", "Select Model 2")
        For Each KeyValue As KeyValuePair(Of String, Model) In List
            tmpMethod.Rows.Add(KeyValue.Value.ModelId, KeyValue.Value.Name)
        Next
        Return tmpMethod
    End Function
    Public Function GetModel(ByVal aModelId As String) As Model
        ' An empty or Nothing id gives Nothing, while an unknown non-empty id makes the dictionary
        ' indexer throw KeyNotFoundException.
        Return If(String.IsNullOrEmpty(aModelId), Nothing, List(aModelId))
    End Function

End Module
Public Class ModelTree

    Private Root As CategoryTreeItem
    ''' <summary>
    ''' Depth limit for AddSubCategory.
    ''' </summary>
    Private MaxLevel As Integer = 3
    Private CurrLevel As Integer = 0
    ''' <summary>
    ''' Display names longer than this are cut; 0 turns the limit off.
    ''' </summary>
    Private NameLimit As Integer = 80
    Private Path As String

    Public Sub New(ByVal pPath As String)
        Path = pPath

    End Sub
    Private Sub AddModels(ByRef pItem As CategoryTreeItem)
        Dim Dir As IO.DirectoryInfo = New IO.DirectoryInfo(pItem.Path)

        For Each Model As IO.FileInfo In Dir.GetFiles("*.model", IO.SearchOption.TopDirectoryOnly)

            Dim ModelInfo As Models.Model = ReadModel(Model.FullName)
            If Not ModelInfo Is Nothing Then
                Dim ModelItem As New ModelTreeItem
                ' For example, a 100-character name becomes its first 80 characters plus "...", 83
                ' in all; Name defaults to "", so Length is safe to read.
                If NameLimit > 0 And ModelInfo.Name.Length > NameLimit Then
                    ModelItem.Name = ModelInfo.Name.Substring(0, NameLimit) & "..."
                Else
                    ModelItem.Name = ModelInfo.Name
                End If
                ModelItem.Path = Model.FullName

                ModelItem.Id = ModelInfo.ModelId


                Console.WriteLine(String.Format("{0}- {1}", "".PadLeft(CurrLevel * 2, " "), ModelItem.Name))
                pItem.Models.Add(ModelItem)
            End If
        Next
    End Sub

    Private Sub AddSubCategory(ByRef pItem As CategoryTreeItem)

        ' CurrLevel goes 0→1 for the root and rises by one per level, so three levels of
        ' subdirectories are added; the call made for a third-level category exits here, and
        ' .model files deeper down are never read.
        If CurrLevel >= MaxLevel Then Exit Sub
        CurrLevel += 1
        Dim Dir As IO.DirectoryInfo = New IO.DirectoryInfo(pItem.Path)
        For Each SubDir As IO.DirectoryInfo In Dir.GetDirectories("*.*", IO.SearchOption.TopDirectoryOnly)
            Dim Cat As CategoryTreeItem = New CategoryTreeItem(SubDir.Name, SubDir.FullName)
            If NameLimit > 0 And Cat.Name.Length > NameLimit Then Cat.Name = Cat.Name.Substring(0, NameLimit) & "..."
            ' Subcategories are filled before the category's own models; CurrLevel also sets the
            ' indentation of the console listing in AddModels.
            AddSubCategory(Cat)
            AddModels(Cat)
            pItem.Categories.Add(Cat)
        Next
        CurrLevel -= 1
    End Sub

    Public Sub MakeTree()
        Root = New CategoryTreeItem("", Path)
        AddSubCategory(Root)
        AddModels(Root)
    End Sub

    Public ReadOnly Property GetRoot() As CategoryTreeItem
        Get
            Return Root
        End Get
    End Property
End Class
Public Class ModelTreeItem
    Property Id As String
    Property Name As String
    Property Path As String
End Class
Public Class CategoryTreeItem
    Public Sub New(ByVal pName As String, ByVal pPath As String)
        Name = pName
        Path = pPath
    End Sub
    Property Name As String
    Property Path As String
    Property Categories As List(Of CategoryTreeItem) = New List(Of CategoryTreeItem)
    Property Models As List(Of ModelTreeItem) = New List(Of ModelTreeItem)
    ''' <summary>
    ''' Recursive: true if this category or any category below it holds at least one model.
    ''' </summary>
    ReadOnly Property HasModel() As Boolean
        Get
            If Me.Models.Count > 0 Then Return True
            For Each Cat As CategoryTreeItem In Categories
                If Cat.HasModel Then Return True
            Next
            Return False
        End Get
    End Property
End Class
