' Stand-in for ExpTreeLib.CShItem: a file or folder read through System.IO instead of the Windows
' shell, with only the members that PELRITO calls.
Public Class CShItem
    Implements IComparable

    Public Shared strMyComputer As String = "My Computer"
    Private _path As String

    Public Sub New(ByVal path As String)
        _path = System.IO.Path.GetFullPath(path)
    End Sub

    Public ReadOnly Property Path() As String
        Get
            Return _path
        End Get
    End Property

    Public ReadOnly Property DisplayName() As String
        Get
            If IsDisk Then Return _path
            Return GetFileName()
        End Get
    End Property

    Public ReadOnly Property IsFolder() As Boolean
        Get
            Return Directory.Exists(_path)
        End Get
    End Property

    Public ReadOnly Property IsDisk() As Boolean
        Get
            Return System.IO.Path.GetPathRoot(_path) = _path
        End Get
    End Property

    Public ReadOnly Property IsFileSystem() As Boolean
        Get
            Return IsFolder OrElse File.Exists(_path)
        End Get
    End Property

    Public ReadOnly Property LastWriteTime() As DateTime
        Get
            If IsFolder Then Return Directory.GetLastWriteTime(_path)
            Return File.GetLastWriteTime(_path)
        End Get
    End Property

    Public ReadOnly Property Length() As Long
        Get
            If IsFolder Then Return 0
            Return New FileInfo(_path).Length
        End Get
    End Property

    ''' <summary>
    ''' "File Folder" for a folder, else the extension in capitals, e.g. "XML File".
    ''' </summary>
    Public ReadOnly Property TypeName() As String
        Get
            If IsFolder Then Return "File Folder"
            Return System.IO.Path.GetExtension(_path).TrimStart("."c).ToUpperInvariant() & " File"
        End Get
    End Property

    Public Function GetFileName() As String
        Return System.IO.Path.GetFileName(_path)
    End Function

    Public Function GetDirectories(ByVal refresh As Boolean) As ArrayList
        Return Items(Directory.GetDirectories(_path))
    End Function

    Public Function GetFiles() As ArrayList
        Return Items(Directory.GetFiles(_path))
    End Function

    Private Shared Function Items(ByVal paths As String()) As ArrayList
        Dim list As New ArrayList
        For Each sPath As String In paths
            list.Add(New CShItem(sPath))
        Next
        Return list
    End Function

    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Return String.Compare(DisplayName, CType(obj, CShItem).DisplayName, StringComparison.CurrentCultureIgnoreCase)
    End Function
End Class
