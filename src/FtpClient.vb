Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Reads one file over FTP: a control connection, USER and PASS, then RETR over a passive data
''' connection. A refused command or a lost connection throws.
''' </summary>
Public Class FtpClient
    Private _host As String
    Private _remotePath As String
    Private _user As String
    Private _password As String
    Private _port As Integer
    Private _control As TcpClient
    Private _reader As StreamReader
    Private _writer As StreamWriter

    Public Sub New(ByVal host As String, ByVal remotePath As String, ByVal user As String, ByVal password As String, ByVal port As Integer)
        _host = host
        _remotePath = remotePath
        _user = user
        _password = password
        _port = port
    End Sub

    ''' <summary>
    ''' Opens the control connection and reads the server's greeting.
    ''' </summary>
    Public Sub Connect()
        _control = New TcpClient(_host, _port)
        _control.ReceiveTimeout = 17500
        _reader = New StreamReader(_control.GetStream(), Encoding.ASCII)
        _writer = New StreamWriter(_control.GetStream(), Encoding.ASCII)
        _writer.NewLine = vbCrLf
        _writer.AutoFlush = True
        CheckReply(ReadReply(), 220)
    End Sub

    Public Sub Login()
        Dim sReply As String = SendCommand("USER " & _user, 230, 331)
        If sReply.StartsWith("331") Then SendCommand("PASS " & _password, 230, 202)
    End Sub

    ''' <summary>
    ''' Returns the text of the remote path, or of the file sFileName under it when that is not "".
    ''' </summary>
    Public Function GetFileAsString(ByVal sFileName As String) As String
        Dim sPath As String = _remotePath
        If sFileName <> "" Then sPath = _remotePath.TrimEnd("/"c) & "/" & sFileName
        SendCommand("TYPE I", 200)
        ' 227 Entering Passive Mode (h1,h2,h3,h4,p1,p2)
        Dim sReply As String = SendCommand("PASV", 227)
        Dim arr As String() = sReply.Substring(sReply.IndexOf("(") + 1).Split(")"c)(0).Split(","c)
        Dim sDataHost As String = String.Join(".", arr, 0, 4)
        Dim buffer As New MemoryStream
        Using data As New TcpClient(sDataHost, CInt(arr(4)) * 256 + CInt(arr(5)))
            data.ReceiveTimeout = 17500
            SendCommand("RETR " & sPath, 125, 150)
            data.GetStream().CopyTo(buffer)
        End Using
        CheckReply(ReadReply(), 226, 250)
        Return Encoding.Default.GetString(buffer.ToArray())
    End Function

    Private Function SendCommand(ByVal sCommand As String, ByVal ParamArray codes As Integer()) As String
        _writer.WriteLine(sCommand)
        Return CheckReply(ReadReply(), codes)
    End Function

    ''' <summary>
    ''' Reads a reply, skipping the lines of a multi-line one, and returns its last line.
    ''' </summary>
    Private Function ReadReply() As String
        Dim sLine As String = _reader.ReadLine()
        If sLine IsNot Nothing AndAlso sLine.Length > 3 AndAlso sLine.Chars(3) = "-"c Then
            Dim sEnd As String = sLine.Substring(0, 3) & " "
            Do
                sLine = _reader.ReadLine()
            Loop Until sLine Is Nothing OrElse sLine.StartsWith(sEnd)
        End If
        If sLine Is Nothing Then Throw New IOException("FTP connection closed by " & _host)
        Return sLine
    End Function

    Private Function CheckReply(ByVal sReply As String, ByVal ParamArray codes As Integer()) As String
        If Array.IndexOf(codes, CInt(Val(sReply.Substring(0, 3)))) < 0 Then
            Throw New IOException("FTP server refused: " & sReply)
        End If
        Return sReply
    End Function
End Class
