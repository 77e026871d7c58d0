' Stand-in written for this project, replacing the outside library LibIvana's class clsGestioneCartelle.
Public Class clsGestioneCartelle

    Public Shared NomeArea As String = ""
    Public Shared NomeProgramma As String = ""

    Private Shared mCartellaArchivio As String = ""

    Public Shared ReadOnly Property CartellaArchivio As String
        Get
            Return mCartellaArchivio
        End Get
    End Property

    Public Shared Sub TrovaCartellaArchivio()
        Dim Base As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If Base = "" Then Base = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)

        Dim Area As String = (NomeArea & "").Replace("\"c, IO.Path.DirectorySeparatorChar)
        Dim Programma As String = (NomeProgramma & "").Replace("\"c, IO.Path.DirectorySeparatorChar)

        Dim Cartella As String = IO.Path.Combine(IO.Path.Combine(Base, Area), Programma)
        IO.Directory.CreateDirectory(Cartella)
        mCartellaArchivio = Cartella
    End Sub

End Class
