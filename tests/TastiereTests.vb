Imports libTastiere

''' <summary>
''' The eleven controls of libTastiere, each on a shown form, driven through their public calls,
''' through the key path (clsHookTastiera's message filter) and through their buttons' mouse release.
''' </summary>
Public Class TastiereTests

    ''' <summary>What a test needs to know of a control: its slots in order, Avanti's slot (-1: none), its texts.</summary>
    Private Class Tastiera
        ''' <summary>
        ''' Builds a new control each time it is called, so no state passes between tests.
        ''' </summary>
        Public Crea As Func(Of Control)
        ''' <summary>
        ''' Button names in the order of the indices the control's events report; Evidenziato and
        ''' Seguente walk them by position.
        ''' </summary>
        Public Slot As String()
        Public Avanti As Integer
        ''' <summary>
        ''' How many leading slots take a text; 0 for the number pads, whose first ten buttons show
        ''' the digits instead.
        ''' </summary>
        Public Testi As Integer
        ''' <summary>
        ''' Slots hidden in the hidden-answers check; an empty array skips that check.
        ''' </summary>
        Public Nascosti As Integer()
    End Class

    Private Shared Function Descrivi(Of T As {Control, New})(ByVal Slot As String, ByVal Avanti As Integer, ByVal Testi As Integer, ByVal Nascosti As Integer()) As Tastiera
        ' The New constraint lets Crea construct T; Slot is split on single spaces, so the name
        ' lists must hold exactly one space between names.
        Return New Tastiera With {.Crea = Function() New T(), .Slot = Slot.Split(" "c), .Avanti = Avanti, .Testi = Testi, .Nascosti = Nascosti}
    End Function

    Private Const Due As String = "Button1 Button2 ButtonParlaSintesi ButtonAvanti"
    Private Const Tre As String = "Button1 Button2 Button3 ButtonParlaSintesi ButtonAvanti"
    ''' <summary>
    ''' Each Avanti value is ButtonAvanti's position in its slot list, e.g. 4 in Tre; CtrlNumeri's
    ''' 13 sits after ButtonConferma at 12, and CtrlSoloNumeri, with no ButtonAvanti, has -1.
    ''' </summary>
    Private Shared ReadOnly Tastiere As New Dictionary(Of String, Tastiera) From {
        {"CtrlDueSintesiAvanti", Descrivi(Of CtrlDueSintesiAvanti)(Due, 3, 2, {0, 1})},
        {"CtrlDueLargheSintesiAvanti", Descrivi(Of CtrlDueLargheSintesiAvanti)(Due, 3, 2, {0, 1})},
        {"CtrltreSintesiAvanti", Descrivi(Of CtrltreSintesiAvanti)(Tre, 4, 3, {0, 1, 2})},
        {"CtrltreLargheSintesiAvanti", Descrivi(Of CtrltreLargheSintesiAvanti)(Tre, 4, 3, {0, 1, 2})},
        {"CtrlTreLargheBassoSintesiAvanti", Descrivi(Of CtrlTreLargheBassoSintesiAvanti)(Tre, 4, 3, {0, 1, 2})},
        {"CtrlCinqueSintesiAvanti", Descrivi(Of CtrlCinqueSintesiAvanti)("Button1 Button2 Button3 Button4 Button5 ButtonParlaSintesi ButtonAvanti", 6, 5, {0, 1, 2})},
        {"CtrlSeiSintesiAvanti", Descrivi(Of CtrlSeiSintesiAvanti)("Button1 Button2 Button3 Button4 Button5 Button6 ButtonParlaSintesi ButtonAvanti", 7, 6, {0, 1, 2})},
        {"CtrlOttoImmaginiAvanti", Descrivi(Of CtrlOttoImmaginiAvanti)("Button1 Button2 Button3 Button4 Button5 Button6 Button7 Button8 ButtonParlaSintesi ButtonAvanti", 9, 8, {0, 1, 2})},
        {"CtrlSiNoSintesiAvanti", Descrivi(Of CtrlSiNoSintesiAvanti)("ButtonSi ButtonNo ButtonParlaSintesi ButtonAvanti", 3, 2, {0, 1})},
        {"CtrlSoloNumeri", Descrivi(Of CtrlSoloNumeri)("Button1 Button2 Button3 Button4 Button5 Button6 Button7 Button8 Button9 Button10", -1, 0, {})},
        {"CtrlNumeri", Descrivi(Of CtrlNumeri)("Button1 Button2 Button3 Button4 Button5 Button6 Button7 Button8 Button9 Button10 Button11 ButtonParlaSintesi ButtonConferma ButtonAvanti", 13, 0, {})}}

    ''' <summary>Adds each index that the control's event (PulsanteConfermato or ClickSulPulsante) passes to the list.</summary>
    Private Shared Sub Aggancia(ByVal c As Control, ByVal Evento As String, ByVal Indici As List(Of Integer))
        ' The event is looked up by name and a delegate bound to the list's Add is attached, so
        ' the event's handler must take a single Integer; a name the type lacks makes Descrittore
        ' Nothing and the next line throw.
        Dim Descrittore = c.GetType().GetEvent(Evento)
        Descrittore.AddEventHandler(c, [Delegate].CreateDelegate(Descrittore.EventHandlerType, Indici, "Add"))
    End Sub

    Private Shared Function Pulsante(ByVal c As Control, ByVal Nome As String) As Button
        ' Searches nested controls too and takes the first match; a missing name throws on the (0)
        ' index.
        Return CType(c.Controls.Find(Nome, True)(0), Button)
    End Function

    ''' <summary>The slot drawn in the scan colour (Red by default); -1 when none is.</summary>
    Private Shared Function Evidenziato(ByVal c As Control, ByVal d As Tastiera) As Integer
        ' Compares each slot's BackColor with Color.Red exactly; two red slots fail the test here
        ' rather than returning one of them.
        Dim Rossi = Enumerable.Range(0, d.Slot.Length).Where(Function(i) Pulsante(c, d.Slot(i)).BackColor = Color.Red).ToList()
        Assert.True(Rossi.Count <= 1)
        Return If(Rossi.Count = 0, -1, Rossi(0))
    End Function

    Private Shared Function Usabile(ByVal c As Control, ByVal d As Tastiera, ByVal i As Integer) As Boolean
        ' Both must hold; Visible reads False for every button once the form is hidden, which the
        ' last part of the theory depends on.
        Return Pulsante(c, d.Slot(i)).Enabled And Pulsante(c, d.Slot(i)).Visible
    End Function

    ''' <summary>The next usable slot after Da, wrapping round, as CasellaADestra must find it.</summary>
    Private Shared Function Seguente(ByVal c As Control, ByVal d As Tastiera, ByVal Da As Integer, Optional ByVal Passo As Integer = 1) As Integer
        Dim i As Integer = Da
        Do
            ' Adding the length before Mod keeps a backward step positive: with four slots, from 0
            ' with Passo -1 gives (0 - 1 + 4) Mod 4 = 3. Unusable slots are skipped, as the
            ' control's arrows skip them.
            i = (i + Passo + d.Slot.Length) Mod d.Slot.Length
        Loop Until Usabile(c, d, i)
        Return i
    End Function

    ''' <summary>Waits, up to 5 s, for the scan to move the highlight off slot Da; returns the milliseconds it took.</summary>
    Private Shared Function AttendiPasso(ByVal c As Control, ByVal d As Tastiera, ByVal Da As Integer) As Long
        Dim Tempo As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        ' Polls every 10 ms; on timeout the result is at least 5000, so the callers' upper bound
        ' of 4999 turns a missed step into a failure.
        Do While Evidenziato(c, d) = Da And Tempo.ElapsedMilliseconds < 5000
            Attendi(10)
        Loop
        Return Tempo.ElapsedMilliseconds
    End Function

    Private Shared Function Mostra(ByVal d As Tastiera, ByVal Conf As List(Of Integer), ByVal Clic As List(Of Integer)) As Control
        Dim c As Control = d.Crea()
        ' Conf receives the indices of PulsanteConfermato and Clic those of ClickSulPulsante,
        ' which the tests compare with slot positions.
        Aggancia(c, "PulsanteConfermato", Conf)
        Aggancia(c, "ClickSulPulsante", Clic)
        Dim f As New Form With {.Width = 1300, .Height = 450}
        c.Dock = DockStyle.Fill
        f.Controls.Add(c)
        f.Show()
        Attendi()
        Return c
    End Function

    <Theory>
    <InlineData("CtrlDueSintesiAvanti")>
    <InlineData("CtrlDueLargheSintesiAvanti")>
    <InlineData("CtrltreSintesiAvanti")>
    <InlineData("CtrltreLargheSintesiAvanti")>
    <InlineData("CtrlTreLargheBassoSintesiAvanti")>
    <InlineData("CtrlCinqueSintesiAvanti")>
    <InlineData("CtrlSeiSintesiAvanti")>
    <InlineData("CtrlOttoImmaginiAvanti")>
    <InlineData("CtrlSiNoSintesiAvanti")>
    <InlineData("CtrlSoloNumeri")>
    <InlineData("CtrlNumeri")>
    Public Sub Tastiera_si_apre_e_risponde_nei_quattro_modi(ByVal Nome As String)
        Dim d As Tastiera = Tastiere(Nome)
        SuThreadInterfaccia(Sub()
                                Dim Conf As New List(Of Integer), Clic As New List(Of Integer)
                                Dim c As Control = Mostra(d, Conf, Clic)
                                ' Held as Object so the calls below bind late by name, which needs
                                ' Option Strict Off; a member a control type lacks throws only at
                                ' run time.
                                Dim k As Object = c

                                ' Pictures on speak and Avanti, the texts it is given, the digits of the number pads.
                                If d.Avanti >= 0 Then
                                    Assert.NotNull(Pulsante(c, "ButtonParlaSintesi").Image)
                                    Assert.NotNull(Pulsante(c, "ButtonAvanti").Image)
                                End If
                                For i = 0 To d.Testi - 1
                                    ' The eight-image control takes an indexed Testo(i); the
                                    ' others take Testo1, Testo2 and on, so i = 0 sets Testo1 and
                                    ' must show on Slot(0).
                                    If TypeOf c Is CtrlOttoImmaginiAvanti Then CallByName(c, "Testo", CallType.Let, i, "t" & i) Else CallByName(c, "Testo" & (i + 1), CallType.Let, "t" & i)
                                    Assert.Equal("t" & i, Pulsante(c, d.Slot(i)).Text)
                                Next
                                ' For number pads the first ten slots must read 0 to 9, so Button1
                                ' shows 0 and Button8 shows 7.
                                If d.Testi = 0 Then Assert.Equal(Enumerable.Range(0, 10).Select(Function(i) i.ToString), d.Slot.Take(10).Select(Function(n) Pulsante(c, n).Text))

                                ' Mouse: no highlight, keys do nothing, a click on each button gives its index.
                                k.TipoInput = 0
                                ' ImpostaControllo is called after each TipoInput change, before
                                ' the mode is tested.
                                k.ImpostaControllo()
                                Assert.Equal(-1, Evidenziato(c, d))
                                PremiTasto(c, Keys.Return)
                                Assert.Empty(Conf)
                                For Each Nome In d.Slot
                                    Clicca(c, Nome)
                                Next
                                ' Each click adds its own slot index, so clicking in slot order
                                ' must give 0, 1, and on up to Length - 1, and no confirmation.
                                Assert.Equal(Enumerable.Range(0, d.Slot.Length), Clic)
                                Assert.Empty(Conf)

                                ' Tastiera: the answers are enabled, Avanti not; the arrows walk the usable slots round.
                                k.TipoInput = 1
                                k.ImpostaControllo()
                                ' Controls with Avanti are reset with DisattivaAvanti, the pad
                                ' without it with Ricomincia; either must leave slot 1
                                ' highlighted.
                                If d.Avanti >= 0 Then k.DisattivaAvanti() Else k.Ricomincia()
                                Assert.Equal(1, Evidenziato(c, d))
                                For i = 0 To d.Slot.Length - 1
                                    ' Every slot but Avanti's is enabled; with Avanti -1 all are.
                                    Assert.Equal(i <> d.Avanti, Pulsante(c, d.Slot(i)).Enabled)
                                Next
                                PremiTasto(c, Keys.Right)
                                Assert.Equal(2, Evidenziato(c, d))
                                PremiTasto(c, Keys.Left)
                                PremiTasto(c, Keys.Left)
                                Assert.Equal(0, Evidenziato(c, d))
                                PremiTasto(c, Keys.Left)
                                ' Left from 0 wraps to the last usable slot: for the two-answer
                                ' controls Avanti (3) is disabled, so it lands on 2.
                                Assert.Equal(Seguente(c, d, 0, -1), Evidenziato(c, d))
                                PremiTasto(c, Keys.Right)
                                PremiTasto(c, Keys.Right)
                                ' Right twice from there wraps to 0, then reaches 1, which Return
                                ' confirms.
                                PremiTasto(c, Keys.Return)
                                Assert.Equal({1}, Conf)

                                ' BiTasto: Space moves, Return confirms; with Avanti on, both confirm Avanti.
                                k.TipoInput = 2
                                k.ImpostaControllo()
                                PremiTasto(c, Keys.Space)
                                PremiTasto(c, Keys.Return)
                                ' Space must move the highlight to slot 2 and Return confirm it.
                                Assert.Equal({1, 2}, Conf)
                                If d.Avanti >= 0 Then
                                    k.AttivaAvanti()
                                    Assert.True(k.AvantiAttivo)
                                    Assert.Equal(d.Avanti, Evidenziato(c, d))
                                    ' With Avanti on, it alone is enabled and highlighted, so
                                    ' Space has nowhere else to go and both keys add its index.
                                    Assert.Equal({d.Avanti}, Enumerable.Range(0, d.Slot.Length).Where(Function(i) Pulsante(c, d.Slot(i)).Enabled))
                                    PremiTasto(c, Keys.Space)
                                    PremiTasto(c, Keys.Return)
                                    Assert.Equal({1, 2, d.Avanti, d.Avanti}, Conf)
                                    k.DisattivaAvanti()
                                    Assert.Equal(0, Evidenziato(c, d))
                                End If

                                ' MonoTasto: a step every 5 x 250 ms; holding Space stops it, releasing confirms and restarts.
                                Conf.Clear()
                                k.TipoInput = 3
                                k.IntervalloScansione = 5
                                k.ImpostaControllo()
                                Dim Primo As Integer = Evidenziato(c, d)
                                ' 1150 allows the 1250 ms step to come up to 100 ms early.
                                Assert.InRange(AttendiPasso(c, d, Primo), 1150, 4999)
                                Dim Tenuto As Integer = Seguente(c, d, Primo)
                                Assert.Equal(Tenuto, Evidenziato(c, d))
                                ' &H100 and &H101 are the Windows key-down and key-up message
                                ' values, sent apart so the key stays held across the 1500 ms
                                ' wait, longer than one step.
                                MezzoTasto(c, Keys.Space, &H100)
                                Attendi(1500)
                                Assert.Equal(Tenuto, Evidenziato(c, d))
                                MezzoTasto(c, Keys.Space, &H101)
                                Assert.Equal({Tenuto}, Conf)
                                ' After the release the scan restarts at the full step, checked
                                ' with the same bounds, and lands on the next usable slot.
                                Assert.InRange(AttendiPasso(c, d, Tenuto), 1150, 4999)
                                Assert.Equal(Seguente(c, d, Tenuto), Evidenziato(c, d))
                                ' Stops the scan timer so it cannot move the highlight during the
                                ' keyboard checks that follow.
                                k.DisattivaScansioneAutomatica()

                                ' Hidden answers drop out of the walk.
                                If d.Nascosti.Length > 0 Then
                                    k.TipoInput = 1
                                    For Each i In d.Nascosti
                                        ' Only the eight-image control hides slot by slot; the
                                        ' others hide through one PulsantiVisibili flag, which the
                                        ' test expects to cover the slots in Nascosti.
                                        If TypeOf c Is CtrlOttoImmaginiAvanti Then CallByName(c, "PulsantiVisibili", CallType.Let, i, False)
                                    Next
                                    If Not TypeOf c Is CtrlOttoImmaginiAvanti Then k.PulsantiVisibili = False
                                    ' Slot.Length presses go once round the whole walk, so any
                                    ' reachable hidden slot would show up.
                                    For Passo = 1 To d.Slot.Length
                                        PremiTasto(c, Keys.Right)
                                        Assert.DoesNotContain(Evidenziato(c, d), d.Nascosti)
                                    Next
                                End If

                                ' With its form hidden no slot reads visible: the arrows leave the highlight where it was, Return confirms nothing.
                                k.TipoInput = 1
                                Dim Fermo As Integer = Evidenziato(c, d), Confermati As Integer = Conf.Count
                                ' Hiding the form makes Usabile false for every slot.
                                c.FindForm().Hide()
                                PremiTasto(c, Keys.Right)
                                PremiTasto(c, Keys.Left)
                                PremiTasto(c, Keys.Return)
                                Assert.Equal(Fermo, Evidenziato(c, d))
                                Assert.Equal(Confermati, Conf.Count)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Intervallo_di_scansione_accetta_solo_da_1_a_40_e_rifiuta_il_resto_con_un_messaggio()
        SuThreadInterfaccia(Sub()
                                Dim Conf As New List(Of Integer), Clic As New List(Of Integer)
                                Dim d As Tastiera = Tastiere("CtrlDueSintesiAvanti")
                                Dim c = CType(Mostra(d, Conf, Clic), CtrlDueSintesiAvanti)
                                ' The message box for a wrong value is modal: a timer reads and closes it.
                                Dim Messaggi As New List(Of String)
                                ' A Windows Forms timer ticks on this thread, so its handler runs
                                ' while the setter waits on the modal window's message loop.
                                Dim Chiudi As New Timer With {.Interval = 200}
                                AddHandler Chiudi.Tick, Sub()
                                                            ' Only modal forms are closed, leaving the test's
                                                            ' own form open; each one's text is recorded first.
                                                            For Each Finestra In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                                                Messaggi.Add(Finestra.Text)
                                                                Finestra.Close()
                                                            Next
                                                        End Sub
                                Chiudi.Start()
                                For Each Valore In {40, 0, 41, 1}
                                    c.IntervalloScansione = Valore
                                    ' Trace: 40 is kept; 0 and 41 are refused, leaving 40 and
                                    ' raising one window each; 1 is kept. Two windows give the two
                                    ' texts checked below.
                                    Assert.Equal(If(Valore = 0 Or Valore = 41, 40, Valore), c.IntervalloScansione)
                                Next
                                Chiudi.Stop()
                                Assert.Equal({"Impostare il tempo di scansione", "Impostare il tempo di scansione"}, Messaggi)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Tastierini_numerici_confermano_la_cifra_e_tacciono_se_disabilitati()
        For Each Nome In {"CtrlSoloNumeri", "CtrlNumeri"}
            ' d is declared inside the loop, so each lambda gets its own control description.
            Dim d As Tastiera = Tastiere(Nome)
            SuThreadInterfaccia(Sub()
                                    Dim Conf As New List(Of Integer), Clic As New List(Of Integer)
                                    Dim c As Control = Mostra(d, Conf, Clic)
                                    Dim k As Object = c
                                    k.TipoInput = 1
                                    k.ImpostaControllo()
                                    If d.Avanti >= 0 Then k.DisattivaAvanti() Else k.Ricomincia()
                                    ' From slot 1, six Right presses reach slot 7, Button8, whose
                                    ' text is 7.
                                    For Passo = 1 To 6
                                        PremiTasto(c, Keys.Right)
                                    Next
                                    PremiTasto(c, Keys.Return)
                                    Assert.Equal({7}, Conf)
                                    Assert.Equal("7", Pulsante(c, d.Slot(7)).Text)
                                    ' A digit used up (disabled) is skipped.
                                    Pulsante(c, d.Slot(8)).Enabled = False
                                    PremiTasto(c, Keys.Right)
                                    Assert.Equal(9, Evidenziato(c, d))
                                    ' While disabled, neither the arrow nor Return may move or
                                    ' confirm anything.
                                    k.TastieraDisabilitata = True
                                    PremiTasto(c, Keys.Right)
                                    PremiTasto(c, Keys.Return)
                                    Assert.Equal(9, Evidenziato(c, d))
                                    Assert.Equal({7}, Conf)
                                    ' Avanti turned on while disabled takes the highlight, so it is what is confirmed once enabled.
                                    If d.Avanti >= 0 Then
                                        ' Only CtrlNumeri, with Avanti at 13, runs this;
                                        ' CtrlSoloNumeri skips it.
                                        k.AttivaAvanti()
                                        k.TastieraDisabilitata = False
                                        PremiTasto(c, Keys.Return)
                                        Assert.Equal({7, d.Avanti}, Conf)
                                        k.DisattivaAvanti()
                                        ' Disabled again so the switch below is pressed while
                                        ' disabled.
                                        k.TastieraDisabilitata = True
                                    End If
                                    ' A switch pressed while disabled leaves the single-switch scan running once enabled.
                                    k.TipoInput = 3
                                    ' IntervalloScansione 1 is the lowest accepted value, so the
                                    ' lower bound 0 only asks that the scan move at all within 5
                                    ' s.
                                    k.IntervalloScansione = 1
                                    k.ImpostaControllo()
                                    Dim Fermo As Integer = Evidenziato(c, d)
                                    PremiTasto(c, Keys.Space)
                                    k.TastieraDisabilitata = False
                                    Assert.InRange(AttendiPasso(c, d, Fermo), 0, 4999)
                                End Sub)
        Next
    End Sub

    <Fact>
    Public Sub Otto_immagini_mostra_le_figure_e_i_colori_dati()
        SuThreadInterfaccia(Sub()
                                Dim Conf As New List(Of Integer), Clic As New List(Of Integer)
                                Dim c = CType(Mostra(Tastiere("CtrlOttoImmaginiAvanti"), Conf, Clic), CtrlOttoImmaginiAvanti)
                                Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), "figura_tastiere.png")
                                Using Figura As New Bitmap(40, 30)
                                    ' A 40 x 30 PNG written to the temp folder; Using disposes the
                                    ' bitmap once saved.
                                    Figura.Save(File, Imaging.ImageFormat.Png)
                                End Using
                                ' The indices are zero-based: NomeImmagine(5) sets Button6's
                                ' picture and Colore(6) Button7's colour, while Button5, index 4,
                                ' keeps no image.
                                c.NomeImmagine(5) = File
                                c.Colore(6) = Color.Yellow
                                Assert.Equal(New Size(40, 30), Pulsante(c, "Button6").Image.Size)
                                Assert.Equal(Color.Yellow, Pulsante(c, "Button7").BackColor)
                                Assert.Null(Pulsante(c, "Button5").Image)
                            End Sub)
    End Sub

End Class
