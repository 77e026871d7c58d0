Imports Ortografia

''' <summary>
''' Exercises of part 1 (FormEsercizioDueLettere, formEsercizioDueGruppi1, formEsercizioDueGruppi2,
''' formEsercizioCinqueGruppi), opened from their menu buttons and answered through the on-screen
''' keyboard's keys (one switch, scanning), as the program receives them.
''' </summary>
Public Class EserciziParte1Tests

    ''' <summary>One switch with scanning every 250 ms: releasing Space confirms the highlighted button.</summary>
    Private Shared Sub Imposta()
        ' These values go into the program's own settings object on the interface thread before
        ' any menu or exercise is opened, so every form the test opens afterwards finds them
        ' already set.
        My_Settings.MinuscoloMaiuscoloCorsivo = 0
        My_Settings.UtilizzaSintesiVocale = False
        My_Settings.SuoniRinforzo = False
        My_Settings.TipoInput = 3
        ' Scegli polls at most 101 times, 30 ms apart, so the scan has to reach the target button
        ' within about three seconds at this interval.
        My_Settings.IntervalloScansione = 1
    End Sub

    ''' <summary>Waits for the scan to reach the button with that caption (Nothing: Avanti) and confirms it.</summary>
    Private Shared Sub Scegli(ByVal Tastiera As Control, ByVal Testo As String)
        ' Looks only at the direct children of the keyboard's TableLayoutPanel1. With Testo
        ' Nothing the match is by the name ButtonAvanti, whether or not it is visible; otherwise
        ' it is by caption, and only among visible buttons, so a hidden button with the same
        ' caption is skipped. First throws if nothing matches.
        Dim Bottone As Control = Tastiera.Controls.Find("TableLayoutPanel1", True)(0).Controls.Cast(Of Control).First(Function(c) If(Testo Is Nothing, c.Name = "ButtonAvanti", c.Text = Testo AndAlso c.Visible))
        ' Red is the highlight colour; the loop stops at the first poll that finds the button
        ' highlighted and otherwise lets the form run its scan for another 30 ms.
        For Passo As Integer = 0 To 100
            If Bottone.BackColor = Color.Red Then Exit For
            Attendi(30)
        Next
        ' If the scan never reached the button, the test fails here instead of confirming whatever
        ' happens to be highlighted.
        Assert.Equal(Color.Red, Bottone.BackColor)
        ' Down then up go through the application's message filters; the release is what confirms
        ' the highlighted button.
        PremiTasto(Tastiera, Keys.Space)
        ' Gives the form time to handle the answer before the caller reads the counters or the
        ' label.
        Attendi(50)
    End Sub

    ''' <summary>
    ''' Gives a wrong then the right answer and checks both are counted, Avanti moves on, and Esci
    ''' shows the menu again.
    ''' </summary>
    Private Shared Sub RispondiEdEsci(ByVal Esercizio As Form, ByVal Tastiera As Control, ByVal File As String, ByVal Menu As Form)
        ' The label and the counter are looked up by their designer names anywhere under the form,
        ' so the same helper serves every exercise class.
        Dim Etichetta As Label = CType(Esercizio.Controls.Find("LabelParola", True)(0), Label)
        Dim Conta As LibIvana.ctrlEsattiErratiOrizzontale = CType(Esercizio.Controls.Find("CtrlEsattiErratiOrizzontale1", True)(0), LibIvana.ctrlEsattiErratiOrizzontale)
        Dim Parola As String = Etichetta.Text
        ' Field 2 of the list line whose field 1 is the shown item: for the line "cuore#_uore#c"
        ' and the item "_uore", the answer is "c".
        Dim Giusta As String = Risposta(File, Parola)
        ' The captions are read lazily, so this is evaluated when First runs. The wrong choice is
        ' the first non-empty caption, in control order, that differs from the answer.
        Dim Opzioni = Tastiera.Controls.Find("TableLayoutPanel1", True)(0).Controls.Cast(Of Control).Select(Function(c) c.Text).Where(Function(t) t <> "")
        Scegli(Tastiera, Opzioni.First(Function(t) t <> Giusta))
        ' A wrong choice adds one error and no right answer, and the item stays unfilled.
        Assert.Equal(0, Conta.QuantiEsatti)
        Assert.Equal(1, Conta.QuantiErrati)
        Assert.Equal(Parola, Etichetta.Text)
        Scegli(Tastiera, Giusta)
        Assert.Equal(1, Conta.QuantiEsatti)
        ' The expected text replaces the run of underscores, as long as the item's underscore
        ' count, with the answer: "_uore" with "c" gives "cuore".
        Assert.Equal(Parola.Replace(New String("_"c, Parola.Count(Function(c) c = "_"c)), Giusta), Etichetta.Text)
        ' Nothing picks Avanti, which must bring a new item with its gap.
        Scegli(Tastiera, Nothing)
        Assert.Contains("_", Etichetta.Text)
        ' Esci is reached through the form's single MenuStrip and its item mnuEsci.
        Esercizio.Controls.OfType(Of MenuStrip).Single().Items.Find("mnuEsci", True)(0).PerformClick()
        Attendi()
        Assert.True(Esercizio.IsDisposed)
        ' Checks the menu instance the caller passed in, which must be the one Esci shows.
        Assert.True(Menu.Visible)
    End Sub

    <Fact>
    Public Sub Suoni_simili_b_p_conta_risposte_ed_esce_al_menu()
        SuThreadInterfaccia(Sub()
                                Imposta()
                                ' Default instances are per thread, so this is a new menu in each
                                ' test. Apri clicks Button1 and has already checked that this menu
                                ' was disposed.
                                Dim Menu As FormMenuSuoniSimili = Ortografia.My.MyProject.Forms.FormMenuSuoniSimili
                                Dim Esercizio = Apri(Of formEsercizioDueLettere)(Menu, Menu.Button1)
                                ' The menu is read again from My.Forms rather than reused: Menu
                                ' has been disposed, so the default-instance property creates a
                                ' new instance, and Esci must make that instance visible.
                                RispondiEdEsci(Esercizio, Esercizio.CtrlDueSintesiAvanti1, "SuoniSimili/bp", Ortografia.My.MyProject.Forms.FormMenuSuoniSimili)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Chi_Ghi_chi_ci_conta_risposte_ed_esce_al_menu()
        SuThreadInterfaccia(Sub()
                                Imposta()
                                Dim Menu As FormMenuChiGhi = Ortografia.My.MyProject.Forms.FormMenuChiGhi
                                Dim Esercizio = Apri(Of formEsercizioDueGruppi1)(Menu, Menu.Button1)
                                RispondiEdEsci(Esercizio, Esercizio.CtrlDueSintesiAvanti1, "due gruppi/CHICI", Ortografia.My.MyProject.Forms.FormMenuChiGhi)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Gruppi_sca_scia_conta_risposte_ed_esce_al_menu()
        SuThreadInterfaccia(Sub()
                                Imposta()
                                Dim Menu As FormMenuGruppi = Ortografia.My.MyProject.Forms.FormMenuGruppi
                                Dim Esercizio = Apri(Of formEsercizioDueGruppi2)(Menu, Menu.Button9)
                                RispondiEdEsci(Esercizio, Esercizio.CtrlDueSintesiAvanti1, "due gruppi/Scascia", Ortografia.My.MyProject.Forms.FormMenuGruppi)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Gruppi_gn_conta_risposte_ed_esce_al_menu()
        SuThreadInterfaccia(Sub()
                                Imposta()
                                Dim Menu As FormMenuGruppi = Ortografia.My.MyProject.Forms.FormMenuGruppi
                                ' This exercise uses the five-button control,
                                ' CtrlCinqueSintesiAvanti1, with the GN list.
                                Dim Esercizio = Apri(Of formEsercizioCinqueGruppi)(Menu, Menu.Button1)
                                RispondiEdEsci(Esercizio, Esercizio.CtrlCinqueSintesiAvanti1, "due gruppi/GN", Ortografia.My.MyProject.Forms.FormMenuGruppi)
                            End Sub)
    End Sub

    ''' <summary>
    ''' The loader skips blank lines, the shuffle shows every item once, and past the last item the
    ''' list starts again.
    ''' </summary>
    <Fact>
    Public Sub Elenco_senza_righe_vuote_ogni_parola_una_volta_e_poi_da_capo()
        ' The list is read from the testi folder next to the test assembly, the same path that
        ' Risposta uses.
        Dim Percorso As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "testi", "SuoniSimili", "cq.txt")
        ' The original text is kept so that the Finally block can put the shared list file back.
        Dim Originale As String = IO.File.ReadAllText(Percorso)
        Try
            ' Three items in the format item#gapped#answer, separated by empty lines, a line of
            ' spaces and a trailing empty line that the loader must skip.
            IO.File.WriteAllText(Percorso, "cuore#_uore#c" & vbLf & vbLf & "   " & vbLf & "quadro#_uadro#q" & vbLf & "cuoco#_uoco#c" & vbLf & vbLf)
            SuThreadInterfaccia(Sub()
                                    Imposta()
                                    ' QualeEsercizio is set before Show, so the form opens on the
                                    ' cq list written above.
                                    QualeEsercizio = "c  q"
                                    Dim Esercizio As formEsercizioDueLettere = Ortografia.My.MyProject.Forms.formEsercizioDueLettere
                                    Esercizio.Show()
                                    Attendi()
                                    Dim Viste As New List(Of String)
                                    ' Four rounds: the three items, then one more past the end of
                                    ' the list.
                                    For Giro As Integer = 1 To 4
                                        Viste.Add(Esercizio.LabelParola.Text)
                                        Scegli(Esercizio.CtrlDueSintesiAvanti1, Risposta("SuoniSimili/cq", Viste.Last))
                                        Scegli(Esercizio.CtrlDueSintesiAvanti1, Nothing)
                                    Next
                                    ' Sorted, the first three items seen are exactly the three
                                    ' written, each once, with no blank item among them.
                                    Assert.Equal({"_uadro", "_uoco", "_uore"}, Viste.Take(3).OrderBy(Function(p) p).ToArray())
                                    ' The fourth item repeats one already seen, so the list
                                    ' started again.
                                    Assert.Contains(Viste(3), Viste.Take(3))
                                End Sub)
        Finally
            IO.File.WriteAllText(Percorso, Originale)
        End Try
    End Sub

    ''' <summary>With "Usa casella di testo" the buttons hide; Enter on an empty box counts nothing.</summary>
    <Fact>
    Public Sub Casella_di_testo_ignora_la_casella_vuota()
        SuThreadInterfaccia(Sub()
                                Imposta()
                                ' The key is written exactly as here, spaces included.
                                QualeEsercizio = "gna  gne  gni  gno   gnu"
                                Dim Esercizio As formEsercizioCinqueGruppi = Ortografia.My.MyProject.Forms.formEsercizioCinqueGruppi
                                Esercizio.Show()
                                Attendi()
                                ' Switches the exercise to answers typed in the text box.
                                Esercizio.UsaCasellaDiTestoToolStripMenuItem.PerformClick()
                                Assert.True(Esercizio.TextBox1.Visible)
                                Assert.All({"Button1", "Button2", "Button3", "Button4", "Button5"}, Sub(n) Assert.False(Esercizio.CtrlCinqueSintesiAvanti1.Controls.Find(n, True)(0).Visible))
                                ' Two spaces count as an empty box: neither counter moves.
                                Scrivi(Esercizio.TextBox1, "  ")
                                Assert.Equal(0, Esercizio.CtrlEsattiErratiOrizzontale1.QuantiErrati + Esercizio.CtrlEsattiErratiOrizzontale1.QuantiEsatti)
                                Scrivi(Esercizio.TextBox1, "gx")
                                Assert.Equal(1, Esercizio.CtrlEsattiErratiOrizzontale1.QuantiErrati)
                                ' The right answer in upper case still counts as right.
                                Scrivi(Esercizio.TextBox1, Risposta("due gruppi/GN", Esercizio.LabelParola.Text).ToUpper)
                                Assert.Equal(1, Esercizio.CtrlEsattiErratiOrizzontale1.QuantiEsatti)
                                ' After a right answer the box stays disabled until Avanti.
                                Assert.False(Esercizio.TextBox1.Enabled)
                            End Sub)
    End Sub

End Class
