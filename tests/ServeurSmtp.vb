Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading.Tasks

' Just enough SMTP on 127.0.0.1 for SmtpClient: it answers every command and keeps the data of each
' message. (netDumbster refuses Mono's SmtpClient.)
Friend Class ServeurSmtp
    Implements IDisposable

    Private ReadOnly Ecoute As TcpListener
    Public ReadOnly Messages As New Concurrent.ConcurrentQueue(Of String)

    ' NumPortSMTP is an Int16: the port is taken below 32768.
    Public ReadOnly Property Port As Short

    Public Sub New()
        ' Tries ports from 20025 to 20125 and keeps the first listener whose Start does not throw.
        For essai As Short = 20025 To 20125
            Try
                Ecoute = New TcpListener(IPAddress.Loopback, essai)
                Ecoute.Start()
                Port = essai
                Exit For
            Catch ex As SocketException
            End Try
        Next
        ' The accept loop runs on a pool thread, so the constructor returns once the port is open.
        Task.Run(AddressOf Servir)
    End Sub

    Private Sub Servir()
        Try
            Do
                ' Clients are served one at a time, and each is greeted with 220 before its first
                ' command is read.
                Using client As TcpClient = Ecoute.AcceptTcpClient(), flux As NetworkStream = client.GetStream(),
                      lecteur As New StreamReader(flux), ecrivain As New StreamWriter(flux) With {.AutoFlush = True, .NewLine = vbCrLf}
                    ecrivain.WriteLine("220 pret")
                    Dim ligne As String = lecteur.ReadLine()
                    ' Every command other than DATA and QUIT only gets 250, whatever it says.
                    Do Until ligne Is Nothing OrElse ligne.ToUpperInvariant() = "QUIT"
                        If ligne.ToUpperInvariant() = "DATA" Then
                            ecrivain.WriteLine("354 suite")
                            Dim donnees As New StringBuilder
                            ligne = lecteur.ReadLine()
                            ' A line holding just a dot ends the data. That line is not stored,
                            ' and the 250 below then acknowledges the message.
                            Do Until ligne = "."
                                donnees.AppendLine(ligne)
                                ligne = lecteur.ReadLine()
                            Loop
                            Messages.Enqueue(donnees.ToString())
                        End If
                        ecrivain.WriteLine("250 ok")
                        ligne = lecteur.ReadLine()
                    Loop
                    ecrivain.WriteLine("221 fin")
                End Using
            Loop
        Catch ex As Exception When TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
            ' Stopped by Dispose.
        End Try
    End Sub

    ''' <summary>
    ''' Stopping the listener makes the pending AcceptTcpClient throw, which Servir catches to end
    ''' its loop.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ecoute.Stop()
    End Sub
End Class
