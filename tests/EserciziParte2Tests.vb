Imports Ortografia
Imports libTastiere

''' <summary>
''' Doppie, qu/cqu, H, apostrofo and the sentence exercises, opened from their menu buttons as the
''' program opens them. Answers go through one switch (TipoInput 3: the highlight is moved by
''' the control's own calls, releasing Space confirms); the right answer comes from the list.
''' </summary>
Public Class EserciziParte2Tests

    Private Shared Sub Prepara()
        My_Settings.MinuscoloMaiuscoloCorsivo = 0
        My_Settings.UtilizzaSintesiVocale = False
        My_Settings.SuoniRinforzo = False
        My_Settings.TipoInput = 3
        ' The tests in this file move the highlight with explicit calls and press Space at once,
        ' so they never wait for the scan to reach a button.
        My_Settings.IntervalloScansione = 40
    End Sub

    ''' <summary>
    ''' Two-button control: the highlight starts on Testo2 (index 1). Confirms the wrong choice,
    ''' then the right one, and checks both counts and the filled item.
    ''' </summary>
    Private Shared Sub SbagliaEIndovina(ByVal Tastiera As CtrlDueSintesiAvanti, ByVal Etichetta As Label, ByVal Conta As LibIvana.ctrlEsattiErratiOrizzontale, ByVal Giusta As String)
        Dim Voce As String = Etichetta.Text
        ' The highlight starts on Testo2. If Testo2 is the answer it moves left, so that Space
        ' first confirms the wrong caption, Testo1.
        If Tastiera.Testo2 = Giusta Then Tastiera.CasellaASinistra()
        PremiTasto(Tastiera, Keys.Space)
        Assert.Equal(1, Conta.QuantiErrati)
        Assert.Equal(Voce, Etichetta.Text)
        ' Moves onto the right caption. With Testo1 "b", Testo2 "bb" and the answer "b", the first
        ' Space confirmed "bb" and this step moves left to "b".
        If Tastiera.Testo2 = Giusta Then Tastiera.CasellaADestra() Else Tastiera.CasellaASinistra()
        PremiTasto(Tastiera, Keys.Space)
        Assert.Equal(1, Conta.QuantiEsatti)
        ' The "__" gap is filled with the answer, and both sides are compared in lower case.
        Assert.Equal(Voce.Replace("__", Giusta).ToLower, Etichetta.Text.ToLower)
    End Sub

    ''' <summary>
    ''' After Esci, exactly one form of type T must be open and visible. The lookup is by type
    ''' because the instance that Apri clicked has been disposed.
    ''' </summary>
    Private Shared Sub TornaAlMenu(Of T As Form)(ByVal Esci As ToolStripMenuItem)
        Esci.PerformClick()
        Attendi()
        Assert.True(Application.OpenForms.OfType(Of T).Single().Visible)
    End Sub

    <Fact>
    Public Sub Doppie_b_conta_giusta_e_sbagliata_anche_dalla_casella_e_torna_al_menu()
        SuThreadInterfaccia(Sub()
                                Prepara()
                                Dim Menu = Ortografia.My.MyProject.Forms.FormMenuDoppie
                                Dim F = Apri(Of formEsercizioDueGruppi3)(Menu, Menu.Button1)
                                Assert.Equal("b", F.CtrlDueSintesiAvanti1.Testo1)
                                Assert.Equal("bb", F.CtrlDueSintesiAvanti1.Testo2)
                                ' The list is read with a backslash path and field 2 holds the
                                ' letter to insert.
                                SbagliaEIndovina(F.CtrlDueSintesiAvanti1, F.LabelParola, F.CtrlEsattiErratiOrizzontale1, Risposta("doppie\b", F.LabelParola.Text, 2))
                                ' Avanti is highlighted after a right answer; the text box answers the next word.
                                PremiTasto(F.CtrlDueSintesiAvanti1, Keys.Space)
                                ' Switches the same form to the text box for the next word.
                                F.UsaCasellaDiTestoToolStripMenuItem.PerformClick()
                                Assert.True(F.TextBox1.Visible)
                                ' The upper-case answer is accepted, so the right answers reach
                                ' two.
                                Scrivi(F.TextBox1, Risposta("doppie\b", F.LabelParola.Text, 2).ToUpper)
                                Assert.Equal(2, F.CtrlEsattiErratiOrizzontale1.QuantiEsatti)
                                ' The second word is shown filled in.
                                Assert.DoesNotContain("__", F.LabelParola.Text)
                                TornaAlMenu(Of FormMenuDoppie)(F.mnuEsci)
                            End Sub)
    End Sub

    <Fact>
    Public Sub QuCqu_conta_giusta_e_sbagliata_e_torna_al_menu_CQ()
        SuThreadInterfaccia(Sub()
                                Prepara()
                                Dim Menu = Ortografia.My.MyProject.Forms.FormMenuCQ
                                Dim F = Apri(Of formEsercizioDueGruppi4)(Menu, Menu.Button2)
                                ' In this control the highlight starts on "cqu".
                                Assert.Equal("cqu", F.CtrlDueSintesiAvanti1.Testo2)
                                SbagliaEIndovina(F.CtrlDueSintesiAvanti1, F.LabelParola, F.CtrlEsattiErratiOrizzontale1, Risposta("due gruppi\QCQ", F.LabelParola.Text, 2))
                                TornaAlMenu(Of FormMenuCQ)(F.mnuEsci)
                            End Sub)
    End Sub

    <Fact>
    Public Sub LoLaL_conta_giusta_e_sbagliata_e_torna_al_menu_Apostrofo()
        SuThreadInterfaccia(Sub()
                                Prepara()
                                Dim Menu = Ortografia.My.MyProject.Forms.FormMenuApostrofo
                                Dim F = Apri(Of formEsercizioTreGruppi)(Menu, Menu.Button1)
                                ' This is the three-button control, so the right answer can be on
                                ' any of Testo1 to Testo3.
                                Dim T = F.CtrltreSintesiAvanti1
                                Dim Voce As String = F.LabelParola.Text
                                Dim Giusta As String = Risposta("due gruppi\Lolal", Voce, 2)
                                ' The highlight starts on Testo2 ("la"); a wrong article is confirmed first.
                                If T.Testo2 = Giusta Then T.CasellaASinistra()
                                PremiTasto(T, Keys.Space)
                                Assert.Equal(1, F.CtrlEsattiErratiOrizzontale1.QuantiErrati)
                                Assert.Equal(Voce, F.LabelParola.Text)
                                ' Trace: if Testo2 was right, the highlight was moved to Testo1,
                                ' and moving right returns to Testo2. If Testo2 was wrong, moving
                                ' left reaches Testo1 and moving right reaches Testo3, whichever
                                ' holds the answer.
                                If Giusta = T.Testo1 Then T.CasellaASinistra() Else T.CasellaADestra()
                                PremiTasto(T, Keys.Space)
                                Assert.Equal(1, F.CtrlEsattiErratiOrizzontale1.QuantiEsatti)
                                ' Here the filled item is compared exactly, without lowering the
                                ' case.
                                Assert.Equal(Voce.Replace("__", Giusta), F.LabelParola.Text)
                                TornaAlMenu(Of FormMenuApostrofo)(F.mnuEsci)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Frasi_Doppie_conta_giusta_e_sbagliata_e_torna_al_menu()
        SuThreadInterfaccia(Sub()
                                Prepara()
                                Dim Menu = Ortografia.My.MyProject.Forms.FormMenuDoppie
                                Dim F = Apri(Of formEsercizioFrasi1)(Menu, Menu.Button13)
                                ' Sentence lists keep the answer in field 4, not field 2.
                                SbagliaEIndovina(F.CtrlDueSintesiAvanti1, F.LabelParola, F.CtrlEsattiErratiOrizzontale1, Risposta("frasi\FrasiDoppie", F.LabelParola.Text, 4))
                                TornaAlMenu(Of FormMenuDoppie)(F.mnuEsci)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Frasi_H_conta_giusta_e_sbagliata_e_torna_al_menu()
        SuThreadInterfaccia(Sub()
                                Prepara()
                                Dim Menu = Ortografia.My.MyProject.Forms.FormMenuH
                                Dim F = Apri(Of formEsercizioFrasi2)(Menu, Menu.Button9)
                                SbagliaEIndovina(F.CtrlDueSintesiAvanti1, F.LabelParola, F.CtrlEsattiErratiOrizzontale1, Risposta("frasi\FrasiH", F.LabelParola.Text, 4))
                                TornaAlMenu(Of FormMenuH)(F.mnuEsci)
                            End Sub)
    End Sub

    ''' <summary>
    ''' Every key of these forms loads its list in the line format its loader reads: each item shows
    ''' a gap, its answer (field 2, or field 4 for sentences) is on one of the buttons and counts
    ''' as right; Avanti goes past the list's end and starts it again.
    ''' </summary>
    <Fact>
    Public Sub Ogni_chiave_carica_il_suo_elenco_e_lo_ricomincia_alla_fine()
        SuThreadInterfaccia(Sub()
                                Prepara()
                                ' Each entry is the key that QualeEsercizio takes, then the list
                                ' path. The order matters, because the index n chooses the form
                                ' class and the answer field.
                                Dim Chiavi = {"b|doppie\b", "c|doppie\c", "d|doppie\d", "f|doppie\f", "g|doppie\g", "l|doppie\l", "m|doppie\m", "n|doppie\n", "p|doppie\p", "r|doppie\r", "s|doppie\s", "t|doppie\t", "v|doppie\v", "z|doppie\z",
                                    "qu  cqu|due gruppi\QCQ", "cuo  quo|due gruppi\Cuoquo", "cui  qui|due gruppi\Cuiqui", "o  ho|due gruppi\Oho", "a  ha|due gruppi\Aha", "ai  hai|due gruppi\Aihai", "anno  hanno|due gruppi\Annohanno", "un  un'|due gruppi\Un",
                                    "lo  la  l'|due gruppi\Lolal",
                                    "Suoni simili|frasi\FrasiSuoniSimili", "C G|frasi\FrasiCG", "Gruppi|frasi\FrasiGruppi", "Doppie|frasi\FrasiDoppie", "C  Q|frasi\FrasiCQ", "Accento|frasi\Accento",
                                    "e  è|frasi\e", "la  là  li  lì|frasi\Lali", "si  sì|frasi\si", "da  dà|frasi\da", "di  dì|frasi\Di", "se  sè|frasi\Se", "ne  nè|frasi\Ne", "Preposizioni|frasi\Preposizioni", "Apostrofo|frasi\FrasiApostrofo", "Uso dell'H|frasi\FrasiH"}
                                For n = 0 To Chiavi.Length - 1
                                    Dim Parti = Chiavi(n).Split("|"c)
                                    QualeEsercizio = Parti(0)
                                    ' n 0–13 are the doubles, 14–21 the two-group words, 22 the
                                    ' articles, 23–28 the sentences of formEsercizioFrasi1 and
                                    ' from 29 on those of formEsercizioFrasi2. The CType calls
                                    ' give the nested If a common Form type.
                                    Dim F As Form = If(n < 14, New formEsercizioDueGruppi3, If(n < 22, New formEsercizioDueGruppi4, If(n = 22, CType(New formEsercizioTreGruppi, Form), If(n < 29, New formEsercizioFrasi1, CType(New formEsercizioFrasi2, Form)))))
                                    ' Words and articles (n < 23) keep the answer in field 2;
                                    ' sentences keep it in field 4.
                                    Dim Campo As Integer = If(n < 23, 2, 4)
                                    F.Show()
                                    Attendi(100)
                                    Dim Etichetta = CType(F.Controls.Find("LabelParola", True).Single(), Label)
                                    ' Only the articles form uses the three-button control.
                                    Dim Tastiera As Control = F.Controls.Find(If(n = 22, "CtrltreSintesiAvanti1", "CtrlDueSintesiAvanti1"), True).Single()
                                    ' A name that Find doesn't match adds nothing, so the list
                                    ' holds only the choice buttons that exist in this control.
                                    Dim Scelte = {"Button1", "Button2", "Button3"}.SelectMany(Function(b) Tastiera.Controls.Find(b, True)).ToList()
                                    ' Counts the non-blank lines, as the loader skips blanks; this
                                    ' is the number of items per pass.
                                    Dim Quante As Integer = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "testi", Parti(1) & ".txt")).Count(Function(r) r.Trim <> "")
                                    ' Every list is expected to have between 5 and 8 items.
                                    Assert.InRange(Quante, 5, 8)
                                    ' Quante + 1 rounds: the last round comes after the list has
                                    ' wrapped to its start.
                                    For Giro = 0 To Quante
                                        Assert.Contains("__", Etichetta.Text)
                                        ' The answer is lowered to match the button captions.
                                        Dim Giusta As String = Risposta(Parti(1), Etichetta.Text, Campo).ToLower
                                        Assert.Contains(Giusta, Scelte.Select(Function(b) b.Text))
                                        Dim Passi As Integer = 0
                                        ' Exactly one button is red. The highlight is stepped
                                        ' right until it sits on the answer, and more than four
                                        ' steps fail with the key's name.
                                        Do Until Scelte.Single(Function(b) b.BackColor = Color.Red).Text = Giusta
                                            CallByName(Tastiera, "CasellaADestra", CallType.Method)
                                            Passi += 1
                                            Assert.True(Passi < 5, Chiavi(n))
                                        Loop
                                        PremiTasto(Tastiera, Keys.Space)
                                        ' The first Space confirms the answer; the second confirms
                                        ' Avanti, which is highlighted after a right answer.
                                        PremiTasto(Tastiera, Keys.Space)
                                    Next
                                    ' Every round counts as right, so the total is one more than
                                    ' the number of items.
                                    Assert.Equal(Quante + 1, CType(F.Controls.Find("CtrlEsattiErratiOrizzontale1", True).Single(), LibIvana.ctrlEsattiErratiOrizzontale).QuantiEsatti)
                                    ' Disposed before the next key, so that no earlier exercise
                                    ' stays open.
                                    F.Dispose()
                                Next
                            End Sub)
    End Sub

End Class
