' Stand-in for ExpTreeLib.SystemImageListManager: an icon index by kind of item instead of the
' Windows shell's system image list.
Public Class SystemImageListManager
    ''' <summary>
    ''' 0 for a disk, 1 for a closed folder, 2 for an open or selected one, 3 for a file.
    ''' </summary>
    Public Shared Function GetIconIndex(ByVal item As CShItem, ByVal open As Boolean, ByVal selected As Boolean) As Integer
        If item.IsDisk Then Return 0
        If item.IsFolder Then Return If(open OrElse selected, 2, 1)
        Return 3
    End Function
End Class
