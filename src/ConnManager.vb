' Connects to an instrument by IP and fills its Iconfig, Tarev and LicensesTXT text from two HTTP
' pages and one anonymous FTP file, in that order. getInstrument returns the Instrument only when
' every step succeeds, and Nothing otherwise. Progress is written to frmMain's notes box and
' reported through frmMain.UpdateProgress.
Imports System.Net

Public Class ConnManager

    Public Shared Function getInstrument(ByVal sIP As String) As Instrument

        Dim Inst As Instrument
        Inst = New Instrument(sIP)

        If LANconnectInstrument(Inst) = True Then
            Return Inst
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' The requests run synchronously on the calling thread; Refresh repaints the notes box between
    ''' them so each status line appears before the next request.
    ''' </summary>
    Private Shared Function LANconnectInstrument(ByRef Inst As Instrument) As Boolean

        With frmMain.txtNotes
            Dim req As HttpWebRequest
            Dim resp As HttpWebResponse
            Dim sUrl As String

            Try
                sUrl = "http://" + Inst.IP + "/"
                req = CType(System.Net.WebRequest.Create(sUrl), System.Net.HttpWebRequest)
                req.Timeout = 3000
            Catch ex As Exception
            End Try

            Try
                sUrl = "http://" + Inst.IP + "/iconfig"
                req = CType(System.Net.WebRequest.Create(sUrl), System.Net.HttpWebRequest)
                ' Timeout is in milliseconds, so each page fetch waits up to 17.5 seconds.
                req.Timeout = 17500
                resp = CType(req.GetResponse, System.Net.HttpWebResponse)
                .Text = .Text + vbCrLf + "Reading iconfig..."
                .Refresh()
                Dim sr As New System.IO.StreamReader(resp.GetResponseStream)
                Inst.Iconfig = sr.ReadToEnd()
                sr.Close()
                frmMain.UpdateProgress(20, False)
                .Text = .Text() + vbCrLf + "Reading software applications..."
                .Refresh()
                sUrl = "http://" + Inst.IP + "/tarev"
                req = CType(System.Net.WebRequest.Create(sUrl), System.Net.HttpWebRequest)
                req.Timeout = 17500
                resp = CType(req.GetResponse, System.Net.HttpWebResponse)
                sr = New System.IO.StreamReader(resp.GetResponseStream)
                Inst.Tarev = sr.ReadToEnd()
                sr.Close()
                frmMain.UpdateProgress(30, False)
                .Text = .Text + vbCrLf + "Reading installed licenses..."
                .Refresh()

                Dim ftp As FtpClient
                ftp = New FtpClient(Inst.IP, _
                "/ide0/LICENSES/LICENSES.TXT", _
                "anonymous", _
                "", _
                21)

                ftp.Connect()
                ftp.Login()
                Inst.LicensesTXT = ftp.GetFileAsString("")
                frmMain.UpdateProgress(40, False)
                Return True
            Catch ex As Exception
                frmError.ShowDialog()
                Return False
            End Try

        End With

    End Function

End Class
