Imports Ortografia

''' <summary>Worksheets written through LibIvana.clsOO_Testo, which hands them to LibreOffice.</summary>
Public Class SchedeTests

    ''' <summary>Writes a word list beside the program and points the archive at a fresh folder.</summary>
    Private Shared Function Prepara(ByVal Lista As String, ByVal Riga As String) As String
        Dim Base As String = AppDomain.CurrentDomain.BaseDirectory
        Dim FileLista As String = IO.Path.Combine(Base, "testi", Lista)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(FileLista))
        IO.File.WriteAllText(FileLista, Riga & vbLf)
        Dim Archivio As String = IO.Path.Combine(Base, "Schede")
        If IO.Directory.Exists(Archivio) Then IO.Directory.Delete(Archivio, True)
        LibIvana.clsGestioneCartelle.NomeArea = Base
        LibIvana.clsGestioneCartelle.NomeProgramma = "Schede"
        LibIvana.clsGestioneCartelle.TrovaCartellaArchivio()
        My_Settings.MinuscoloMaiuscoloCorsivo = 0
        My_Settings.UtilizzaSintesiVocale = False
        My_Settings.SuoniRinforzo = False
        My_Settings.TipoInput = 0
        Return Archivio
    End Function

    ''' <summary>A mouse click on a button of the on-screen keyboard, which answers on MouseUp.</summary>
    Private Shared Sub Clicca(ByVal Esercizio As Form, ByVal Nome As String)
        Dim Pulsante As Control = Esercizio.Controls.Find(Nome, True).First()
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Pulsante, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    <Fact>
    Public Sub SalvaPDF_scrive_i_conteggi_e_le_parole_svolte()
        Dim Archivio As String = Prepara(IO.Path.Combine("SuoniSimili", "bp.txt"), "x#_arca#b")
        SuThreadInterfaccia(Sub()
                                ModuloBase.QualeEsercizio = "b  p"
                                ModuloBase.QualeMenu = "SuoniSimili"
                                Dim Esercizio As formEsercizioDueLettere = Ortografia.My.MyProject.Forms.formEsercizioDueLettere
                                Esercizio.Show()
                                Attendi()
                                ' Mouse: a click on "p" (wrong), then on "b" (right).
                                Clicca(Esercizio, "Button2")
                                Clicca(Esercizio, "Button1")
                                Attendi()
                                Esercizio.SalvaPDFToolStripMenuItem.PerformClick()
                            End Sub)
        Dim Pdf As String = IO.Directory.GetFiles(Archivio, "b  p *.pdf").Single()
        Assert.Empty(IO.Directory.GetFiles(Archivio, "*.txt"))
        Dim Testo As String = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & Pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        Assert.Contains("Esatti: 1", Testo)
        Assert.Contains("Errati: 1", Testo)
        Assert.Contains("barca ( X )", Testo.Replace("   ", " "))
    End Sub

    <Fact>
    Public Sub StampaScheda_scrive_l_elenco_con_lo_spazio_allargato()
        Dim Archivio As String = Prepara(IO.Path.Combine("doppie", "b.txt"), "x#ba__o#bb")
        SuThreadInterfaccia(Sub()
                                ModuloBase.QualeEsercizio = "b"
                                ModuloBase.QualeMenu = "Doppie"
                                Dim Esercizio As formEsercizioDueGruppi3 = Ortografia.My.MyProject.Forms.formEsercizioDueGruppi3
                                Esercizio.Show()
                                Attendi()
                                Esercizio.StampaSchedaToolStripMenuItem.PerformClick()
                            End Sub)
        Dim Righe() As String = IO.File.ReadAllLines(IO.Directory.GetFiles(Archivio, "b *.txt").Single())
        Assert.Equal(Date.Today.ToShortDateString(), Righe(0))
        Assert.Equal("b", Righe(1))
        Assert.Contains("ba___o", Righe)
    End Sub

End Class
