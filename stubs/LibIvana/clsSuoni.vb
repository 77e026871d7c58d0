' Stand-in written for this project, replacing the outside library LibIvana's class clsSuoni.
Public Class clsSuoni

    ' Shared: a new clsSuoni must be able to stop the sound started by another one.
    Private Shared Lettore As Media.SoundPlayer

    Public Property FileName As String

    Public Sub Play()
        Try
            Stoppa()
            ' The file is read whole through a FileStream (MONO_IOMAP resolves the backslashes),
            ' so the player never depends on an open file.
            Dim Dati As New IO.MemoryStream
            Using Flusso As New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read)
                Flusso.CopyTo(Dati)
            End Using
            Dati.Position = 0
            Lettore = New Media.SoundPlayer(Dati)
            Lettore.Load()
            Lettore.Play()
        Catch ex As Exception
            ' File mancante o scheda audio assente: nessun suono.
        End Try
    End Sub

    Public Sub Stoppa()
        If Lettore IsNot Nothing Then
            Lettore.Stop()
            Lettore = Nothing
        End If
    End Sub

End Class
