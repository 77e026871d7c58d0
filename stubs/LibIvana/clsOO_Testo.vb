' Stand-in written for this project, replacing the outside library LibIvana's class clsOO_Testo.
Public Class clsOO_Testo

    Private Shared Righe As New Collections.Generic.List(Of String)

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

    Public Shared Sub CreaNuovoDocumento()
        Righe.Clear()
    End Sub

    Public Shared Sub CreaDocumentoNascosto()
        Righe.Clear()
    End Sub

    Public Shared Sub InserisciData()
        Righe.Add(DateTime.Today.ToShortDateString())
    End Sub

    Public Shared Sub InserisciTitolo(ByVal Titolo As String)
        Righe.Add(Titolo)
    End Sub

    Public Shared Sub ScriviTesto(ByVal Testo As String, ByVal Rientro As Integer)
        Righe.Add(New String(" "c, Math.Max(0, Rientro)) & Testo)
    End Sub

    Public Shared Sub SalvaDocumento()
        ' A later task saves the document through LibreOffice.
    End Sub

    Public Shared Sub SalvaPDF()
        ' A later task saves the PDF through LibreOffice.
    End Sub

    Public Shared Sub ChiudiDocumento()
        Righe.Clear()
    End Sub

End Class
