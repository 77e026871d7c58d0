' Stand-in written for this project, replacing the outside library LibIvana's class clsOO_Testo.
' It hands the work to LibreOffice: the document is a UTF-8 text file, converted by soffice --headless.
Public Class clsOO_Testo

    Private Shared Righe As New Collections.Generic.List(Of String)
    Private Shared Titolo As String = ""
    Private Shared Ora As String = ""
    Private Shared Nascosto As Boolean = False
    Private Shared FileTesto As String = ""

    ' True only if an executable named soffice is on the PATH.
    Public Shared Function ControllaPresenzaOpenOffice() As Boolean
        Dim Percorso As String = Environment.GetEnvironmentVariable("PATH")
        If String.IsNullOrEmpty(Percorso) Then Return False
        For Each Cartella As String In Percorso.Split(IO.Path.PathSeparator)
            If Cartella = "" Then Continue For
            If IO.File.Exists(IO.Path.Combine(Cartella, "soffice")) Then Return True
        Next
        Return False
    End Function

    ' The visible document is kept in the archive folder, the hidden one in the temporary folder.
    Private Shared Sub Nuovo(ByVal SeNascosto As Boolean)
        Righe.Clear()
        Titolo = "Scheda"
        Ora = DateTime.Now.ToString("yyyy-MM-dd HH.mm.ss")
        Nascosto = SeNascosto
        FileTesto = ""
        Scrivi()
    End Sub

    ' Rewrites the text file after each call; its name carries the title and the date and time.
    Private Shared Sub Scrivi()
        Dim Nome As String = Titolo & " " & Ora
        For Each Carattere As Char In IO.Path.GetInvalidFileNameChars()
            Nome = Nome.Replace(Carattere, "_"c)
        Next
        Dim Cartella As String = If(Nascosto, IO.Path.GetTempPath(), clsGestioneCartelle.CartellaArchivio)
        Dim NuovoFile As String = IO.Path.Combine(Cartella, Nome & ".txt")
        If FileTesto <> "" AndAlso FileTesto <> NuovoFile Then IO.File.Delete(FileTesto)
        FileTesto = NuovoFile
        IO.File.WriteAllLines(FileTesto, Righe.ToArray())
    End Sub

    ' Runs soffice --headless with a private profile and waits for it to write the file.
    Private Shared Sub Converti(ByVal Formato As String)
        Dim Profilo As String = IO.Path.Combine(IO.Path.GetTempPath(), "clsOO_Testo-" & Diagnostics.Process.GetCurrentProcess().Id)
        Dim Argomenti As String = "-env:UserInstallation=" & New Uri(Profilo).AbsoluteUri & " --headless --infilter=""Text (encoded):UTF8"" --convert-to " & Formato &
            " --outdir """ & clsGestioneCartelle.CartellaArchivio & """ """ & FileTesto & """"
        Dim Info As New Diagnostics.ProcessStartInfo("soffice", Argomenti)
        Info.UseShellExecute = False
        Using Processo As Diagnostics.Process = Diagnostics.Process.Start(Info)
            Processo.WaitForExit()
        End Using
    End Sub

    Public Shared Sub CreaNuovoDocumento()
        Nuovo(False)
    End Sub

    Public Shared Sub CreaDocumentoNascosto()
        Nuovo(True)
    End Sub

    Public Shared Sub InserisciData()
        Righe.Add(DateTime.Today.ToShortDateString())
        Scrivi()
    End Sub

    Public Shared Sub InserisciTitolo(ByVal NuovoTitolo As String)
        Titolo = NuovoTitolo
        Righe.Add(NuovoTitolo)
        Scrivi()
    End Sub

    Public Shared Sub ScriviTesto(ByVal Testo As String, ByVal Rientro As Integer)
        Righe.Add(New String(" "c, Math.Max(0, Rientro)) & Testo)
        Scrivi()
    End Sub

    ' Saves the visible document as a Writer document (.odt) beside its text file.
    Public Shared Sub SalvaDocumento()
        Converti("odt")
    End Sub

    ' Saves the hidden document as a PDF in the archive folder.
    Public Shared Sub SalvaPDF()
        Converti("pdf")
    End Sub

    ' Closes the document; a hidden one leaves no text file behind.
    Public Shared Sub ChiudiDocumento()
        If Nascosto AndAlso FileTesto <> "" Then IO.File.Delete(FileTesto)
        Righe.Clear()
        FileTesto = ""
    End Sub

End Class
