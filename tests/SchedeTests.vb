Imports Ortografia

''' <summary>Worksheets written through LibIvana.clsOO_Testo, which hands them to LibreOffice.</summary>
Public Class SchedeTests

    ''' <summary>Points the archive at a fresh folder beside the program.</summary>
    Private Shared Function Prepara() As String
        ' Removes any archive left by an earlier run; the file lookups later use Single(), which
        ' throws unless exactly one file matches.
        Dim Base As String = AppDomain.CurrentDomain.BaseDirectory
        Dim Archivio As String = IO.Path.Combine(Base, "Schede")
        If IO.Directory.Exists(Archivio) Then IO.Directory.Delete(Archivio, True)
        LibIvana.clsGestioneCartelle.NomeArea = Base
        LibIvana.clsGestioneCartelle.NomeProgramma = "Schede"
        ' Area and program name must be set before TrovaCartellaArchivio; the tests expect the
        ' files in the folder returned here.
        LibIvana.clsGestioneCartelle.TrovaCartellaArchivio()
        ' Resetting the settings on each call keeps one test's case, speech, sound or input choice
        ' from reaching the other.
        My_Settings.MinuscoloMaiuscoloCorsivo = 0
        My_Settings.UtilizzaSintesiVocale = False
        My_Settings.SuoniRinforzo = False
        My_Settings.TipoInput = 0
        Return Archivio
    End Function

    <Fact>
    Public Sub SalvaPDF_scrive_i_conteggi_e_le_parole_svolte()
        Dim Archivio As String = Prepara()
        Dim Svolta As String = ""
        ' Only non-blank lines count: 20 word lines plus two empty ones give 20.
        Dim Parole As Integer = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "testi", "SuoniSimili", "bp.txt")).Count(Function(r) r.Trim <> "")
        Dim Foglio() As String = Nothing
        SuThreadInterfaccia(Sub()
                                ModuloBase.QualeEsercizio = "b  p"
                                ModuloBase.QualeMenu = "SuoniSimili"
                                Dim Esercizio As formEsercizioDueLettere = Ortografia.My.MyProject.Forms.formEsercizioDueLettere
                                Esercizio.Show()
                                Attendi()
                                ' Mouse: a click on the wrong letter, then on the right one.
                                Dim Giusto As String = Risposta("SuoniSimili/bp", Esercizio.LabelParola.Text).ToLower
                                ' Button1 answers b and Button2 p, so the wrong letter is clicked
                                ' first, giving the Esatti: 1 and Errati: 1 checked in the PDF.
                                Clicca(Esercizio, If(Giusto = "b", "Button2", "Button1"))
                                Clicca(Esercizio, If(Giusto = "b", "Button1", "Button2"))
                                Attendi()
                                Svolta = Esercizio.LabelParola.Text
                                Esercizio.SalvaPDFToolStripMenuItem.PerformClick()
                                ' Saving the PDF must write no sheet; the later Single() relies on
                                ' there being one .txt only.
                                Assert.Empty(IO.Directory.GetFiles(Archivio, "*.txt"))
                                ' The rest of the list right, then two words of the next round: the open sheet holds only these.
                                For i = 1 To Parole + 2
                                    ' The first pass only advances past the word already answered;
                                    ' with Parole = 20 the loop adds 21 right answers, so with the
                                    ' first pair the sheet reads Esatti: 22 and Errati: 1.
                                    If i > 1 Then Clicca(Esercizio, If(Risposta("SuoniSimili/bp", Esercizio.LabelParola.Text).ToLower = "b", "Button1", "Button2"))
                                    Clicca(Esercizio, "ButtonAvanti")
                                Next
                                Esercizio.ApriFoglioOpenOfficeToolStripMenuItem.PerformClick()
                                Foglio = IO.File.ReadAllLines(IO.Directory.GetFiles(Archivio, "b  p *.txt").Single())
                            End Sub)
        Dim Pdf As String = IO.Directory.GetFiles(Archivio, "b  p *.pdf").Single()
        ' -layout keeps columns and the trailing - sends the text to standard output; pdftotext
        ' must be on the path.
        Dim Testo As String = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & Pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        Assert.Contains("Esatti: 1", Testo)
        Assert.Contains("Errati: 1", Testo)
        ' Layout padding is collapsed three spaces at a time, so "word   ( X )" reads "word ( X
        ' )".
        Assert.Contains(Svolta & " ( X )", Testo.Replace("   ", " "))
        Assert.Contains("Esatti: " & (Parole + 2) & "    Errati: 1", Foglio)
        Assert.DoesNotContain(Foglio, Function(r) r.Contains("( X )"))
    End Sub

    <Fact>
    Public Sub StampaScheda_scrive_l_elenco_con_lo_spazio_allargato()
        Dim Archivio As String = Prepara()
        SuThreadInterfaccia(Sub()
                                ModuloBase.QualeEsercizio = "b"
                                ModuloBase.QualeMenu = "Doppie"
                                Dim Esercizio As formEsercizioDueGruppi3 = Ortografia.My.MyProject.Forms.formEsercizioDueGruppi3
                                Esercizio.Show()
                                Attendi()
                                Esercizio.StampaSchedaToolStripMenuItem.PerformClick()
                            End Sub)
        ' Line one is today's date in the current culture's short format, line two the exercise
        ' name.
        Dim Righe() As String = IO.File.ReadAllLines(IO.Directory.GetFiles(Archivio, "b *.txt").Single())
        Assert.Equal(Date.Today.ToShortDateString(), Righe(0))
        Assert.Equal("b", Righe(1))
        For Each Riga As String In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "testi", "doppie", "b.txt"))
            ' The field after the first # must be a whole sheet line with each "__" widened to
            ' "___": "ab__e" is sought as "ab___e".
            If Riga.Trim <> "" Then Assert.Contains(Riga.Split("#"c)(1).Replace("__", "___"), Righe)
        Next
    End Sub

End Class
