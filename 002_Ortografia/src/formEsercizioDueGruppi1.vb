' Runs a spelling drill: a word with a gap is shown and spoken, and the child fills the gap with
' one of two letter groups, either by typing or with the buttons of CtrlDueSintesiAvanti1. Showing
' the form calls CaricaElenco, which picks a loader from QualeEsercizio. The loader sets the two
' groups and the answer length, then CompletaCaricamento reads the word file, shuffles it into
' ElencoParole and calls GeneraEsercizio for the first word. Each answer is checked against column
' 1 of the current row and recorded in ListaParoleCompletate, which the print and PDF menus write
' out through clsOO_Testo. Passing the last row reloads and reshuffles the same list, which starts
' a new round.
Option Strict Off
Option Explicit On
Imports Microsoft.Speech.Synthesis
Imports System.IO
Imports LibIvana
Friend Class formEsercizioDueGruppi1

    ''' <summary>
    ''' Row of ElencoParole now on screen. It is set to -1 before the first GeneraEsercizio, so the
    ''' increment there lands on row 0.
    ''' </summary>
    Dim ParolaCorrente As Integer = 0
    ''' <summary>
    ''' Per-row results. The starting size is replaced by the ReDim in CompletaCaricamento, so after
    ''' loading it has as many rows as ElencoParole.
    ''' </summary>
    Dim ListaParoleCompletate(200, 1) As String
    ''' <summary>
    ''' Column 0 holds the word with "__" where the group goes, and column 1 holds the missing
    ''' group. Rows are filled in shuffled order.
    ''' </summary>
    Dim ElencoParole(,) As String
    Dim MioRandom As New System.Random()
    ''' <summary>
    ''' Letter groups offered on the two answer buttons. Each Carica loader sets them before calling
    ''' CompletaCaricamento.
    ''' </summary>
    Dim Carattere1 As String = ""
    Dim Carattere2 As String = ""

    ''' <summary>
    ''' Repaints the background as a horizontal gradient on every paint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        clsColoriForm.SfumaFormOrizzontale(clsColoriForm.QualiColori.Mogano, Me, e.Graphics)
    End Sub

    ''' <summary>
    ''' Stops sound and speech before leaving, then reopens the menu named by QualeMenu. An
    ''' unmatched value just closes the form.
    ''' </summary>
    Private Sub mnuEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEsci.Click
        InterrompiSuono()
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
        End Select
        Me.Close()

    End Sub

    Private Sub Me_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ImpostaForm(Me)
        ImpostaImmaginiRinforzo()
        ' Randomize seeds the VB Rnd function; the shuffle itself draws from MioRandom.
        Randomize()

        CtrlDueSintesiAvanti1.UsaSintesiVocale = My.Settings.UtilizzaSintesiVocale
        CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Tastiera

        ' If a font cannot be created, the exception is ignored and the designer fonts stay.
        Try
            ButtonModello.Font = CreaFont(ButtonModello.Font.Size)
            CtrlDueSintesiAvanti1.FontPulsanti = ButtonModello.Font
            LabelParola.Font = CreaFont(LabelParola.Font.Size)
            TextBox1.Font = CreaFont(TextBox1.Font.Size)
        Catch ex As Exception

        End Try
        ' Settings 0 and 1 both give keyboard input, while 2 and 3 select the two-switch and
        ' one-switch modes. Any other value keeps the keyboard set above.
        Select Case My.Settings.TipoInput
            Case 0
                CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Tastiera
            Case 1
                CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Tastiera
            Case 2
                CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.BiTasto
            Case 3
                CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.MonoTasto
        End Select

        CtrlDueSintesiAvanti1.IntervalloScansione = My.Settings.IntervalloScansione

        ' Called after all the properties above, so the control starts with the chosen input type,
        ' speech and scan interval.
        CtrlDueSintesiAvanti1.ImpostaControllo()

    End Sub

    ''' <summary>
    ''' Splits each non-blank line on "#" and keeps fields 1 and 2 (word with gap, missing group) in
    ''' Origine, which holds at most 1001 lines. Every such line must therefore carry at least three
    ''' fields.
    ''' </summary>
    Private Sub CompletaCaricamento(ByVal NomeFileTmp As String)
        ParolaCorrente = -1
        Dim Origine(1000, 1) As Object
        Dim NumeroParoleTmp As Integer = 0
        Dim FileInputTmp As New FileStream(My.Application.Info.DirectoryPath & "\testi\due gruppi\" & NomeFileTmp & ".txt", FileMode.Open, FileAccess.Read)
        Dim objReaderTmp As New StreamReader(FileInputTmp)
        objReaderTmp.BaseStream.Seek(0, SeekOrigin.Begin)

        Dim Parole() As String
        Dim StringaTmp As String

        While objReaderTmp.Peek() > -1
            StringaTmp = objReaderTmp.ReadLine()
            If StringaTmp.Trim > "" Then
                Parole = StringaTmp.Split("#")
                Origine(NumeroParoleTmp, 0) = Parole(1)
                Origine(NumeroParoleTmp, 1) = Parole(2)
                NumeroParoleTmp += 1
            End If
        End While

        '   Chiusura del file
        objReaderTmp.Close()

        ' An upper bound of NumeroParoleTmp gives one row more than the words read. For example,
        ' 30 lines give rows 0 to 30, Length 62, and Length / 2 = 31. Resizing
        ' ListaParoleCompletate here also clears the previous round's results.
        ReDim ElencoParole(NumeroParoleTmp, 1)
        ReDim ListaParoleCompletate(NumeroParoleTmp, 1)

        Dim TmpRnd As Integer
        ' Puts each Origine row into a random free slot, drawing again while the slot is taken.
        ' The last pass copies an unfilled Origine row, which is Nothing and compares equal to "".
        ' That leaves one empty row at a random position, which GeneraEsercizio skips.
        For contatoreParole As Integer = 0 To (ElencoParole.Length / 2) - 1
            TmpRnd = MioRandom.Next(ElencoParole.Length / 2)
            While ElencoParole(TmpRnd, 0) <> ""
                TmpRnd = MioRandom.Next(ElencoParole.Length / 2)
            End While
            ElencoParole(TmpRnd, 0) = Origine(contatoreParole, 0)
            ElencoParole(TmpRnd, 1) = Origine(contatoreParole, 1)

            ' Button captions show the two groups in lowercase.
            CtrlDueSintesiAvanti1.Testo1 = Carattere1.ToLower
            CtrlDueSintesiAvanti1.Testo2 = Carattere2.ToLower

        Next
        GeneraEsercizio()

    End Sub

    ''' <summary>
    ''' Each Carica loader sets the answer length for TextBox1 and the two button groups, then loads
    ''' the named file under testi\due gruppi.
    ''' </summary>
    Private Sub CaricaMB_MP()
        TextBox1.MaxLength = 2

        Carattere1 = "MB"
        Carattere2 = "MP"

        CompletaCaricamento("Mpmb")
    End Sub

    Private Sub CaricaChi_Ci()
        TextBox1.MaxLength = 3

        Carattere1 = "chi"
        Carattere2 = "ci"
        CompletaCaricamento("CHICI")
    End Sub

    Private Sub CaricaChe_Ce()
        TextBox1.MaxLength = 3

        Carattere1 = "che"
        Carattere2 = "ce"
        CompletaCaricamento("CHECE")
    End Sub

    Private Sub CaricaCa_Cia()
        TextBox1.MaxLength = 3

        Carattere1 = "ca"
        Carattere2 = "cia"
        CompletaCaricamento("CACIA")
    End Sub

    Private Sub CaricaCo_Cio()
        TextBox1.MaxLength = 3

        Carattere1 = "co"
        Carattere2 = "cio"
        CompletaCaricamento("COCIO")
    End Sub

    Private Sub CaricaCu_Ciu()
        TextBox1.MaxLength = 3

        Carattere1 = "cu"
        Carattere2 = "ciu"
        CompletaCaricamento("CUCIU")
    End Sub

    Private Sub CaricaGhi_Gi()
        TextBox1.MaxLength = 3

        Carattere1 = "ghi"
        Carattere2 = "gi"
        CompletaCaricamento("Ghigi")
    End Sub

    Private Sub CaricaGhe_Ge()
        TextBox1.MaxLength = 3

        Carattere1 = "ghe"
        Carattere2 = "ge"
        CompletaCaricamento("Ghege")
    End Sub

    Private Sub CaricaGa_Gia()
        TextBox1.MaxLength = 3

        Carattere1 = "ga"
        Carattere2 = "gia"
        CompletaCaricamento("Gagia")
    End Sub

    Private Sub CaricaGo_Gio()
        TextBox1.MaxLength = 3

        Carattere1 = "go"
        Carattere2 = "gio"
        CompletaCaricamento("Gogio")
    End Sub

    Private Sub CaricaGu_Giu()
        TextBox1.MaxLength = 3

        Carattere1 = "gu"
        Carattere2 = "giu"
        CompletaCaricamento("Gugiu")
    End Sub

    Private Sub CaricaCe_Cie()
        TextBox1.MaxLength = 3

        Carattere1 = "ce"
        Carattere2 = "cie"
        CompletaCaricamento("CECIE")
    End Sub

    Private Sub CaricaGe_Gie()
        TextBox1.MaxLength = 3

        Carattere1 = "ge"
        Carattere2 = "gie"
        CompletaCaricamento("Gegie")
    End Sub

    Private Sub CaricaChi_Ghi()
        TextBox1.MaxLength = 3

        Carattere1 = "chi"
        Carattere2 = "ghi"
        CompletaCaricamento("CHIGHI")
    End Sub

    Private Sub CaricaChe_Ghe()
        TextBox1.MaxLength = 3

        Carattere1 = "che"
        Carattere2 = "ghe"
        CompletaCaricamento("CHEGHE")
    End Sub

    ''' <summary>
    ''' QualeEsercizio must match one of these labels exactly, with two spaces between the groups;
    ''' otherwise no loader runs.
    ''' </summary>
    Private Sub CaricaElenco()
        Select Case QualeEsercizio
            Case "mb  mp"
                CaricaMB_MP()
            Case "chi  ci"
                CaricaChi_Ci()
            Case "che  ce"
                CaricaChe_Ce()
            Case "ca  cia"
                CaricaCa_Cia()
            Case "co  cio"
                CaricaCo_Cio()
            Case "cu  ciu"
                CaricaCu_Ciu()
            Case "ghi  gi"
                CaricaGhi_Gi()
            Case "ghe  ge"
                CaricaGhe_Ge()
            Case "ga  gia"
                CaricaGa_Gia()
            Case "go  gio"
                CaricaGo_Gio()
            Case "gu  giu"
                CaricaGu_Giu()


            Case "ce  cie"
                CaricaCe_Cie()
            Case "ge  gie"
                CaricaGe_Gie()

            Case "chi  ghi"
                CaricaChi_Ghi()
            Case "che  ghe"
                CaricaChe_Ghe()

        End Select

    End Sub

    ''' <summary>
    ''' Moves to the next non-empty row, clears the answer box and disables the forward step until a
    ''' right answer. Past the last row it calls CaricaElenco, which reshuffles and comes back here
    ''' with ParolaCorrente at -1.
    ''' </summary>
    Private Sub GeneraEsercizio()
        CtrlDueSintesiAvanti1.DisattivaAvanti()
        TextBox1.Enabled = True
        TextBox1.Text = ""
        ParolaCorrente = ParolaCorrente + 1
        If ParolaCorrente > ((ElencoParole.Length / 2) - 1) Then
            CaricaElenco()
            Exit Sub
        End If
        ' Skips the empty row left by the shuffle, and also restarts if that row was the last one.
        While ElencoParole(ParolaCorrente, 0) = ""
            ParolaCorrente = ParolaCorrente + 1
            If ParolaCorrente > ((ElencoParole.Length / 2) - 1) Then
                CaricaElenco()
                Exit Sub
            End If
        End While
        ' Clears the right/wrong face before the new word.
        CtrlEsattiErratiOrizzontale1.NessunaFaccia()

        ' The label shows the gap, while Parla speaks the word with the gap filled.
        LabelParola.Text = ElencoParole(ParolaCorrente, 0)
        If TextBox1.Visible Then TextBox1.Focus()
        Parla()
    End Sub

    ''' <summary>
    ''' The first list is loaded only once the form is shown, after Me_Load has configured the input
    ''' control.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        CaricaElenco()
    End Sub

    ''' <summary>
    ''' Grows the word label by 2 points in the family chosen by MinuscoloMaiuscoloCorsivo. The
    ''' check comes before the step, so 90 becomes 92 and growth then stops. Values outside 0 to 2
    ''' leave the font unchanged.
    ''' </summary>
    Private Sub AumentaDimensioneFont()
        If LabelParola.Font.Size > 90 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New System.Drawing.Font("Verdana", LabelParola.Font.Size + 2)
            Case 1
                LabelParola.Font = ModuloFontInclusi.CaricaMaiuscolo((LabelParola.Font.Size + 2), Drawing.FontStyle.Regular)
            Case 2
                LabelParola.Font = ModuloFontInclusi.CaricaCorsivo((LabelParola.Font.Size + 2), Drawing.FontStyle.Regular)
        End Select
    End Sub

    ''' <summary>
    ''' Shrinks the label by 2 points with the same family rules, so 10 can become 8 and below 10 it
    ''' stops.
    ''' </summary>
    Private Sub RiduciDimensioneFont()
        If LabelParola.Font.Size < 10 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New System.Drawing.Font("Verdana", LabelParola.Font.Size - 2)
            Case 1
                LabelParola.Font = ModuloFontInclusi.CaricaMaiuscolo((LabelParola.Font.Size - 2), Drawing.FontStyle.Regular)
            Case 2
                LabelParola.Font = ModuloFontInclusi.CaricaCorsivo((LabelParola.Font.Size - 2), Drawing.FontStyle.Regular)
        End Select
    End Sub

    Private Sub mnuaumenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuaumenta.Click
        AumentaDimensioneFont()
    End Sub

    Private Sub mnuriduci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuriduci.Click
        RiduciDimensioneFont()
    End Sub
    ''' <summary>
    ''' The PDF export and the open-sheet menu differ only by the flag passed to StampaScheda.
    ''' </summary>
    Private Sub SalvaPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaPDFToolStripMenuItem.Click
        StampaScheda(True)
    End Sub

    Private Sub ApriFoglioOpenOfficeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriFoglioOpenOfficeToolStripMenuItem.Click
        StampaScheda(False)
    End Sub

    ''' <summary>
    ''' Writes a results sheet with the date, title and score, then rows 0 to ParolaCorrente as the
    ''' completed word plus its miss marks; a word missed twice prints as "word   ( XX )". Rows not
    ''' answered right give blank or mark-only lines. With SePdf the document is hidden, exported to
    ''' PDF and closed; otherwise it stays open and is saved.
    ''' </summary>
    Private Sub StampaScheda(ByVal SePdf As Boolean)
        If clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        Dim FraseConErrore As String
        ' Errors while writing are ignored, and the save below still runs.
        Try
            If SePdf Then
                clsOO_Testo.CreaDocumentoNascosto()
            Else
                clsOO_Testo.CreaNuovoDocumento()
            End If

            clsOO_Testo.InserisciData()
            ' Title case follows the uppercase font setting (value 1).
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If
            FraseConErrore = "Esatti: " & CtrlEsattiErratiOrizzontale1.QuantiEsatti.ToString & "    Errati: " & CtrlEsattiErratiOrizzontale1.QuantiErrati.ToString
            clsOO_Testo.ScriviTesto(FraseConErrore, 0)
            clsOO_Testo.ScriviTesto("", 0)

            For contaParole As Integer = 0 To ParolaCorrente
                If ((ListaParoleCompletate(contaParole, 1) & "").Trim = "") Then
                    clsOO_Testo.ScriviTesto(ListaParoleCompletate(contaParole, 0) & "", 0)
                Else
                    clsOO_Testo.ScriviTesto(ListaParoleCompletate(contaParole, 0) & "   ( " & ListaParoleCompletate(contaParole, 1) & " )", 0)
                End If

            Next
        Catch ex As Exception

        End Try
        If SePdf Then
            clsOO_Testo.SalvaPDF()
            clsOO_Testo.ChiudiDocumento()
        Else
            clsOO_Testo.SalvaDocumento()
        End If
    End Sub

    ''' <summary>
    ''' Fills the gap with column 1 and speaks the lowercased result, so the row ("__ave", "chi") is
    ''' read as "chiave".
    ''' </summary>
    Private Sub Parla()
        Dim StringaDaDire As String
        StringaDaDire = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        StringaDaDire = StringaDaDire.ToLower
        FormVoce.Parla(StringaDaDire)

    End Sub

    ''' <summary>
    ''' Sets black labels, resets the counters and loads the right/wrong images from
    ''' immaginirinforzo next to the executable.
    ''' </summary>
    Private Sub ImpostaImmaginiRinforzo()
        CtrlEsattiErratiOrizzontale1.ColoreEtichette = Color.Black
        CtrlEsattiErratiOrizzontale1.Azzera()


        CtrlEsattiErratiOrizzontale1.ImpostaImmagini( _
            My.Application.Info.DirectoryPath & "\immaginirinforzo\si.gif", My.Application.Info.DirectoryPath & "\immaginirinforzo\no.gif")
    End Sub

    ''' <summary>
    ''' Called by the text box and both answer buttons. It shows the completed word, counts a right
    ''' answer, enables the forward step and disables typing for this word.
    ''' </summary>
    Public Sub RispostaEsatta()
        Dim StringaDaDire As String
        StringaDaDire = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        StringaDaDire = StringaDaDire.ToLower
        LabelParola.Text = StringaDaDire

        CtrlEsattiErratiOrizzontale1.Esatto()
        CtrlDueSintesiAvanti1.AttivaAvanti()
        TextBox1.Enabled = False
        SuonoSi()
        ' ListaParoleCompletate has a row per row of ElencoParole, indexed by ParolaCorrente.
        ' Column 0 is the completed word and column 1 holds the miss marks.
        ListaParoleCompletate(ParolaCorrente, 0) = LabelParola.Text

    End Sub
    ''' <summary>
    ''' Each wrong try adds one X to the row's marks while the word stays on screen, so the sheet
    ''' shows how many tries failed.
    ''' </summary>
    Public Sub RispostaErrata()
        CtrlEsattiErratiOrizzontale1.Errato()
        SuonoNo()
        ListaParoleCompletate(ParolaCorrente, 1) += "X"
    End Sub

    ''' <summary>
    ''' Prints a blank worksheet of the whole shuffled list, widening each gap from two to three
    ''' underscores. The document is created visible and not saved here, and the empty shuffle row
    ''' prints as an empty line.
    ''' </summary>
    Private Sub StampaSchedaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaSchedaToolStripMenuItem.Click
        If clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        Dim FraseConErrore As String

        Try
            clsOO_Testo.CreaNuovoDocumento()
            clsOO_Testo.InserisciData()

            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If


            For Elemento As Integer = 0 To ElencoParole.Length / 2 - 1
                FraseConErrore = ElencoParole(Elemento, 0) & ""
                FraseConErrore = FraseConErrore.Replace("__", "___")
                clsOO_Testo.ScriviTesto(FraseConErrore, 0)
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The menu caption doubles as the mode state: it names the mode not in use and swaps between
    ''' typing and the control's buttons.
    ''' </summary>
    Private Sub UsaCasellaDiTestoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsaCasellaDiTestoToolStripMenuItem.Click
        If UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo" Then
            UsaCasellaDiTestoToolStripMenuItem.Text = "Usa pulsanti"
            CtrlDueSintesiAvanti1.PulsantiVisibili = False
            TextBox1.Visible = True
        Else
            UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo"
            CtrlDueSintesiAvanti1.PulsantiVisibili = True
            TextBox1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only Enter with non-blank text is judged, and the case-insensitive comparison is against
    ''' column 1 of the current row.
    ''' </summary>
    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TextBox1.Text.Trim = "" Then Exit Sub
        If TextBox1.Text.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    ''' <summary>
    ''' Button indices: 0 and 1 answer with Testo1 or Testo2, 2 repeats the word aloud, and 3 goes
    ''' to the next word.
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

    ''' <summary>
    ''' Right when the first button's group equals the missing group, ignoring case.
    ''' </summary>
    Private Sub Premuto0()
        If CtrlDueSintesiAvanti1.Testo1.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    Private Sub Premuto1()
        If CtrlDueSintesiAvanti1.Testo2.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    Private Sub Premuto2()
        Parla()
    End Sub

    Private Sub Premuto3()
        GeneraEsercizio()
    End Sub

    ''' <summary>
    ''' Confirmations are ignored when TipoInput is 0; for any other setting they dispatch exactly
    ''' like a click.
    ''' </summary>
    Private Sub CtrlDueSintesiAvanti1_PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer) Handles CtrlDueSintesiAvanti1.PulsanteConfermato
        If My.Settings.TipoInput = 0 Then
            Exit Sub
        End If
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
