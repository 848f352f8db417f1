' Stand-in for SourceSafeTypeLib, the COM library of Visual SourceSafe, a version-control host that
' cannot be had here and is not rebuilt. It holds only the members the program calls. A database
' is a folder holding srcsafe.ini; its projects and files are the folders and files under "data"
' beside that file ("$/" is data/, "$/App/a.sql" is data/App/a.sql). Sign-in is not rebuilt: any
' user name and password are taken. Labels are appended to labels.txt beside srcsafe.ini.
Namespace SourceSafeTypeLib

    Public Enum VSSItemType
        VSSITEM_PROJECT = 0
        VSSITEM_FILE = 1
    End Enum

    Public Interface IVSSDatabase
        Sub Open(ByVal SrcSafeIni As String, ByVal Username As String, ByVal Password As String)
        Function VSSItem(ByVal Spec As String, Optional ByVal Deleted As Boolean = False) As IVSSItem
        Property CurrentProject As String
    End Interface

    Public Interface IVSSItem
        ReadOnly Property Spec As String
        ReadOnly Property Name As String
        ReadOnly Property [Type] As Integer
        Function Items(Optional ByVal IncludeDeleted As Boolean = False) As IEnumerable
        Sub [Get](ByRef Local As String, Optional ByVal iFlags As Integer = 0)
        Sub Label(ByVal Label As String, Optional ByVal Comment As String = "")
    End Interface

    Public Class VSSDatabase
        Implements IVSSDatabase

        Friend IniFile As String

        Public Property CurrentProject As String = "$/" Implements IVSSDatabase.CurrentProject

        Public Sub Open(ByVal SrcSafeIni As String, ByVal Username As String, ByVal Password As String) Implements IVSSDatabase.Open
            If Not File.Exists(SrcSafeIni) Then
                Throw New FileNotFoundException("The SourceSafe database " & SrcSafeIni & " does not exist.", SrcSafeIni)
            End If
            IniFile = Path.GetFullPath(SrcSafeIni)
        End Sub

        Public Function VSSItem(ByVal Spec As String, Optional ByVal Deleted As Boolean = False) As IVSSItem Implements IVSSDatabase.VSSItem
            Dim ItemPath As String = Path.Combine(Path.GetDirectoryName(IniFile), "data", Spec.Substring(2).TrimEnd("/"c).Replace("/"c, Path.DirectorySeparatorChar))
            If Not Directory.Exists(ItemPath) AndAlso Not File.Exists(ItemPath) Then
                Throw New FileNotFoundException(Spec & " is not an existing file or project.", Spec)
            End If
            Return New Item(Me, ItemPath, Spec)
        End Function
    End Class

    Friend Class Item
        Implements IVSSItem

        Private mDatabase As VSSDatabase
        Private mPath As String
        Private mSpec As String

        Friend Sub New(ByVal Database As VSSDatabase, ByVal ItemPath As String, ByVal Spec As String)
            mDatabase = Database
            mPath = ItemPath
            mSpec = If(Spec.Length > 2, Spec.TrimEnd("/"c), Spec)
        End Sub

        Public ReadOnly Property Spec As String Implements IVSSItem.Spec
            Get
                Return mSpec
            End Get
        End Property

        Public ReadOnly Property Name As String Implements IVSSItem.Name
            Get
                Return Path.GetFileName(mPath)
            End Get
        End Property

        Public ReadOnly Property [Type] As Integer Implements IVSSItem.Type
            Get
                Return If(Directory.Exists(mPath), VSSItemType.VSSITEM_PROJECT, VSSItemType.VSSITEM_FILE)
            End Get
        End Property

        ''' <summary>The sub-projects and files of a project, in name order.</summary>
        Public Function Items(Optional ByVal IncludeDeleted As Boolean = False) As IEnumerable Implements IVSSItem.Items
            Dim Children As New List(Of IVSSItem)
            Dim Names As String() = Directory.GetFileSystemEntries(mPath)
            Array.Sort(Names, StringComparer.Ordinal)
            For Each ChildPath As String In Names
                Children.Add(New Item(mDatabase, ChildPath, mSpec.TrimEnd("/"c) & "/" & Path.GetFileName(ChildPath)))
            Next
            Return Children
        End Function

        ''' <summary>Copies a file item to Local, creating its folder and replacing an older copy.</summary>
        Public Sub [Get](ByRef Local As String, Optional ByVal iFlags As Integer = 0) Implements IVSSItem.Get
            Dim Target As String = Local.Replace("\"c, Path.DirectorySeparatorChar)
            Directory.CreateDirectory(Path.GetDirectoryName(Target))
            File.Copy(mPath, Target, True)
        End Sub

        Public Sub Label(ByVal Label As String, Optional ByVal Comment As String = "") Implements IVSSItem.Label
            File.AppendAllText(Path.Combine(Path.GetDirectoryName(mDatabase.IniFile), "labels.txt"), mSpec & vbTab & Label & vbTab & Comment & Environment.NewLine)
        End Sub
    End Class

End Namespace
