' Runs a fill-in-the-blank spelling exercise. A sentence with a "__" gap is shown and spoken, and
' the learner either picks one of two options on CtrlDueSintesiAvanti1 or types into TextBox1. On
' Shown, CaricaElenco picks a sentence file from QualeEsercizio, and CompletaCaricamento reads it
' and shuffles it into ElencoParole. GeneraEsercizio then steps ParolaCorrente through the list,
' and reloads and reshuffles it once the end is passed. Answers go through RispostaEsatta or
' RispostaErrata, which update the score control and ListaParoleCompletate at the same
' ParolaCorrente index. The menus export those results, or the whole list as a worksheet, through
' the OpenOffice helpers in LibIvana.
Imports LibIvana.clsColoriForm
Friend Class formEsercizioFrasi1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row of ElencoParole on screen. CompletaCaricamento sets it to -1 so that the first
    ''' GeneraEsercizio lands on row 0. Both result arrays and every answer check index by it.
    ''' </summary>
    Dim ParolaCorrente As Int32 = 0
    ''' <summary>
    ''' Indexed by ParolaCorrente. Column 0 holds the completed sentence and column 1 holds one "X"
    ''' per wrong attempt. Each load empties it and sizes it to the list.
    ''' </summary>
    Dim ListaParoleCompletate(200, 1) As String

    ''' <summary>
    ''' Shuffled sentence table. Column 0 is the sentence with "__" as the gap, column 1 the correct
    ''' answer, and columns 2 and 3 the two options put on the buttons.
    ''' </summary>
    Dim ElencoParole(,) As String


    Dim MioRandom As New Random()

    ''' <summary>
    ''' Options of the current sentence, copied from columns 2 and 3 by GeneraEsercizio and shown
    ''' lowercased as the two button texts.
    ''' </summary>
    Dim Carattere1 As String = ""
    Dim Carattere2 As String = ""



    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        SfumaFormOrizzontale(QualiColori.Verdi, Me, e.Graphics)
    End Sub
    Private Sub mnuEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEsci.Click

        Call InterrompiSuono()
        FormVoce.InterrompiLettura()

        Select Case QualeMenu
            Case "SuoniSimili"
                FormMenuSuoniSimili.Show()
            Case "Suoni Chi Ghi"
                FormMenuChiGhi.Show()
            Case "Gruppi"
                FormMenuGruppi.Show()
            Case "Doppie"
                FormMenuDoppie.Show()
            Case "CQ"
                FormMenuCQ.Show()
            Case "Accento"
                FormMenuAccento.Show()
        End Select
        Me.Close()


    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ImpostaForm(Me)

        Call ImpostaImmaginiRinforzo()
        Randomize()

        ' The input type is first set to Mouse so that a TipoInput setting outside 0 to 3 still
        ' leaves a valid mode.
        CtrlDueSintesiAvanti1.UsaSintesiVocale = My.Settings.UtilizzaSintesiVocale
        CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Mouse


        Try
            ' A failure to build any of these fonts is swallowed, and the remaining controls keep
            ' their designer fonts.
            Me.ButtonModello.Font = CreaFont(CInt(Me.ButtonModello.Font.Size))
            Me.CtrlDueSintesiAvanti1.FontPulsanti = Me.ButtonModello.Font
            Me.LabelParola.Font = CreaFont(CInt(LabelParola.Font.Size))
            Me.TextBox1.Font = CreaFont(CInt(TextBox1.Font.Size))
        Catch ex As Exception
        End Try

        ' Values other than 0 to 3 keep the Mouse set above.
        Select Case My.Settings.TipoInput
            Case 0
                CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Mouse
            Case 1
                CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Tastiera
            Case 2
                CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.BiTasto
            Case 3
                CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.MonoTasto
        End Select
        CtrlDueSintesiAvanti1.IntervalloScansione = My.Settings.IntervalloScansione
        ' Called after the input type and scan interval are set, so the control is configured with
        ' the final values.
        CtrlDueSintesiAvanti1.ImpostaControllo()


    End Sub

    ''' <summary>
    ''' Reads testi\frasi\&lt;name&gt;.txt from the program folder. Each non-blank line is split on
    ''' "#", and fields 1, 4, 2 and 3 are kept as sentence, answer, option 1 and option 2. A
    ''' non-blank line with fewer than five fields throws, and the temporary table holds at most
    ''' 1001 lines. A missing file makes the FileStream constructor throw before any state except
    ''' ParolaCorrente changes.
    ''' </summary>
    Private Sub CompletaCaricamento(ByVal NomeFileTmp As String)

        ParolaCorrente = -1


        Dim p As Integer
        Dim elencoTmp(1000, 3) As Object
        Dim rigaElenco As String
        p = 0

        Dim fs As System.IO.FileStream = New System.IO.FileStream(My.Application.Info.DirectoryPath & "\testi\frasi\" & NomeFileTmp & ".txt", IO.FileMode.Open, IO.FileAccess.Read)
        Dim r As System.IO.StreamReader = New System.IO.StreamReader(fs)

        r.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)

        Dim riga() As String

        While r.Peek() > -1
            rigaElenco = r.ReadLine()


            If rigaElenco.Trim > "" Then
                riga = rigaElenco.Split("#"c)

                elencoTmp(p, 0) = riga(1)
                elencoTmp(p, 1) = riga(4)
                elencoTmp(p, 2) = riga(2)
                elencoTmp(p, 3) = riga(3)

                p += 1
            End If
        End While

        r.Close()


        ' ReDim (p, 3) gives p+1 rows, but the shuffle only fills rows 0 to p-1. With 10
        ' sentences, rows 0 to 9 are filled and row 10 stays empty, so GeneraEsercizio skips it
        ' and then reloads.
        ReDim ElencoParole(p, 3)
        ' Resizing also clears the results, so each reload starts the results export empty.
        ReDim ListaParoleCompletate(p, 1)

        For q = 0 To p - 1

            Dim posizioneRandom As Integer

            ' Rejection sampling: random slots are drawn until an unused one is found. An unset
            ' slot compares equal to "" in VB, so it counts as free. Late items may need many
            ' draws, but every item gets a distinct row.
            posizioneRandom = MioRandom.Next(p)

            While ElencoParole(posizioneRandom, 0) <> ""
                posizioneRandom = MioRandom.Next(p)
            End While

            ElencoParole(posizioneRandom, 0) = elencoTmp(q, 0)
            ElencoParole(posizioneRandom, 1) = elencoTmp(q, 1)
            ElencoParole(posizioneRandom, 2) = elencoTmp(q, 2)
            ElencoParole(posizioneRandom, 3) = elencoTmp(q, 3)

            CtrlDueSintesiAvanti1.Testo1 = Carattere1.ToLower
            CtrlDueSintesiAvanti1.Testo2 = Carattere2.ToLower

        Next

        ' Shows the first sentence of the new order.
        Call GeneraEsercizio()

    End Sub
    ''' <summary>
    ''' The MaxLength set by each loader limits the typed answer to the longest answer expected for
    ''' that exercise type.
    ''' </summary>
    Private Sub CaricaSuoniSimili()

        TextBox1.MaxLength = 2
        CompletaCaricamento("FrasiSuoniSimili")

    End Sub
    Private Sub CaricaDoppie()

        TextBox1.MaxLength = 10
        CompletaCaricamento("FrasiDoppie")

    End Sub
    Private Sub CaricaCG()

        TextBox1.MaxLength = 2
        CompletaCaricamento("FrasiCG")

    End Sub
    Private Sub CaricaGruppi()

        TextBox1.MaxLength = 4
        CompletaCaricamento("FrasiGruppi")

    End Sub
    Private Sub CaricaCQ()

        TextBox1.MaxLength = 4
        CompletaCaricamento("FrasiCQ")

    End Sub
    Private Sub CaricaAccento()

        TextBox1.MaxLength = 7
        CompletaCaricamento("Accento")

    End Sub

    Private Sub CaricaElenco()

        ' QualeEsercizio values that match no case load nothing, and ElencoParole keeps its
        ' previous contents.
        Select Case QualeEsercizio
            Case "Suoni simili"
                CaricaSuoniSimili()

            Case "C G"
                CaricaCG()

            Case "Gruppi"
                CaricaGruppi()

            Case "Doppie"
                CaricaDoppie()
            Case "C  Q"
                CaricaCQ()
            Case "Accento"
                CaricaAccento()

        End Select



    End Sub


    ''' <summary>
    ''' Advances ParolaCorrente to the next row with a sentence, skipping empty rows. Once the index
    ''' passes the last row (Length / 4 - 1, since there are four columns), it calls CaricaElenco to
    ''' reload and reshuffle instead of showing anything.
    ''' </summary>
    Private Sub GeneraEsercizio()

        ' Next stays disabled until RispostaEsatta enables it again, so the learner cannot skip
        ' past an unanswered sentence by that path.
        CtrlDueSintesiAvanti1.DisattivaAvanti()

        TextBox1.Enabled = True
        TextBox1.Text = ""

        ParolaCorrente += 1
        If ParolaCorrente > CInt(ElencoParole.Length / 4) - 1 Then
            Call CaricaElenco()
            Exit Sub
        End If

        While ElencoParole(ParolaCorrente, 0) = ""
            ParolaCorrente += 1
            If ParolaCorrente > CInt(ElencoParole.Length / 4) - 1 Then
                Call CaricaElenco()
                Exit Sub
            End If
        End While


        Me.CtrlEsattiErratiOrizzontale1.NessunaFaccia()


        ' Shows the sentence with its "__" gap still in place. RispostaEsatta later replaces the
        ' label text with the filled-in sentence.
        Me.LabelParola.Text = ElencoParole(ParolaCorrente, 0)


        Carattere1 = ElencoParole(ParolaCorrente, 2)
        Carattere2 = ElencoParole(ParolaCorrente, 3)

        CtrlDueSintesiAvanti1.Testo1 = Carattere1.ToLower
        CtrlDueSintesiAvanti1.Testo2 = Carattere2.ToLower

        If TextBox1.Visible Then TextBox1.Focus()

        Call Parla()

    End Sub
    ''' <summary>
    ''' Loading waits for Shown rather than Load, so the form is already visible when the first
    ''' sentence is spoken.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Call CaricaElenco()
    End Sub

    Private Sub AumentaDimensioneFont()

        ' Grows in steps of 2 while the size is at most 90, so a size of 90 becomes 92 and then
        ' stops. A MinuscoloMaiuscoloCorsivo value outside 0 to 2 changes nothing.
        If Me.LabelParola.Font.Size > 90 Then Exit Sub

        Select Case My.Settings.MinuscoloMaiuscoloCorsivo

            Case 0
                Me.LabelParola.Font = New Font("Verdana", LabelParola.Font.Size + 2)
            Case 1
                Me.LabelParola.Font = CaricaMaiuscolo(Me.LabelParola.Font.Size + 2, FontStyle.Regular)
            Case 2
                Me.LabelParola.Font = CaricaCorsivo(Me.LabelParola.Font.Size + 2, FontStyle.Regular)

        End Select

    End Sub

    Private Sub RiduciDimensioneFont()

        ' Shrinks in steps of 2 while the size is at least 10, so 10 becomes 8 and then stops.
        If Me.LabelParola.Font.Size < 10 Then Exit Sub

        Select Case My.Settings.MinuscoloMaiuscoloCorsivo

            Case 0
                Me.LabelParola.Font = New Font("Verdana", LabelParola.Font.Size - 2)
            Case 1
                Me.LabelParola.Font = CaricaMaiuscolo(Me.LabelParola.Font.Size - 2, FontStyle.Regular)
            Case 2
                Me.LabelParola.Font = CaricaCorsivo(Me.LabelParola.Font.Size - 2, FontStyle.Regular)

        End Select

    End Sub
    Private Sub mnuaumenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuaumenta.Click
        AumentaDimensioneFont()

    End Sub

    Private Sub mnuriduci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuriduci.Click

        Call RiduciDimensioneFont()

    End Sub

    Private Sub SalvaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaPDFToolStripMenuItem.Click
        StampaScheda(True)

    End Sub

    Private Sub ApriFoglioOpenOfficeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriFoglioOpenOfficeToolStripMenuItem.Click
        StampaScheda(False)

    End Sub

    ''' <summary>
    ''' Writes the date, the exercise title, the correct and wrong totals, and then one line per row
    ''' from 0 to ParolaCorrente. Rows with wrong attempts get their "X" marks appended, for example
    ''' "sentence   ( XX )" after two misses. The PDF path uses a hidden document that is saved as
    ''' PDF and then closed. The other path opens a visible document and saves it.
    ''' </summary>
    Private Sub StampaScheda(SePdf As Boolean)


        ' Exits before any document is created when OpenOffice is not detected.
        If LibIvana.clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If


        Dim i As Integer


        Try

            If SePdf Then
                LibIvana.clsOO_Testo.CreaDocumentoNascosto()
            Else
                LibIvana.clsOO_Testo.CreaNuovoDocumento()
            End If


            LibIvana.clsOO_Testo.InserisciData()
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                LibIvana.clsOO_Testo.InserisciTitolo(ModuloBase.QualeEsercizio.ToUpper)
            Else
                LibIvana.clsOO_Testo.InserisciTitolo(ModuloBase.QualeEsercizio)
            End If

            Dim righeTmp As String
            righeTmp = "Esatti: " & CtrlEsattiErratiOrizzontale1.QuantiEsatti.ToString & "    Errati: " & CtrlEsattiErratiOrizzontale1.QuantiErrati.ToString


            LibIvana.clsOO_Testo.ScriviTesto(righeTmp, 0)
            LibIvana.clsOO_Testo.ScriviTesto("", 0)


            For i = 0 To ParolaCorrente

                ' Appending "" turns an unset entry into an empty string before Trim is called on
                ' it.
                If (ListaParoleCompletate(i, 1) & "").Trim = "" Then
                    LibIvana.clsOO_Testo.ScriviTesto(ListaParoleCompletate(i, 0) & "", 0)
                Else
                    LibIvana.clsOO_Testo.ScriviTesto(ListaParoleCompletate(i, 0) & "   ( " & ListaParoleCompletate(i, 1) & " )", 0)
                End If

            Next

        Catch ex As Exception

        End Try

        ' Saving runs outside the Try, so it is attempted even when writing the lines failed
        ' partway.
        If SePdf Then
            LibIvana.clsOO_Testo.SalvaPDF()
            LibIvana.clsOO_Testo.ChiudiDocumento()
        Else
            LibIvana.clsOO_Testo.SalvaDocumento()

        End If


    End Sub
    ''' <summary>
    ''' Speaks the completed sentence: the gap is filled with the answer, then the whole sentence is
    ''' lowercased before going to FormVoce.
    ''' </summary>
    Private Sub Parla()


        Dim StringaTmp As String

        StringaTmp = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        StringaTmp = StringaTmp.ToLower


        FormVoce.Parla(StringaTmp)

    End Sub
    Private Sub ImpostaImmaginiRinforzo()

        Me.CtrlEsattiErratiOrizzontale1.ColoreEtichette = Color.Black

        Me.CtrlEsattiErratiOrizzontale1.Azzera()
        Me.CtrlEsattiErratiOrizzontale1.ImpostaImmagini((My.Application.Info.DirectoryPath & "\immaginirinforzo\si.gif"), (My.Application.Info.DirectoryPath & "\immaginirinforzo\no.gif"))

    End Sub
    Public Sub RispostaEsatta()

        Dim StringaTmp As String
        ' Only the answer is lowercased here, so the sentence keeps its own casing while the gap
        ' shows the answer.
        StringaTmp = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1).ToLower)

        Me.LabelParola.Text = StringaTmp

        Me.CtrlEsattiErratiOrizzontale1.Esatto()

        CtrlDueSintesiAvanti1.AttivaAvanti()

        TextBox1.Enabled = False
        SuonoSi()

        ' Records the completed sentence for the results export, at the same index that
        ' RispostaErrata marks.
        ListaParoleCompletate(ParolaCorrente, 0) = Me.LabelParola.Text

    End Sub
    Public Sub RispostaErrata()

        Me.CtrlEsattiErratiOrizzontale1.Errato()
        SuonoNo()
        ' Each wrong attempt adds one "X". String concatenation treats the unset entry as empty,
        ' so the first miss gives "X".
        ListaParoleCompletate(ParolaCorrente, 1) += "X"

    End Sub

    ''' <summary>
    ''' Writes a worksheet covering every row of ElencoParole, each with its two options in
    ''' brackets. For every exercise type except "Suoni simili", the "__" gap is widened to suit the
    ''' longer answers. The document is created but not saved here, and the empty reserve row comes
    ''' out as a line holding only the brackets.
    ''' </summary>
    Private Sub StampaSchedaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaSchedaToolStripMenuItem.Click
        If LibIvana.clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If


        Dim i As Integer
        Dim rigaCorrente As String


        Try


            LibIvana.clsOO_Testo.CreaNuovoDocumento()

            LibIvana.clsOO_Testo.InserisciData()
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                LibIvana.clsOO_Testo.InserisciTitolo(ModuloBase.QualeEsercizio.ToUpper)
            Else
                LibIvana.clsOO_Testo.InserisciTitolo(ModuloBase.QualeEsercizio)
            End If


            For i = 0 To CInt(ElencoParole.Length / 4) - 1

                rigaCorrente = ElencoParole(i, 0) & "  (" & ElencoParole(i, 2) & " - " & ElencoParole(i, 3) & ")"
                Select Case ModuloBase.QualeEsercizio
                    Case "Suoni simili"
                    Case "C G"
                        rigaCorrente = rigaCorrente.Replace("__", "____")
                    Case "Gruppi"
                        rigaCorrente = rigaCorrente.Replace("__", "____")
                    Case "Doppie"
                        rigaCorrente = rigaCorrente.Replace("__", "_______")
                    Case "C  Q"
                        rigaCorrente = rigaCorrente.Replace("__", "____")
                    Case "Accento"
                        rigaCorrente = rigaCorrente.Replace("__", "_______")


                End Select

                LibIvana.clsOO_Testo.ScriviTesto(rigaCorrente, 0)


            Next

        Catch ex As Exception

        End Try


    End Sub

    Private Sub UsaCasellaDiTestoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsaCasellaDiTestoToolStripMenuItem.Click
        ' The menu caption itself stores the current mode: it names the mode a click switches to,
        ' and a click swaps it.
        If UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo" Then

            UsaCasellaDiTestoToolStripMenuItem.Text = "Usa pulsanti"
            CtrlDueSintesiAvanti1.PulsantiVisibili = False
            TextBox1.Visible = True
            ' Forces typed text to the case the label uses. The answer check in TextBox1_KeyUp
            ' ignores case in any event.
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                TextBox1.CharacterCasing = CharacterCasing.Upper
            Else
                TextBox1.CharacterCasing = CharacterCasing.Lower

            End If


        Else
            UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo"
            CtrlDueSintesiAvanti1.PulsantiVisibili = True
            TextBox1.Visible = False


        End If
    End Sub

    ''' <summary>
    ''' Checks only on Enter and ignores blank text. The comparison ignores case but does not trim,
    ''' so a stray space makes the answer wrong.
    ''' </summary>
    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TextBox1.Text.Trim = "" Then Exit Sub


        If TextBox1.Text.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            Call RispostaEsatta()
        Else
            Call RispostaErrata()

        End If


    End Sub

    ''' <summary>
    ''' Buttons 0 and 1 test their option text against the answer, button 2 repeats the spoken
    ''' sentence, and button 3 moves to the next sentence.
    ''' </summary>
    Private Sub CtrlDueSintesiAvanti1_ClickSulPulsante(ByVal PulsantePremuto As Integer) Handles CtrlDueSintesiAvanti1.ClickSulPulsante
        Select Case PulsantePremuto
            Case 0
                Premuto0()
            Case 1
                Premuto1()
            Case 2
                Premuto2()
            Case 3
                Premuto3()

        End Select

    End Sub

    Private Sub Premuto0()
        ' The button text is the lowercased option set in GeneraEsercizio, and it is compared
        ' ignoring case with column 1.
        If CtrlDueSintesiAvanti1.Testo1.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            Call RispostaEsatta()
        Else
            Call RispostaErrata()
        End If

    End Sub
    Private Sub Premuto1()

        If CtrlDueSintesiAvanti1.Testo2.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            Call RispostaEsatta()
        Else
            Call RispostaErrata()
        End If

    End Sub

    Private Sub Premuto2()

        Parla()

    End Sub

    Private Sub Premuto3()
        GeneraEsercizio()

    End Sub
    ''' <summary>
    ''' Returns at once when the TipoInput setting is 0, the value Me_Load maps to Mouse input.
    ''' Otherwise the confirmed button goes to the same handlers as a click.
    ''' </summary>
    Private Sub CtrlDueSintesiAvanti1_PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer) Handles CtrlDueSintesiAvanti1.PulsanteConfermato
        If My.Settings.TipoInput = 0 Then Exit Sub
        Select Case PulsanteControlloSelezionato
            Case 0
                Premuto0()
            Case 1
                Premuto1()
            Case 2
                Premuto2()
            Case 3
                Premuto3()

        End Select


    End Sub

End Class
