' Stand-in for the mail server of Help > Contact and Help > Manage License (License.vb SendEmail).
' Listens on 127.0.0.1, offers STARTTLS with the certificate cert.sh made, takes each message and
' appends it (envelope and data) to the output file. It sends nothing on and answers no key.
' Usage: mono SmtpStandIn.exe <port> <certificate.pfx> <output file>
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Serves one client at a time on the loopback port and appends each received message, with its
''' MAIL and RCPT lines, to the output file.
''' </summary>
Module SmtpStandIn

    Sub Main(ByVal Args() As String)
        Dim Cert As New X509Certificate2(Args(1), "")
        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(Args(0)))
        Listener.Start()
        Console.WriteLine("SMTP stand-in on 127.0.0.1:" & Args(0))
        Do
            Using Client As TcpClient = Listener.AcceptTcpClient()
                Try
                    Serve(Client.GetStream(), Cert, Args(2))
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Serve(ByVal Net As Stream, ByVal Cert As X509Certificate2, ByVal OutFile As String)
        Dim S As Stream = Net
        Dim R As New StreamReader(S), W As New StreamWriter(S) With {.AutoFlush = True, .NewLine = vbCrLf}
        Dim Envelope As String = "", Line As String
        W.WriteLine("220 localhost SMTP stand-in")
        Do
            Line = R.ReadLine()
            If Line Is Nothing Then Exit Do
            ' Only the first four letters are compared, so any command beginning STAR starts TLS,
            ' unlike a full SMTP server, which matches the whole verb.
            Select Case UCase(Left(Line, 4))
                Case "EHLO"
                    If S Is Net Then
                        W.WriteLine("250-localhost") : W.WriteLine("250 STARTTLS")
                    Else
                        W.WriteLine("250 localhost")
                    End If
                Case "HELO"
                    W.WriteLine("250 localhost")
                Case "STAR"
                    W.WriteLine("220 Ready to start TLS")
                    Dim Tls As New SslStream(Net, False)
                    Tls.AuthenticateAsServer(Cert)
                    ' Envelope lines from before the TLS handshake are kept here, whereas RFC 3207
                    ' has the server discard them.
                    S = Tls
                    R = New StreamReader(S) : W = New StreamWriter(S) With {.AutoFlush = True, .NewLine = vbCrLf}
                Case "MAIL", "RCPT"
                    Envelope &= Line & vbCrLf
                    W.WriteLine("250 OK")
                Case "DATA"
                    W.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                    Dim Msg As String = Envelope & vbCrLf
                    Do
                        Line = R.ReadLine()
                        If Line Is Nothing OrElse Line = "." Then Exit Do
                        If Line.StartsWith("..") Then Line = Mid(Line, 2)
                        Msg &= Line & vbCrLf
                    Loop
                    File.AppendAllText(OutFile, Msg & "." & vbCrLf)
                    Console.WriteLine("Message received: " & OutFile)
                    Envelope = ""
                    W.WriteLine("250 OK")
                Case "QUIT"
                    W.WriteLine("221 Bye")
                    Exit Do
                Case "RSET", "NOOP"
                    Envelope = ""
                    W.WriteLine("250 OK")
                Case Else
                    W.WriteLine("502 Not implemented")
            End Select
        Loop
    End Sub

End Module
