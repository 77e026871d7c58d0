Imports Ortografia

''' <summary>
''' The three review forms, opened by their menu buttons: each list under testi\Ripasso\ in the
''' format its loader reads, answers typed in the text box and counted, Avanti, Esci.
''' </summary>
Public Class RipassoTests

    ''' <summary>
    ''' These helpers look controls up by their designer names, so one set of helpers serves all
    ''' three review form classes.
    ''' </summary>
    Private Shared Function Casella(ByVal F As Form) As TextBox
        Return CType(F.Controls.Find("TextBox1", True)(0), TextBox)
    End Function

    Private Shared Function Parola(ByVal F As Form) As String
        Return F.Controls.Find("LabelParola", True)(0).Text
    End Function

    Private Shared Function Conta(ByVal F As Form) As LibIvana.ctrlEsattiErratiOrizzontale
        Return CType(F.Controls.Find("CtrlEsattiErratiOrizzontale1", True)(0), LibIvana.ctrlEsattiErratiOrizzontale)
    End Function

    Private Shared Sub Esci(ByVal F As Form)
        ' In the review forms the menu strip is named MainMenu1.
        CType(F.Controls.Find("MainMenu1", True)(0), MenuStrip).Items.Find("mnuEsci", True)(0).PerformClick()
        Attendi(100)
    End Sub

    ' The menu closes when it opens a review, so Esci shows a new instance of its class.
    Private Shared Function MenuAperto(ByVal Menu As Form) As Form
        ' Single by type fails if no instance, or more than one instance, of the menu's class is
        ' open.
        Return Application.OpenForms.Cast(Of Form).Single(Function(F) F.GetType() Is Menu.GetType())
    End Function

    Private Shared Sub Prepara(ByVal TipoInput As Integer)
        My_Settings.MinuscoloMaiuscoloCorsivo = 0
        ' Speech is on here. Tests that need it off switch it off after this call, and FormVoce's
        ' default instance is shown before any menu opens.
        My_Settings.UtilizzaSintesiVocale = True
        My_Settings.SuoniRinforzo = False
        My_Settings.UtilizzaCursorePersonalizzato = False
        ' 0 in most tests; the arrow-key test passes 1.
        My_Settings.TipoInput = TipoInput
        Ortografia.My.MyProject.Forms.FormVoce.Show()
    End Sub

    ' Right and wrong answers counted, Avanti to the next item, Esci to the menu. Campo: the answer's field,
    ' 4 for formEsercizioRipassoQuattroColonne, 2 for the others.
    Private Shared Sub Esercita(Of T As Form)(ByVal Menu As Form, ByVal Pulsante As Button, ByVal NomeFile As String, ByVal Campo As Integer)
        Dim Esercizio As Form = Apri(Of T)(Menu, Pulsante)
        Dim Vuota As String = Parola(Esercizio)
        ' Vuota is the gapped item, and Campo selects the field of its line that holds the answer.
        Dim Giusta As String = Risposta("Ripasso\" & NomeFile, Vuota, Campo)
        ' "x" is one wrong answer; the upper-case answer then counts as one right answer.
        Scrivi(Casella(Esercizio), "x")
        Scrivi(Casella(Esercizio), Giusta.ToUpper)
        Assert.Equal(1, Conta(Esercizio).QuantiEsatti)
        Assert.Equal(1, Conta(Esercizio).QuantiErrati)
        ' Even with an upper-case answer, the form shows the item filled in lower case.
        Assert.Equal(Vuota.Replace("__", Giusta).ToLower, Parola(Esercizio))
        ' Clicca raises MouseUp, which is what the keyboard buttons answer.
        Clicca(Esercizio, "ButtonAvanti")
        Attendi()
        Assert.Contains("__", Parola(Esercizio))
        ' Avanti enables the text box again for the new item.
        Assert.True(Casella(Esercizio).Enabled)
        Esci(Esercizio)
        Assert.True(Esercizio.IsDisposed)
        ' The menu is found by type, since Apri saw the clicked instance disposed.
        Assert.True(MenuAperto(Menu).Visible)
    End Sub

    <Fact>
    Public Sub Ripasso_CQ_in_due_colonne_conta_e_torna_al_menu()
        SuThreadInterfaccia(Sub()
                                Prepara(0)
                                Dim Menu = Ortografia.My.MyProject.Forms.FormMenuCQ
                                Esercita(Of formEsercizioRipassoDueColonne)(Menu, Menu.Button12, "RipassoCQ", 2)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Ripasso_doppie_in_quattro_colonne_conta_e_torna_al_menu()
        SuThreadInterfaccia(Sub()
                                Prepara(0)
                                Dim Menu = Ortografia.My.MyProject.Forms.FormMenuDoppie
                                Esercita(Of formEsercizioRipassoQuattroColonne)(Menu, Menu.Button12, "RipassoDoppie", 4)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Ripasso_uso_dell_H_conta_e_torna_al_menu()
        SuThreadInterfaccia(Sub()
                                Prepara(0)
                                Dim Menu = Ortografia.My.MyProject.Forms.FormMenuH
                                Esercita(Of formEsercizioRipasso3)(Menu, Menu.Button4, "RipassoH", 2)
                            End Sub)
    End Sub

    ' Every review button finds its list in its loader's format; every answer fits the box's MaxLength.
    Private Shared Sub ApriEControlla(ByVal Menu As Form, ByVal Pulsante As Button, ByVal NomeFile As String, ByVal Campo As Integer)
        Menu.Show()
        Attendi(100)
        Pulsante.PerformClick()
        Attendi()
        ' The review form is found by its name prefix because its class differs from menu to menu.
        Dim Esercizio As Form = Application.OpenForms.Cast(Of Form).Single(Function(F) F.Name.StartsWith("formEsercizioRipasso"))
        For Each Riga As String In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "testi", "Ripasso", NomeFile & ".txt"))
            ' A blank line has no field 1 and throws here, so these lists may hold only full
            ' lines.
            Assert.Contains("__", Riga.Split("#"c)(1))
            ' Every answer must have 1 to MaxLength characters, so it can be typed whole into the
            ' box.
            Assert.InRange(Riga.Split("#"c)(Campo).Length, 1, Casella(Esercizio).MaxLength)
        Next
        Scrivi(Casella(Esercizio), Risposta("Ripasso\" & NomeFile, Parola(Esercizio), Campo))
        Assert.Equal(1, Conta(Esercizio).QuantiEsatti)
        Esci(Esercizio)
        Assert.True(MenuAperto(Menu).Visible)
        ' Closing the menu leaves only the next call's forms open for the Single lookups.
        MenuAperto(Menu).Close()
    End Sub

    <Fact>
    Public Sub Ogni_pulsante_ripasso_carica_la_sua_lista()
        SuThreadInterfaccia(Sub()
                                Prepara(0)
                                Dim Forms = Ortografia.My.MyProject.Forms
                                ApriEControlla(Forms.FormMenuSuoniSimili, Forms.FormMenuSuoniSimili.Button12, "RipassoSuoniSimili", 2)
                                ApriEControlla(Forms.FormMenuChiGhi, Forms.FormMenuChiGhi.Button12, "RipassoCaCia", 2)
                                ApriEControlla(Forms.FormMenuGruppi, Forms.FormMenuGruppi.Button12, "RipassoGruppi", 2)
                                ApriEControlla(Forms.FormMenuAccento, Forms.FormMenuAccento.Button12, "RipassoAccento", 4)
                            End Sub)
    End Sub

    ' An empty Enter counts nothing; after the last item Avanti starts the list again.
    <Fact>
    Public Sub Invio_vuoto_non_conta_e_la_lista_ricomincia_alla_fine()
        SuThreadInterfaccia(Sub()
                                Prepara(0)
                                Dim Menu = Ortografia.My.MyProject.Forms.FormMenuSuoniSimili
                                Dim Esercizio = Apri(Of formEsercizioRipassoDueColonne)(Menu, Menu.Button12)
                                ' An empty Enter must not count as an error.
                                Scrivi(Esercizio.TextBox1, "")
                                Assert.Equal(0, Esercizio.CtrlEsattiErratiOrizzontale1.QuantiErrati)
                                Dim Viste As New List(Of String)
                                ' Counts every line, blank ones included, so this list must have
                                ' one item per line.
                                Dim Righe As Integer = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "testi", "Ripasso", "RipassoSuoniSimili.txt")).Length
                                ' Righe + 1 rounds, the last one after the list has wrapped.
                                For i As Integer = 0 To Righe
                                    Viste.Add(Esercizio.LabelParola.Text)
                                    Scrivi(Esercizio.TextBox1, Risposta("Ripasso\RipassoSuoniSimili", Esercizio.LabelParola.Text, 2))
                                    Clicca(Esercizio, "ButtonAvanti")
                                Next
                                ' The first Righe items seen are all different: each line is shown
                                ' once.
                                Assert.Equal(Righe, Viste.Take(Righe).Distinct().Count())
                                ' Each round answered right, including the one after the wrap.
                                Assert.Equal(Righe + 1, Esercizio.CtrlEsattiErratiOrizzontale1.QuantiEsatti)
                            End Sub)
    End Sub

    ' Speech off and the arrow keys: no button of the keyboard is usable until Avanti, so Enter counts only the typed answer.
    <Fact>
    Public Sub Senza_sintesi_con_la_tastiera_Invio_conta_solo_la_risposta_scritta()
        SuThreadInterfaccia(Sub()
                                Prepara(1)
                                ' Prepara turned speech on; this test needs it off.
                                My_Settings.UtilizzaSintesiVocale = False
                                Dim Menu = Ortografia.My.MyProject.Forms.FormMenuSuoniSimili
                                Dim Esercizio = Apri(Of formEsercizioRipassoDueColonne)(Menu, Menu.Button12)
                                ' Enter reaches the keyboard's key filter first, then the text box.
                                Dim Invio = Sub(Testo As String)
                                                Esercizio.TextBox1.Text = Testo
                                                ' Enter goes through the message filters first. The
                                                ' text box gets its own Enter only while it is still
                                                ' enabled, so an answer the filters have already
                                                ' taken isn't counted twice.
                                                PremiTasto(Esercizio, Keys.Return)
                                                If Esercizio.TextBox1.Enabled Then Scrivi(Esercizio.TextBox1, Testo)
                                            End Sub
                                Invio(Risposta("Ripasso\RipassoSuoniSimili", Esercizio.LabelParola.Text))
                                Assert.Equal(1, Esercizio.CtrlEsattiErratiOrizzontale1.QuantiEsatti)
                                Assert.Equal(0, Esercizio.CtrlEsattiErratiOrizzontale1.QuantiErrati)
                                ' After the right answer, this empty Enter is what brings up the
                                ' next gapped item, as the next assertion checks.
                                Invio("")
                                Dim Vuota As String = Esercizio.LabelParola.Text
                                Assert.Contains("__", Vuota)
                                ' A typed wrong answer adds one error and leaves the item
                                ' unfilled.
                                Invio("x")
                                Assert.Equal(1, Esercizio.CtrlEsattiErratiOrizzontale1.QuantiErrati)
                                Assert.Equal(Vuota, Esercizio.LabelParola.Text)
                            End Sub)
    End Sub

    ' A list longer than 201 items is answered to its end.
    <Fact>
    Public Sub Una_lista_di_oltre_201_voci_si_svolge_tutta()
        Dim Percorso As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "testi", "Ripasso", "RipassoSuoniSimili.txt")
        ' Bytes are saved so that the file is restored exactly, whatever its encoding and line
        ' endings.
        Dim Originale() As Byte = IO.File.ReadAllBytes(Percorso)
        ' The first non-blank line is used as the one item to repeat.
        Dim Voce As String = IO.File.ReadAllLines(Percorso).First(Function(r) r.Trim <> "")
        ' 250 copies of the same line make a list longer than 201 items.
        IO.File.WriteAllLines(Percorso, Enumerable.Repeat(Voce, 250))
        Try
            SuThreadInterfaccia(Sub()
                                    Prepara(0)
                                    My_Settings.UtilizzaSintesiVocale = False
                                    Dim Menu = Ortografia.My.MyProject.Forms.FormMenuSuoniSimili
                                    Dim Esercizio = Apri(Of formEsercizioRipassoDueColonne)(Menu, Menu.Button12)
                                    For i As Integer = 1 To 250
                                        ' Field 2 of the repeated line is the answer for every
                                        ' item.
                                        Scrivi(Esercizio.TextBox1, Voce.Split("#"c)(2))
                                        Clicca(Esercizio, "ButtonAvanti")
                                    Next
                                    ' All 250 items were reached and each was counted as right.
                                    Assert.Equal(250, Esercizio.CtrlEsattiErratiOrizzontale1.QuantiEsatti)
                                End Sub)
        Finally
            IO.File.WriteAllBytes(Percorso, Originale)
        End Try
    End Sub

End Class
