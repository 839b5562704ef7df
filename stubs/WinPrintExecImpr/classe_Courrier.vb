' Stand-in for classe_Courrier, which sends through Simple MAPI, a Windows DLL that can't be had
' here. It stands in for the desktop's mail client: EnvoiCourrier writes the message (recipients,
' copies, subject, body and the paths of the attached files) as one text file into the folder
' "outbox" under the current directory.
Imports System.IO

Public Class classe_Courrier
    Private ReadOnly Destinataires As New List(Of String)
    Private ReadOnly Copies As New List(Of String)
    Private ReadOnly PiecesJointes As New List(Of String)

    Public Sub AjoutDestinataire(ByVal adresse As String)
        Destinataires.Add(adresse)
    End Sub

    Public Sub AjoutCC(ByVal adresse As String)
        Copies.Add(adresse)
    End Sub

    Public Sub AjoutPJ(ByVal fichier As String)
        PiecesJointes.Add(fichier)
    End Sub

    ' The mode (1 lets the user check the message in the mail client's window) changes nothing here.
    Public Sub EnvoiCourrier(ByVal mode As Integer, ByVal sujet As String, ByVal corps As String)
        Directory.CreateDirectory("outbox")
        Dim message As String = "To: " & String.Join("; ", Destinataires) & Environment.NewLine &
                                "Cc: " & String.Join("; ", Copies) & Environment.NewLine &
                                "Subject: " & sujet & Environment.NewLine &
                                String.Join("", PiecesJointes.Select(Function(f) "Attachment: " & f & Environment.NewLine)) &
                                Environment.NewLine & corps & Environment.NewLine
        File.WriteAllText(Path.Combine("outbox", "message " & DateTime.Now.Ticks & ".txt"), message)
    End Sub
End Class
