' Runs a spelling exercise in which the pupil fills the blank in a word with one of five letter
' groups, picked with the buttons of CtrlCinqueSintesiAvanti1 or typed into TextBox1. On Shown,
' CaricaElenco picks the word file for QualeEsercizio, and CompletaCaricamento reads it, shuffles
' its rows into ElencoParole and calls GeneraEsercizio, which shows the next row and speaks the
' whole word through Parla. Each answer is compared with column 1 of the current row, and
' RispostaEsatta or RispostaErrata update the score control and ListaParoleCompletate.
' StampaScheda later writes that list, with the score, to an OpenOffice document or a PDF.
Imports System.IO
Imports LibIvana

Class formEsercizioCinqueGruppi

    ''' <summary>
    ''' Index of the row now shown. CompletaCaricamento sets it to -1, so the first GeneraEsercizio
    ''' call moves it to row 0.
    ''' </summary>
    Private ParolaCorrente As Integer = 0
    ''' <summary>
    ''' Row index is ParolaCorrente. Column 0 gets the solved word and column 1 gets one "X" per
    ''' wrong attempt. Each load gives it empty rows, one per row of ElencoParole.
    ''' </summary>
    Private ListaParoleCompletate(200, 1) As String
    ''' <summary>
    ''' Column 0 holds the word with "___" where the group goes, and column 1 holds the missing
    ''' group. CompletaCaricamento sizes it with one row more than the words read, and that extra
    ''' row stays empty.
    ''' </summary>
    Private ElencoParole(,) As String
    Private MioRandom As New Random
    ''' <summary>
    ''' Carattere1 to Carattere5 are the five groups shown on the answer buttons. They must be set,
    ''' as CaricaGn does, before CompletaCaricamento copies them into the control.
    ''' </summary>
    Private Carattere1 As String = ""
    Private Carattere2 As String = ""
    Private Carattere3 As String = ""
    Private Carattere4 As String = ""
    Private Carattere5 As String = ""


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' Fills the form background with a horizontal gradient in the light-blue scheme.
        clsColoriForm.SfumaFormOrizzontale(clsColoriForm.QualiColori.Azzurro, Me, e.Graphics)

    End Sub


    Private Sub mnuEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsci.Click
        Call ModuloBase.InterrompiSuono()
        Call FormVoce.InterrompiLettura()

        ' Shows the menu form that matches QualeMenu before this form closes. Any other value
        ' opens no menu.
        Select Case QualeMenu
            Case "SuoniSimili"
                Call FormMenuSuoniSimili.Show()
            Case "Suoni Chi Ghi"
                Call FormMenuChiGhi.Show()
            Case "Gruppi"
                Call FormMenuGruppi.Show()
            Case "Doppie"
                Call FormMenuDoppie.Show()
            Case "CQ"
                Call FormMenuCQ.Show()
        End Select

        Me.Close()

    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call ImpostaForm(Me)
        Call ImpostaImmaginiRinforzo()
        Call Randomize()

        CtrlCinqueSintesiAvanti1.UsaSintesiVocale = My.Settings.UtilizzaSintesiVocale
        CtrlCinqueSintesiAvanti1.TipoInput = libTastiere.CtrlCinqueSintesiAvanti.TipologiaInput.Mouse

        ' If a font cannot be built, the error is swallowed and the controls keep their designer
        ' fonts.
        Try
            '3) Imposta Font controlli
            ButtonModello.Font = CreaFont(ButtonModello.Font.Size)
            CtrlCinqueSintesiAvanti1.FontPulsanti = ButtonModello.Font

            LabelParola.Font = CreaFont(LabelParola.Font.Size)
            TextBox1.Font = CreaFont(TextBox1.Font.Size)
        Catch ex As Exception

        End Try

        ' Values outside 0 to 3 keep the Mouse mode set just above.
        Select Case My.Settings.TipoInput
            Case 0
                CtrlCinqueSintesiAvanti1.TipoInput = libTastiere.CtrlCinqueSintesiAvanti.TipologiaInput.Mouse
            Case 1
                CtrlCinqueSintesiAvanti1.TipoInput = libTastiere.CtrlCinqueSintesiAvanti.TipologiaInput.Tastiera
            Case 2
                CtrlCinqueSintesiAvanti1.TipoInput = libTastiere.CtrlCinqueSintesiAvanti.TipologiaInput.BiTasto
            Case 3
                CtrlCinqueSintesiAvanti1.TipoInput = libTastiere.CtrlCinqueSintesiAvanti.TipologiaInput.MonoTasto
        End Select

        CtrlCinqueSintesiAvanti1.IntervalloScansione = My.Settings.IntervalloScansione
        CtrlCinqueSintesiAvanti1.ImpostaControllo()

    End Sub

    ''' <summary>
    ''' Reads NomeFileTmp.txt from the "testi\due gruppi" folder next to the program, shuffles its
    ''' words into ElencoParole, clears ListaParoleCompletate to the same size and starts the first
    ''' item.
    ''' </summary>
    Private Sub CompletaCaricamento(ByVal NomeFileTmp As String)
        Dim ElencoParoleTutte(,) As Object
        Dim QuanteParole As Integer
        Dim objReader As StreamReader
        Dim RigaLetta As String
        Dim temp() As String
        Dim Indice As Integer
        Dim ContaParole As Integer

        ParolaCorrente = -1
        ' Temporary buffer that holds up to 1001 words in file order.
        ReDim ElencoParoleTutte(1000, 1)
        QuanteParole = 0

        Dim objStream As New FileStream(My.Application.Info.DirectoryPath & "\testi\due gruppi\" & NomeFileTmp & ".txt", FileMode.Open, FileAccess.Read)
        objReader = New StreamReader(objStream)
        objReader.BaseStream.Seek(0, SeekOrigin.Begin)

        Do While objReader.Peek() > -1

            RigaLetta = objReader.ReadLine()

            ' Blank or whitespace-only lines are skipped and do not use a slot.
            If RigaLetta.Trim > "" Then

                ' Each line is split on "#". Field 0 is ignored, field 1 is the word with "___"
                ' and field 2 is the group, so a line needs at least three fields.
                temp = RigaLetta.Split("#"c)
                ElencoParoleTutte(QuanteParole, 0) = temp(1)
                ElencoParoleTutte(QuanteParole, 1) = temp(2)

                QuanteParole = QuanteParole + 1
            End If

        Loop

        objReader.Close()

        ' ReDim to QuanteParole gives QuanteParole + 1 rows, so Length / 2 is the row count. For
        ' example, 3 words give 4 rows and a Length of 8.
        ReDim ElencoParole(QuanteParole, 1)
        ReDim ListaParoleCompletate(QuanteParole, 1)

        ' Shuffle: each buffer row, including the empty one at index QuanteParole, goes to a
        ' random free row of ElencoParole. With 3 words, ContaParole runs from 0 to 3 and fills
        ' all 4 rows.
        For ContaParole = 0 To ElencoParole.Length / 2 - 1

            Indice = MioRandom.Next(ElencoParole.Length / 2)

            ' Retries until it hits a free row. One always exists, because fewer rows are filled
            ' than ElencoParole has. A row given Nothing still counts as free, because Nothing
            ' equals "" in VB string comparison.
            Do While ElencoParole(Indice, 0) <> ""
                Indice = MioRandom.Next(ElencoParole.Length / 2)
            Loop

            ElencoParole(Indice, 0) = ElencoParoleTutte(ContaParole, 0)
            ElencoParole(Indice, 1) = ElencoParoleTutte(ContaParole, 1)


            ' Lower-cased so the captions match the lower-case comparison in Premuto0 to Premuto4.
            CtrlCinqueSintesiAvanti1.Testo1 = Carattere1.ToLower
            CtrlCinqueSintesiAvanti1.Testo2 = Carattere2.ToLower
            CtrlCinqueSintesiAvanti1.Testo3 = Carattere3.ToLower
            CtrlCinqueSintesiAvanti1.Testo4 = Carattere4.ToLower
            CtrlCinqueSintesiAvanti1.Testo5 = Carattere5.ToLower

        Next

        Call GeneraEsercizio()
    End Sub


    Private Sub CaricaGn()

        ' Three characters, the length of each group.
        TextBox1.MaxLength = 3
        Carattere1 = "gna"
        Carattere2 = "gne"
        Carattere3 = "gni"
        Carattere4 = "gno"
        Carattere5 = "gnu"

        Call CompletaCaricamento("GN")

    End Sub

    Private Sub CaricaElenco()

        Select Case QualeEsercizio
            ' Only this exercise name loads a list. Any other value leaves ElencoParole unchanged.
            Case "gna  gne  gni  gno   gnu"
                Call CaricaGn()


        End Select

    End Sub

    Private Sub GeneraEsercizio()

        CtrlCinqueSintesiAvanti1.DisattivaAvanti()

        TextBox1.Enabled = True
        TextBox1.Text = ""

        ParolaCorrente = ParolaCorrente + 1

        ' Past the last row the list is reloaded and reshuffled, which empties
        ' ListaParoleCompletate. The counters are not reset here.
        If ParolaCorrente > (ElencoParole.Length / 2 - 1) Then
            Call CaricaElenco()
            Exit Sub
        End If

        ' Skips empty rows, such as the one left over by the shuffle. If the end is reached while
        ' skipping, the list is reloaded instead.
        Do While ElencoParole(ParolaCorrente, 0) = ""
            ParolaCorrente = ParolaCorrente + 1
            If ParolaCorrente > (ElencoParole.Length / 2 - 1) Then
                Call CaricaElenco()
                Exit Sub
            End If
        Loop

        CtrlEsattiErratiOrizzontale1.NessunaFaccia()

        ' Shows the word still holding "___". The solved form replaces it only after a correct
        ' answer.
        LabelParola.Text = ElencoParole(ParolaCorrente, 0)
        If TextBox1.Visible = True Then TextBox1.Focus()

        Call Parla()

    End Sub

    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Call CaricaElenco()

    End Sub

    Private Sub AumentaDimensioneFont()

        ' Grows in 2-point steps up to about 92 points. Setting values other than 0 to 2 leave the
        ' font unchanged.
        If LabelParola.Font.Size > 90 Then Exit Sub

        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New Font("Verdana", LabelParola.Font.Size + 2)
            Case 1
                LabelParola.Font = ModuloFontInclusi.CaricaMaiuscolo(LabelParola.Font.Size + 2, FontStyle.Regular)
            Case 2
                LabelParola.Font = ModuloFontInclusi.CaricaCorsivo(LabelParola.Font.Size + 2, FontStyle.Regular)
        End Select

    End Sub

    Private Sub RiduciDimensioneFont()

        ' Shrinks in 2-point steps, never going below about 8 points.
        If LabelParola.Font.Size < 10 Then Exit Sub

        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New Font("Verdana", LabelParola.Font.Size - 2)
            Case 1
                LabelParola.Font = ModuloFontInclusi.CaricaMaiuscolo(LabelParola.Font.Size - 2, FontStyle.Regular)
            Case 2
                LabelParola.Font = ModuloFontInclusi.CaricaCorsivo(LabelParola.Font.Size - 2, FontStyle.Regular)
        End Select

    End Sub

    Private Sub mnuaumenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuaumenta.Click
        Call AumentaDimensioneFont()
    End Sub

    Private Sub mnuriduci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuriduci.Click
        Call RiduciDimensioneFont()
    End Sub


    Private Sub SalvaPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaPDFToolStripMenuItem.Click
        Call StampaScheda(True)
    End Sub

    Private Sub ApriFoglioOpenOfficeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriFoglioOpenOfficeToolStripMenuItem.Click
        Call StampaScheda(False)
    End Sub

    Private Sub StampaScheda(ByVal SePdf As Boolean)

        ' SePdf True builds a hidden document, saves it as PDF and closes it. False opens a
        ' visible document and saves it.
        If clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If

        Try

            If SePdf = True Then
                clsOO_Testo.CreaDocumentoNascosto()
            Else
                clsOO_Testo.CreaNuovoDocumento()
            End If

            clsOO_Testo.InserisciData()

            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If

            ' The totals come from the score control, so they count every answer since the form
            ' loaded, across reloads.
            Dim StringaTmp = "Esatti: " & CtrlEsattiErratiOrizzontale1.QuantiEsatti.ToString & "    Errati: " & CtrlEsattiErratiOrizzontale1.QuantiErrati.ToString
            clsOO_Testo.ScriviTesto(StringaTmp, 0)
            clsOO_Testo.ScriviTesto("", 0)

            Dim c As Integer


            ' Lists rows 0 to ParolaCorrente in shuffled order. Unsolved rows give an empty line,
            ' and the & "" turns Nothing into an empty string.
            For c = 0 To ParolaCorrente


                ' A row with errors prints as, for example, "sogno   ( XX )" for two wrong
                ' attempts.
                If (ListaParoleCompletate(c, 1) & "").Trim = "" Then
                    clsOO_Testo.ScriviTesto(ListaParoleCompletate(c, 0) & "", 0)
                Else
                    clsOO_Testo.ScriviTesto(ListaParoleCompletate(c, 0) & "   ( " & ListaParoleCompletate(c, 1) & " )", 0)
                End If

            Next

        Catch ex As Exception

        End Try

        ' Runs even if writing failed inside the Try, so a partly written document is still saved.
        If SePdf = True Then
            Call clsOO_Testo.SalvaPDF()
            Call clsOO_Testo.ChiudiDocumento()
        Else
            Call clsOO_Testo.SalvaDocumento()
        End If

    End Sub


    Private Sub Parla()
        Dim RispostaEsatta As String
        ' Builds the spoken word by putting the group into the blank, for example "so___" and
        ' "gno" give "sogno".
        RispostaEsatta = ElencoParole(ParolaCorrente, 0).Replace("___", ElencoParole(ParolaCorrente, 1))
        RispostaEsatta = RispostaEsatta.ToLower
        FormVoce.Parla(RispostaEsatta)
    End Sub


    Private Sub ImpostaImmaginiRinforzo()
        CtrlEsattiErratiOrizzontale1.ColoreEtichette = Color.Black
        CtrlEsattiErratiOrizzontale1.Azzera()
        CtrlEsattiErratiOrizzontale1.ImpostaImmagini(My.Application.Info.DirectoryPath & "\immaginirinforzo\si.gif", My.Application.Info.DirectoryPath & "\immaginirinforzo\no.gif")
    End Sub

    Sub RispostaEsatta()
        Dim Risposta As String
        ' Same substitution as Parla, so the label shows the solved word in lower case.
        Risposta = ElencoParole(ParolaCorrente, 0).Replace("___", ElencoParole(ParolaCorrente, 1))
        Risposta = Risposta.ToLower

        LabelParola.Text = Risposta
        CtrlEsattiErratiOrizzontale1.Esatto()
        CtrlCinqueSintesiAvanti1.AttivaAvanti()
        TextBox1.Enabled = False

        Call SuonoSi()

        ' The solved word is stored only here, so a row left unsolved keeps column 0 empty.
        ListaParoleCompletate(ParolaCorrente, 0) = LabelParola.Text

    End Sub

    Sub RispostaErrata()

        CtrlEsattiErratiOrizzontale1.Errato()
        Call SuonoNo()
        ' Adds one "X" per wrong attempt. A row can collect X marks before, or without, being
        ' solved.
        ListaParoleCompletate(ParolaCorrente, 1) = ListaParoleCompletate(ParolaCorrente, 1) & "X"

    End Sub

    Private Sub StampaSchedaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaSchedaToolStripMenuItem.Click
        If clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If

        Try

            clsOO_Testo.CreaNuovoDocumento()
            clsOO_Testo.InserisciData()

            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If

            ' Writes every row of ElencoParole in shuffled order, still holding "___", including
            ' the empty extra row.
            For c As Integer = 0 To ElencoParole.Length / 2 - 1
                clsOO_Testo.ScriviTesto(ElencoParole(c, 0) & "", 0)
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub UsaCasellaDiTestoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsaCasellaDiTestoToolStripMenuItem.Click
        ' The menu caption acts as the toggle state. It switches between the five buttons and the
        ' text box.
        If UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo" Then
            UsaCasellaDiTestoToolStripMenuItem.Text = "Usa pulsanti"
            CtrlCinqueSintesiAvanti1.PulsantiVisibili = False
            TextBox1.Visible = True
        Else
            UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo"
            CtrlCinqueSintesiAvanti1.PulsantiVisibili = True
            TextBox1.Visible = False
        End If


    End Sub

    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp

        If e.KeyCode <> Keys.Enter Then Exit Sub

        If TextBox1.Text.Trim = "" Then Exit Sub

        ' Only Enter with some non-blank text is checked. The comparison ignores case but not
        ' surrounding spaces.
        If TextBox1.Text.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If

    End Sub

    Private Sub CtrlCinqueSintesiAvanti1_ClickSulPulsante(ByVal PulsantePremuto As Integer) Handles CtrlCinqueSintesiAvanti1.ClickSulPulsante
        ' Buttons 0 to 4 test the five groups, 5 repeats the spoken word and 6 moves to the next
        ' item.
        Select Case PulsantePremuto
            Case 0
                Call Premuto0()
            Case 1
                Call Premuto1()
            Case 2
                Call Premuto2()
            Case 3
                Call Premuto3()
            Case 4
                Call Premuto4()
            Case 5
                Call Premuto5()
            Case 6
                Call Premuto6()
        End Select
    End Sub

    Private Sub Premuto0()
        ' Correct when the first button's caption matches the current group, ignoring case.
        ' Premuto1 to Premuto4 do the same for the other four captions.
        If CtrlCinqueSintesiAvanti1.Testo1.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    Private Sub Premuto1()
        If CtrlCinqueSintesiAvanti1.Testo2.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If

    End Sub

    Private Sub Premuto2()
        If CtrlCinqueSintesiAvanti1.Testo3.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If

    End Sub

    Private Sub Premuto3()
        If CtrlCinqueSintesiAvanti1.Testo4.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If

    End Sub

    Private Sub Premuto4()
        If CtrlCinqueSintesiAvanti1.Testo5.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If

    End Sub

    Private Sub Premuto5()
        Call Parla()
    End Sub

    Private Sub Premuto6()
        Call GeneraEsercizio()
    End Sub

    Private Sub CtrlCinqueSintesiAvanti1_PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer) Handles CtrlCinqueSintesiAvanti1.PulsanteConfermato
        ' In mouse mode (setting 0) only ClickSulPulsante acts on a button, so confirmations are
        ' ignored here.
        If My.Settings.TipoInput = 0 Then Exit Sub

        Select Case PulsanteControlloSelezionato
            Case 0
                Call Premuto0()
            Case 1
                Call Premuto1()
            Case 2
                Call Premuto2()
            Case 3
                Call Premuto3()
            Case 4
                Call Premuto4()
            Case 5
                Call Premuto5()
            Case 6
                Call Premuto6()
        End Select

    End Sub
End Class
