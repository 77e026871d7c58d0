' Runs a drill on single versus doubled consonants: for the letter in QualeEsercizio it reads word
' lines from a text file, shuffles them and shows each word with a gap that the pupil fills with
' the single or the doubled letter. Answers come from the buttons of CtrlDueSintesiAvanti1 or from
' TextBox1. Control flows from Shown through CaricaElenco and a CaricaX loader into
' CompletaCaricamento and then GeneraEsercizio. Answers then go to RispostaEsatta or
' RispostaErrata, and button 3 calls GeneraEsercizio for the next word, which reloads and
' reshuffles once it passes the last word. ElencoParole, ParolaCorrente and ContaParole are shared
' by all these paths, and ListaParoleCompletate collects the results that StampaScheda writes out
' through OpenOffice.
Option Explicit On

Friend Class formEsercizioDueGruppi3
Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row of ElencoParole now on screen. It is -1 right after a load and -1 before the first word,
    ''' and it can reach ContaParole + 1 before a reload.
    ''' </summary>
    Private ParolaCorrente As Integer = 0
    ''' <summary>
    ''' Indexed by ParolaCorrente, emptied and sized to the list on each load. Column 0 holds the
    ''' completed word, and column 1 gets one "X" for each wrong attempt on that word.
    ''' </summary>
    Private ListaParoleCompletate(200, 1) As String
    ''' <summary>
    ''' Shuffled word list with ContaParole + 1 rows. Column 0 holds the word with "__" marking the
    ''' gap, and column 1 holds the letters that fill it. Exactly one row stays empty.
    ''' </summary>
    Private ElencoParole(,) As String
    Private MioRandom As New Random
    ''' <summary>
    ''' Number of non-blank lines read from the current file.
    ''' </summary>
    Private ContaParole As Integer = 0
    ''' <summary>
    ''' Single letter and doubled letter for the current exercise. They become the texts of answer
    ''' buttons 0 and 1.
    ''' </summary>
    Private Carattere1 As String = ""
    Private Carattere2 As String = ""

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Call LibIvana.clsColoriForm.SfumaFormOrizzontale(LibIvana.clsColoriForm.QualiColori.Viola_Lavanda, Me, e.Graphics)
    End Sub

    ''' <summary>
    ''' Stops any sound and speech, then reopens the menu named by QualeMenu. Any other value of
    ''' QualeMenu just closes the form.
    ''' </summary>
    Private Sub mnuEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEsci.Click
        Call InterrompiSuono()
        Call FormVoce.InterrompiLettura()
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
        End Select
        Me.Close()
    End Sub

    Private Sub Me_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call ImpostaForm(Me)
        Call ImpostaImmaginiRinforzo()
        ' MioRandom is a System.Random, so the shuffle does not depend on this call.
        Randomize()
        Me.CtrlDueSintesiAvanti1.UsaSintesiVocale = My.Settings.UtilizzaSintesiVocale
        Me.CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Mouse
        'impostazione tipo di font'
        Try
            ' If building any of these fonts throws, the remaining ones are skipped and the
            ' designer fonts stay in place.
            Me.ButtonModello.Font = CreaFont(CInt(Me.ButtonModello.Font.Size))
            Me.CtrlDueSintesiAvanti1.FontPulsanti = Me.ButtonModello.Font
            Me.LabelParola.Font = CreaFont(CInt(Me.LabelParola.Font.Size))
            Me.TextBox1.Font = CreaFont(CInt(Me.TextBox1.Font.Size))
        Catch ex As Exception
        End Try

        'Impostazione del tipo di input '
        Select Case My.Settings.TipoInput
            ' Any TipoInput setting other than 0 to 3 keeps the Mouse input set earlier.
            Case 0
                Me.CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Mouse
            Case 1
                Me.CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Tastiera
            Case 2
                Me.CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.BiTasto
            Case 3
                Me.CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.MonoTasto
        End Select

        Me.CtrlDueSintesiAvanti1.IntervalloScansione = My.Settings.IntervalloScansione
        ' Called after the input type and scan interval have been assigned, so the control is set
        ' up with those values.
        Me.CtrlDueSintesiAvanti1.ImpostaControllo()
    End Sub

    ''' <summary>
    ''' Reads testi\doppie\&lt;NomeFileTmp&gt;.txt, shuffles its words into ElencoParole, empties
    ''' ListaParoleCompletate and shows the first word. A missing file throws out of this method.
    ''' </summary>
    Private Sub CompletaCaricamento(NomeFileTmp As String)
        Dim ParoleTmp(,) As Object
        Dim LetturaFile As System.IO.StreamReader
        Dim ApriFile As System.IO.FileStream
        Dim Buffer1 As String
        Dim Separa() As String
        Dim i As Integer
        Dim j As Integer
        ' GeneraEsercizio adds 1 before it uses this value, so the first word shown is row 0.
        ParolaCorrente = -1
        ReDim ParoleTmp(1000, 1)
        ContaParole = 0
        ' ParoleTmp above has room for 1001 data lines.
        ApriFile = New System.IO.FileStream(My.Application.Info.DirectoryPath & "\testi\doppie\" & NomeFileTmp & ".txt", IO.FileMode.Open, IO.FileAccess.Read)
        LetturaFile = New System.IO.StreamReader(ApriFile)
        LetturaFile.BaseStream.Seek(0, IO.SeekOrigin.Begin)
        Do While LetturaFile.Peek() > -1
            Buffer1 = LetturaFile.ReadLine
            ' Lines that are blank or hold only whitespace are skipped and not counted.
            If Buffer1.Trim > "" Then
                ' Each kept line must have at least three '#'-separated fields. Field 0 is
                ' ignored, field 1 is the word with "__" and field 2 is the fill.
                Separa = Buffer1.Split("#"c)
                ParoleTmp(ContaParole, 0) = Separa(1)
                ParoleTmp(ContaParole, 1) = Separa(2)
                ContaParole += 1
            End If
        Loop
        LetturaFile.Close()
        ' One more row than the words read. For example, 3 lines give rows 0 to 3 and Length 8, so
        ' Length / 2 is 4.
        ReDim ElencoParole(ContaParole, 1)
        ReDim ListaParoleCompletate(ContaParole, 1)
        ' The loop runs ContaParole + 1 times. The last pass copies the unfilled ParoleTmp row,
        ' whose Nothing becomes "" through CStr, so that empty row gets a random slot among the
        ' rows and GeneraEsercizio later skips it.
        For j = 0 To (ElencoParole.Length / 2) - 1
            i = MioRandom.Next(ElencoParole.Length / 2)
            ' Keeps drawing until it finds a free slot. A slot always exists because j words are
            ' placed out of ContaParole + 1 slots.
            Do While ElencoParole(i, 0) <> ""
                i = MioRandom.Next(ElencoParole.Length / 2)
            Loop
            ElencoParole(i, 0) = CStr(ParoleTmp(j, 0))
            ElencoParole(i, 1) = CStr(ParoleTmp(j, 1))
            ' Assigned on every pass with the same values. Buttons 0 and 1 show the single and
            ' doubled letter in lower case.
            Me.CtrlDueSintesiAvanti1.Testo1 = Carattere1.ToLower
            Me.CtrlDueSintesiAvanti1.Testo2 = Carattere2.ToLower
        Next j
        Call GeneraEsercizio()
    End Sub

    ''' <summary>
    ''' Each CaricaX loader sets MaxLength to 2, which fits the longest answer, sets the two
    ''' candidate answers and loads the matching file.
    ''' </summary>
    Private Sub CaricaZ()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "z"
        Carattere2 = "zz"
        CompletaCaricamento("z")
    End Sub
    Private Sub CaricaV()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "v"
        Carattere2 = "vv"
        CompletaCaricamento("v")
    End Sub
    Private Sub CaricaT()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "t"
        Carattere2 = "tt"
        CompletaCaricamento("t")
    End Sub
    Private Sub CaricaS()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "s"
        Carattere2 = "ss"
        CompletaCaricamento("s")
    End Sub
    Private Sub CaricaR()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "r"
        Carattere2 = "rr"
        CompletaCaricamento("r")
    End Sub
    Private Sub CaricaP()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "p"
        Carattere2 = "pp"
        CompletaCaricamento("p")
    End Sub
    Private Sub CaricaN()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "n"
        Carattere2 = "nn"
        CompletaCaricamento("n")
    End Sub
    Private Sub CaricaM()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "m"
        Carattere2 = "mm"
        CompletaCaricamento("m")
    End Sub
    Private Sub CaricaL()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "l"
        Carattere2 = "ll"
        CompletaCaricamento("l")
    End Sub
    Private Sub CaricaG()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "g"
        Carattere2 = "gg"
        CompletaCaricamento("g")
    End Sub
    Private Sub CaricaF()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "f"
        Carattere2 = "ff"
        CompletaCaricamento("f")
    End Sub
    Private Sub CaricaD()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "d"
        Carattere2 = "dd"
        CompletaCaricamento("d")
    End Sub
    Private Sub CaricaC()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "c"
        Carattere2 = "cc"
        CompletaCaricamento("c")
    End Sub
    Private Sub CaricaB()
        Me.TextBox1.MaxLength = 2
        Carattere1 = "b"
        Carattere2 = "bb"
        CompletaCaricamento("b")
    End Sub

    ''' <summary>
    ''' Maps the exercise letter to its loader. A value outside these letters loads nothing and
    ''' leaves the current list as it is.
    ''' </summary>
    Private Sub CaricaElenco()
        Select Case QualeEsercizio
            Case "b"
                CaricaB()
            Case "c"
                CaricaC()
            Case "d"
                CaricaD()
            Case "f"
                CaricaF()
            Case "g"
                CaricaG()
            Case "l"
                CaricaL()
            Case "m"
                CaricaM()
            Case "n"
                CaricaN()
            Case "p"
                CaricaP()
            Case "r"
                CaricaR()
            Case "s"
                CaricaS()
            Case "t"
                CaricaT()
            Case "v"
                CaricaV()
            Case "z"
                CaricaZ()
        End Select
    End Sub
    ''' <summary>
    ''' Moves to the next non-empty row and shows and speaks it. Past the last row it calls
    ''' CaricaElenco instead, which reshuffles, resets the results and starts again from row 0.
    ''' </summary>
    Private Sub GeneraEsercizio()
        Call Me.CtrlDueSintesiAvanti1.DisattivaAvanti()
        Me.TextBox1.Enabled = True
        Me.TextBox1.Text = ""
        ParolaCorrente += 1
        ' For example, with ContaParole = 3 the rows are 0 to 3, so reaching 4 triggers the
        ' reload.
        If ParolaCorrente > ContaParole Then
            Call CaricaElenco()
            Exit Sub
        End If
        ' Skips the single empty row that the shuffle leaves in the list.
        Do While ElencoParole(ParolaCorrente, 0) = ""
            ParolaCorrente += 1
            If ParolaCorrente > ContaParole Then
                Call CaricaElenco()
                Exit Sub
            End If
        Loop
        ' Clears the right/wrong face before the new word appears.
        Me.CtrlEsattiErratiOrizzontale1.NessunaFaccia()
        Me.LabelParola.Text = ElencoParole(ParolaCorrente, 0)
        If Me.TextBox1.Visible = True Then Me.TextBox1.Focus()
        Call Parla()

    End Sub

    ''' <summary>
    ''' Loading happens here and not in Load, so the first word is shown and spoken once the form is
    ''' on screen.
    ''' </summary>
    Private Sub Me_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
        Call CaricaElenco()
    End Sub

    Private Sub TimerScansione_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Enlarges LabelParola in steps of 2 points and stops once the size is above 90. For example,
    ''' 90 becomes 92, and 92 then stays at 92. Values of MinuscoloMaiuscoloCorsivo outside 0 to 2
    ''' leave the font unchanged.
    ''' </summary>
    Private Sub AumentaDimensioneFont()
        If Me.LabelParola.Font.Size > 90 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                Me.LabelParola.Font = New Font("Verdana", Me.LabelParola.Font.Size + 2)
            Case 1
                Me.LabelParola.Font = ModuloFontInclusi.CaricaMaiuscolo(Me.LabelParola.Font.Size + 2, FontStyle.Regular)
            Case 2
                Me.LabelParola.Font = ModuloFontInclusi.CaricaCorsivo(Me.LabelParola.Font.Size + 2, FontStyle.Regular)
        End Select
    End Sub
    ''' <summary>
    ''' Mirrors the method above: it shrinks in 2-point steps and stops below 10, so 10 becomes 8
    ''' and then stays at 8.
    ''' </summary>
    Private Sub RiduciDimensioneFont()
        If Me.LabelParola.Font.Size < 10 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                Me.LabelParola.Font = New Font("Verdana", Me.LabelParola.Font.Size - 2)
            Case 1
                Me.LabelParola.Font = ModuloFontInclusi.CaricaMaiuscolo(Me.LabelParola.Font.Size - 2, FontStyle.Regular)
            Case 2
                Me.LabelParola.Font = ModuloFontInclusi.CaricaCorsivo(Me.LabelParola.Font.Size - 2, FontStyle.Regular)
        End Select
    End Sub


    Private Sub mnuaumenta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuaumenta.Click
        Call AumentaDimensioneFont()
    End Sub

    Private Sub mnuriduci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuriduci.Click
        Call RiduciDimensioneFont()
    End Sub

    Private Sub SalvaPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaPDFToolStripMenuItem.Click
        Call StampaScheda(True)
    End Sub

    Private Sub ApriFoglioOpenOfficeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriFoglioOpenOfficeToolStripMenuItem.Click
        Call StampaScheda(False)
    End Sub

    ''' <summary>
    ''' Writes a report with the score and each word reached so far. It builds the report in a
    ''' hidden document that is saved as PDF and closed when SePdf is true, and otherwise in a
    ''' visible document that is then saved.
    ''' </summary>
    Private Sub StampaScheda(SePdf As Boolean)
        Dim i As Integer
        Dim Riga1 As String
        If LibIvana.clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        Try
            If SePdf = True Then
                Call LibIvana.clsOO_Testo.CreaDocumentoNascosto()
            Else
                Call LibIvana.clsOO_Testo.CreaNuovoDocumento()
            End If
            LibIvana.clsOO_Testo.InserisciData()
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If
            Riga1 = "Esatti: " & Me.CtrlEsattiErratiOrizzontale1.QuantiEsatti.ToString & "    " & "Errati: " & Me.CtrlEsattiErratiOrizzontale1.QuantiErrati.ToString
            Call LibIvana.clsOO_Testo.ScriviTesto(Riga1, 0)
            Call LibIvana.clsOO_Testo.ScriviTesto("", 0)
            ' Covers rows 0 to ParolaCorrente. A row never answered correctly has an empty column
            ' 0, so only its error marks, if any, are printed.
            For i = 0 To Me.ParolaCorrente
                ' Words with no errors are printed alone. Otherwise the X marks follow in
                ' brackets, for example "word   ( XX )" for two wrong tries.
                If (ListaParoleCompletate(i, 1) & "").Trim = "" Then
                    Call LibIvana.clsOO_Testo.ScriviTesto(ListaParoleCompletate(i, 0) & "", 0)
                Else
                    Call LibIvana.clsOO_Testo.ScriviTesto(ListaParoleCompletate(i, 0) & "   ( " & ListaParoleCompletate(i, 1) & " )", 0)
                End If
            Next i
        Catch ex As Exception
        End Try
        ' These calls sit outside the Try, so they run even after an exception above has been
        ' swallowed.
        If SePdf = True Then
            Call LibIvana.clsOO_Testo.SalvaPDF()
            Call LibIvana.clsOO_Testo.ChiudiDocumento()
        Else
            Call LibIvana.clsOO_Testo.SalvaDocumento()
        End If
    End Sub

    ''' <summary>
    ''' Speaks the completed word by putting the fill into the gap. For example, "X__Y" with fill
    ''' "zz" is read as "xzzy".
    ''' </summary>
    Private Sub Parla()
        Dim mioTesto As String = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        mioTesto = mioTesto.ToLower
        Call FormVoce.Parla(mioTesto)
    End Sub

    ''' <summary>
    ''' Resets the right and wrong counters and loads the si.gif and no.gif images from the
    ''' immaginirinforzo folder.
    ''' </summary>
    Private Sub ImpostaImmaginiRinforzo()
        Me.CtrlEsattiErratiOrizzontale1.ColoreEtichette = Color.Black
        Call Me.CtrlEsattiErratiOrizzontale1.Azzera()
        Me.CtrlEsattiErratiOrizzontale1.ImpostaImmagini(My.Application.Info.DirectoryPath & "\immaginirinforzo\si.gif", My.Application.Info.DirectoryPath & "\immaginirinforzo\no.gif")
    End Sub


    ''' <summary>
    ''' Shows the completed word, scores a right answer and enables the forward button. It also
    ''' locks TextBox1 so the same word cannot be answered again.
    ''' </summary>
    Public Sub RispostaEsatta()
        Dim mioTesto As String = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        mioTesto = mioTesto.ToLower
        Me.LabelParola.Text = mioTesto
        Me.CtrlEsattiErratiOrizzontale1.Esatto()
        Me.CtrlDueSintesiAvanti1.AttivaAvanti()
        Me.TextBox1.Enabled = False
        Call SuonoSi()
        ' Only a correct answer fills column 0, which is what StampaScheda prints as the word.
        Me.ListaParoleCompletate(ParolaCorrente, 0) = Me.LabelParola.Text
    End Sub


    ''' <summary>
    ''' Scores a wrong answer and leaves the word on screen so the pupil can try again.
    ''' </summary>
    Public Sub RispostaErrata()
        Me.CtrlEsattiErratiOrizzontale1.Errato()
        Call SuonoNo()
        ' One X is added for each wrong try, so the X count equals the number of errors on this
        ' word.
        Me.ListaParoleCompletate(ParolaCorrente, 1) &= "X"
    End Sub

    ''' <summary>
    ''' Prints a blank worksheet of the whole shuffled list in a visible OpenOffice document, with
    ''' no score. The empty row of the list gives an empty line.
    ''' </summary>
    Private Sub StampaSchedaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaSchedaToolStripMenuItem.Click
        Dim i As Integer
        Dim Riga1 As String
        If LibIvana.clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        Try
            Call LibIvana.clsOO_Testo.CreaNuovoDocumento()
            LibIvana.clsOO_Testo.InserisciData()
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If
            For i = 0 To Me.ElencoParole.Length / 2 - 1
                Riga1 = ElencoParole(i, 0) & ""
                ' Widens the gap to three underscores for the printed sheet.
                Riga1 = Riga1.Replace("__", "___")
                Call LibIvana.clsOO_Testo.ScriviTesto(Riga1, 0)
            Next i
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The menu caption doubles as the state, so it switches between answering with the buttons and
    ''' answering with the text box.
    ''' </summary>
    Private Sub UsaCasellaDiTestoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsaCasellaDiTestoToolStripMenuItem.Click
        If Me.UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo" Then
            Me.UsaCasellaDiTestoToolStripMenuItem.Text = "Usa pulsanti"
            Me.CtrlDueSintesiAvanti1.PulsantiVisibili = False
            Me.TextBox1.Visible = True
        Else
            Me.UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo"
            Me.CtrlDueSintesiAvanti1.PulsantiVisibili = True
            Me.TextBox1.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Checks the answer on Enter only. The comparison ignores case and does not trim, so typed
    ''' spaces make the answer wrong.
    ''' </summary>
    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If Me.TextBox1.Text.Trim = "" Then
            Exit Sub
        End If
        If Me.TextBox1.Text.ToLower = Me.ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If

    End Sub


    ''' <summary>
    ''' Buttons 0 and 1 give the single or the doubled answer, button 2 repeats the word aloud and
    ''' button 3 moves to the next word.
    ''' </summary>
    Private Sub CtrlDueSintesiAvanti1_ClickSulPulsante(PulsantePremuto As Integer) Handles CtrlDueSintesiAvanti1.ClickSulPulsante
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

    ''' <summary>
    ''' Compares the single-letter button text with the expected fill, ignoring case.
    ''' </summary>
    Private Sub Premuto0()
        If Me.CtrlDueSintesiAvanti1.Testo1.ToLower = Me.ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub
    ''' <summary>
    ''' Same check as Premuto0, using the doubled-letter text of button 1.
    ''' </summary>
    Private Sub Premuto1()
        If Me.CtrlDueSintesiAvanti1.Testo2.ToLower = Me.ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub
    Private Sub Premuto2()
        Call Parla()
    End Sub
    Private Sub Premuto3()
        Call GeneraEsercizio()
    End Sub

    Private Sub CtrlDueSintesiAvanti1_PulsanteConfermato(PulsanteControlloSelezionato As Integer) Handles CtrlDueSintesiAvanti1.PulsanteConfermato
        ' Setting 0 maps to Mouse. In that mode confirmations do nothing here, and answers
        ' arrive only through ClickSulPulsante.
        If My.Settings.TipoInput = 0 Then
            Exit Sub
        End If
        Select Case PulsanteControlloSelezionato
            Case 0
                Call Premuto0()
            Case 1
                Call Premuto1()
            Case 2
                Call Premuto2()
            Case 3
                Call Premuto3()
        End Select

    End Sub
End Class
