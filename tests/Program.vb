Imports System.Reflection
Imports PELRITO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts with an empty "My 8960 Configs" and default settings, under a HOME that the
''' test command points at a fresh temporary folder, and ends with the main window closed.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly Store As String

    Protected Sub New()
        Dim sHome As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If Not sHome.StartsWith(Path.GetTempPath()) Then Throw New InvalidOperationException("Run the tests with HOME set to a fresh temporary folder.")
        Store = Path.Combine(sHome, "My 8960 Configs")
        If Directory.Exists(Store) Then Directory.Delete(Store, True)
        PELRITO.My.MySettings.Default.Reset()
    End Sub

    ''' <summary>
    ''' The main window's default instance, which the program starts and ConnManager writes into.
    ''' </summary>
    Protected ReadOnly Property Main() As frmMain
        Get
            Return PELRITO.My.MyProject.Forms.frmMain
        End Get
    End Property

    Protected Function StartProgram() As frmMain
        Main.Show()
        Return Main
    End Function

    Protected Function Listed() As String()
        Return Main.lv1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>
    ''' Selects a listed item and releases the left button over it, as a click on it does.
    ''' </summary>
    Protected Sub ClickItem(ByVal item As ListViewItem)
        item.Selected = True
        Dim r As Drawing.Rectangle = item.Bounds
        Raise(Main.lv1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0))
    End Sub

    ''' <summary>
    ''' Raises an event of a control or dialog through its protected On... method.
    ''' </summary>
    Protected Shared Sub Raise(ByVal source As Object, ByVal sMethod As String, ByVal args As EventArgs)
        source.GetType().GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(source, New Object() {args})
    End Sub

    ''' <summary>
    ''' Answers the next modal window with result and returns the titles of the windows answered.
    ''' </summary>
    Protected Shared Function AnswerDialogs(ByVal result As DialogResult) As List(Of String)
        Dim titles As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In System.Windows.Forms.Application.OpenForms
                                       If f.Modal Then
                                           timer.Stop()
                                           titles.Add(f.Text)
                                           f.DialogResult = result
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return titles
    End Function

    ''' <summary>
    ''' Writes a file in a temporary folder and opens it with Browse's dialog, as picking it does.
    ''' </summary>
    Protected Sub OpenFile(ByVal sName As String, ByVal sText As String)
        Dim sFile As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName, sName)
        File.WriteAllText(sFile, sText)
        Main.fileDiag.FileName = sFile
        Raise(Main.fileDiag, "OnFileOk", New ComponentModel.CancelEventArgs())
    End Sub

    Protected Function ReadXconfig(ByVal sSerial As String) As Xml.XmlDocument
        Dim doc As New Xml.XmlDocument
        doc.Load(Path.Combine(Store, sSerial & ".xml"))
        Return doc
    End Function

    Protected Shared Function Sample(ByVal sName As String) As String
        Return File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sName))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToArray()
            f.Close()
        Next
    End Sub
End Class
