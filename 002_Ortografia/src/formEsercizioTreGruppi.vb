' Runs a fill-in-the-blank spelling drill in which each sentence has a "__" gap to be filled with
' "lo", "la" or "l'". CompletaCaricamento reads the sentence list from a text file and shuffles it
' into ElencoParole. GeneraEsercizio then steps ParolaCorrente through the shuffled rows, showing
' and speaking each one. Answers come from the three choice buttons or the text box, and
' RispostaEsatta and RispostaErrata record the results in ListaParoleCompletate, which the
' OpenOffice export later writes out. When the last row is passed, the list is reloaded and
' reshuffled, so the drill keeps going until the form is closed.
Option Explicit On
Imports System.IO
Friend Class formEsercizioTreGruppi
    ''' <summary>
    ''' Index of the row shown from ElencoParole; it starts at -1 on each load so the first
    ''' GeneraEsercizio call moves it to 0.
    ''' </summary>
    Private ParolaCorrente As Integer = 0
    ''' <summary>
    ''' One row per list row, emptied on each load, indexed by ParolaCorrente. Column 0 holds the
    ''' completed sentence and column 1 one "X" per wrong attempt.
    ''' </summary>
    Private ListaParoleCompletate(200, 1) As String
    ''' <summary>
    ''' Shuffled list with column 0 as the sentence containing "__" and column 1 as the expected
    ''' answer; it has one more row than the sentences read, and that extra row stays empty.
    ''' </summary>
    Private ElencoParole As String(,)
    Private MioRandom As New Random
    ''' <summary>
    ''' The three choice texts for the current exercise, lowercased into the button control during
    ''' loading and compared against column 1 of ElencoParole.
    ''' </summary>
    Private Carattere1 As String = ""
    Private Carattere2 As String = ""
    Private Carattere3 As String = ""

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        'pennello sfumato
        LibIvana.clsColoriForm.SfumaFormOrizzontale(LibIvana.clsColoriForm.QualiColori.ColoriChiari, Me, e.Graphics)
    End Sub

    ''' <summary>
    ''' Reopens the menu form that matches QualeMenu before closing this form; an unmatched value
    ''' just closes the form.
    ''' </summary>
    Private Sub mnuEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEsci.Click
        InterrompiSuono()
        Select Case QualeMenu
            Case ("SuoniSimili")
                FormMenuSuoniSimili.Show()
            Case ("Suoni Chi Ghi")
                FormMenuChiGhi.Show()
            Case ("Gruppi")
                FormMenuGruppi.Show()
            Case ("Doppie")
                FormMenuDoppie.Show()
            Case ("CQ")
                FormMenuCQ.Show()
            Case ("Apostrofo")
                FormMenuApostrofo.Show()
        End Select
        Me.Close()
    End Sub
  
    ''' <summary>
    ''' The font assignments are wrapped so that a CreaFont failure keeps the designer fonts.
    ''' TipoInput defaults to Mouse, and a setting outside 0 to 3 leaves it that way.
    ''' ImpostaControllo runs last so it picks up the input mode and scan interval set above.
    ''' </summary>
    Private Sub Me_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ImpostaForm(Me)
        ImpostaImmaginiRinforzo()
        'inizializza generatore numeri casuali
        Randomize()
        CtrltreSintesiAvanti1.UsaSintesiVocale = My.Settings.UtilizzaSintesiVocale
        CtrltreSintesiAvanti1.TipoInput = libTastiere.CtrltreSintesiAvanti.TipologiaInput.Mouse
        Try
            ButtonModello.Font = CreaFont(CInt(ButtonModello.Font.Size))
            CtrltreSintesiAvanti1.FontPulsanti = ButtonModello.Font
            LabelParola.Font = CreaFont(CInt(LabelParola.Font.Size))
            TextBox1.Font = CreaFont(CInt(TextBox1.Font.Size))
        Catch ex As Exception
        End Try
        'seleziona tastiera
        Select Case My.Settings.TipoInput
            Case 0
                CtrltreSintesiAvanti1.TipoInput = libTastiere.CtrltreSintesiAvanti.TipologiaInput.Mouse

            Case 1
                CtrltreSintesiAvanti1.TipoInput = libTastiere.CtrltreSintesiAvanti.TipologiaInput.Tastiera
            Case 2
                CtrltreSintesiAvanti1.TipoInput = libTastiere.CtrltreSintesiAvanti.TipologiaInput.BiTasto
            Case 3
                CtrltreSintesiAvanti1.TipoInput = libTastiere.CtrltreSintesiAvanti.TipologiaInput.MonoTasto
        End Select
        'imposta scansione
        CtrltreSintesiAvanti1.IntervalloScansione = My.Settings.IntervalloScansione
        CtrltreSintesiAvanti1.ImpostaControllo()
    End Sub


    ''' <summary>
    ''' Each non-blank line is split on "#", with field 1 used as the sentence and field 2 as the
    ''' answer; field 0 is ignored. For example "x#__ casa è grande#la" yields the sentence "__ casa
    ''' è grande" and the answer "la". A line with fewer than three fields makes the Caratteri index
    ''' fail.
    ''' </summary>
    Private Sub CompletaCaricamento(ByVal NomeFileTmp As String)
        ParolaCorrente = -1
        Dim ParoleTmp(1000, 1)
        Dim ContaParole As Integer = 0
        ' The file is opened from the "testi\due gruppi" folder beside the executable, so it must
        ' exist there under the given name plus ".txt".
        Dim MioFileStream As New FileStream(My.Application.Info.DirectoryPath + "\testi\due gruppi\" + NomeFileTmp + ".txt", FileMode.Open, FileAccess.Read)
        Dim Leggi As New StreamReader(MioFileStream)
        Leggi.BaseStream.Seek(0, SeekOrigin.Begin)
        Dim StringaLetta As String
        Do While Leggi.Peek() > -1
            StringaLetta = Leggi.ReadLine()
            If StringaLetta.Trim > "" Then
                Dim Caratteri() As String = StringaLetta.Split("#"c)
                ParoleTmp(ContaParole, 0) = Caratteri(1)
                ParoleTmp(ContaParole, 1) = Caratteri(2)
                ContaParole += 1
            End If
        Loop
        Leggi.Close()
        'copia il numero di word nell'array
        ReDim ElencoParole(ContaParole, 1)
        ' Reallocated to the same size as ElencoParole so ListaParoleCompletate can use the same
        ' indices, and any results from the previous round are discarded.
        ReDim ListaParoleCompletate(ContaParole, 1)
        'ora genera l'array finale in ordine casuale
        Dim PosizioneArray As Integer
        ' ElencoParole has ContaParole + 1 rows, so Length / 2 is the row count. With 5 sentences
        ' read it has 6 rows and this loop runs 0 to 5. The last pass copies an unused ParoleTmp
        ' row, so one row stays empty and GeneraEsercizio skips it.
        For I As Integer = 0 To ElencoParole.Length / 2 - 1
            'trova una posizione libera
            PosizioneArray = MioRandom.Next(ElencoParole.Length / 2)
            ' A slot counts as free while its sentence is empty, so the random probing retries
            ' until it hits one of the unfilled rows.
            Do While ElencoParole(PosizioneArray, 0) <> ""
                PosizioneArray = MioRandom.Next(ElencoParole.Length / 2)
            Loop
            ElencoParole(PosizioneArray, 0) = CStr(ParoleTmp(I, 0))
            ElencoParole(PosizioneArray, 1) = CStr(ParoleTmp(I, 1))
            CtrltreSintesiAvanti1.Testo1 = Carattere1.ToLower()
            CtrltreSintesiAvanti1.Testo2 = Carattere2.ToLower()
            CtrltreSintesiAvanti1.Testo3 = Carattere3.ToLower()
        Next
        'chiama routine per impostare immagine
        GeneraEsercizio()
    End Sub

    ''' <summary>
    ''' The text box is limited to two characters because each of the three answers is at most two
    ''' characters long.
    ''' </summary>
    Private Sub CaricaLoLaL()
        TextBox1.MaxLength = 2
        Carattere1 = "lo"
        Carattere2 = "la"
        Carattere3 = "l'"
        CompletaCaricamento("Lolal")
    End Sub
   
    ''' <summary>
    ''' QualeEsercizio must match exactly, including the double spaces; any other value loads
    ''' nothing.
    ''' </summary>
    Private Sub CaricaElenco()
        Select Case QualeEsercizio
            Case ("lo  la  l'")
                CaricaLoLaL()
          
        End Select
    End Sub
    ''' <summary>
    ''' Disables the forward button until a correct answer enables it again, then moves to the next
    ''' non-empty row.
    ''' </summary>
    Private Sub GeneraEsercizio()
        CtrltreSintesiAvanti1.DisattivaAvanti()
        TextBox1.Enabled = True
        TextBox1.Text = ""
        ParolaCorrente = ParolaCorrente + 1
        Do While ParolaCorrente <= ElencoParole.Length / 2 _
            - 1 AndAlso ElencoParole(ParolaCorrente, 0) = ""
            ParolaCorrente = ParolaCorrente + 1
        Loop
        ' Past the last row, the list is reloaded and reshuffled; CompletaCaricamento resets
        ' ParolaCorrente and calls back here.
        If ParolaCorrente > ElencoParole.Length / 2 - 1 Then
            CaricaElenco()
            Exit Sub
        End If
            CtrlEsattiErratiOrizzontale1.NessunaFaccia()
            LabelParola.Text = ElencoParole(ParolaCorrente, 0)
            If TextBox1.Visible = True Then
                TextBox1.Focus()
            End If
            Parla()
    End Sub

    ''' <summary>
    ''' The first load happens only once the form is shown, so the controls set up in Me_Load are
    ''' ready.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        CaricaElenco()
    End Sub

    ''' <summary>
    ''' The size grows in steps of 2 until it exceeds 90; from 89 it goes to 91, and further clicks
    ''' then do nothing. Setting 0 uses Verdana, while 1 and 2 use the uppercase and cursive
    ''' helpers.
    ''' </summary>
    Private Sub AumentaDimensioneFont()
        Dim NewDim As Single
        If LabelParola.Font.Size > 90 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                NewDim = LabelParola.Font.Size + 2
                LabelParola.Font = New Font("Verdana", NewDim)
            Case 1
                LabelParola.Font = CaricaMaiuscolo(LabelParola.Font.Size + 2, FontStyle.Regular)
            Case 2
                LabelParola.Font = CaricaCorsivo(LabelParola.Font.Size + 2, FontStyle.Regular)
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors the growth rule: from 11 the size drops to 9, and after that the size is below 10
    ''' and no further reduction happens.
    ''' </summary>
    Private Sub RiduciDimensioneFont()
        Dim NewDim As Single
        If LabelParola.Font.Size < 10 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                NewDim = LabelParola.Font.Size - 2
                LabelParola.Font = New Font("Verdana", NewDim)
            Case 1
                LabelParola.Font = CaricaMaiuscolo(LabelParola.Font.Size - 2, FontStyle.Regular)
            Case 2
                LabelParola.Font = CaricaCorsivo(LabelParola.Font.Size - 2, FontStyle.Regular)
        End Select
    End Sub

    Private Sub mnuaumenta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuaumenta.Click
        AumentaDimensioneFont()
    End Sub

    Private Sub mnuriduci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuriduci.Click
        RiduciDimensioneFont()
    End Sub
  
    Private Sub SalvaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaPDFToolStripMenuItem.Click
        StampaScheda(True)
    End Sub

    Private Sub ApriFoglioOpenOfficeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriFoglioOpenOfficeToolStripMenuItem.Click
        StampaScheda(False)
    End Sub

    ''' <summary>
    ''' Writes the date, title, score line, a blank line and then rows 0 through ParolaCorrente. A
    ''' row with wrong attempts gets its "X" marks in parentheses, so "la casa   ( XX )" means two
    ''' mistakes. True means a hidden document saved as PDF and closed; False means a visible
    ''' document that is saved.
    ''' </summary>
    Private Sub StampaScheda(SePdf As Boolean)
        If LibIvana.clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        Try

            If SePdf = True Then
                LibIvana.clsOO_Testo.CreaDocumentoNascosto()
            Else
                LibIvana.clsOO_Testo.CreaNuovoDocumento()
            End If
            LibIvana.clsOO_Testo.InserisciData()

            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If
            Dim Dida As String = "Esatti: " & CtrlEsattiErratiOrizzontale1.QuantiEsatti.ToString & "    Errati: " & CtrlEsattiErratiOrizzontale1.QuantiErrati.ToString
            LibIvana.clsOO_Testo.ScriviTesto(Dida, 0)
            LibIvana.clsOO_Testo.ScriviTesto("", 0)
            For I = 0 To ParolaCorrente
                If (ListaParoleCompletate(I, 1) & "").Trim = "" Then
                    LibIvana.clsOO_Testo.ScriviTesto(ListaParoleCompletate(I, 0) & "", 0)
                Else
                    LibIvana.clsOO_Testo.ScriviTesto(ListaParoleCompletate(I, 0) & "   ( " & ListaParoleCompletate(I, 1) & " )", 0)
                End If
            Next
        Catch ex As Exception

        End Try
        If SePdf = True Then
            LibIvana.clsOO_Testo.SalvaPDF()
            LibIvana.clsOO_Testo.ChiudiDocumento()
        Else
            LibIvana.clsOO_Testo.SalvaDocumento()
        End If
    End Sub

    Private Sub Parla()
        Dim stringa1 As String

        ' Builds the spoken sentence by putting the answer into the "__" gap, so "__ casa" with
        ' "la" is spoken as "la casa".
        stringa1 = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        stringa1 = stringa1.ToLower()
        FormVoce.Parla(stringa1)
    End Sub
    Private Sub ImpostaImmaginiRinforzo()
        CtrlEsattiErratiOrizzontale1.ColoreEtichette = Color.Black
        CtrlEsattiErratiOrizzontale1.Azzera()
        CtrlEsattiErratiOrizzontale1.ImpostaImmagini(My.Application.Info.DirectoryPath + "\immaginirinforzo\si.gif", My.Application.Info.DirectoryPath + "\immaginirinforzo\no.gif")
    End Sub

    ''' <summary>
    ''' Shows the completed sentence, enables moving forward and locks the text box so it cannot be
    ''' answered again; column 0 is filled only on a correct answer.
    ''' </summary>
    Public Sub RispostaEsatta()
        Dim stringa1 As String
        stringa1 = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        stringa1 = stringa1.ToLower()
        LabelParola.Text = stringa1
        CtrlEsattiErratiOrizzontale1.Esatto()
        CtrltreSintesiAvanti1.AttivaAvanti()
        TextBox1.Enabled = False
        ModuloBase.SuonoSi()
        ListaParoleCompletate(ParolaCorrente, 0) = LabelParola.Text
    End Sub
    Public Sub RispostaErrata()
        CtrlEsattiErratiOrizzontale1.Errato()
        ModuloBase.SuonoNo()
        ' Each wrong attempt appends one "X", so the count of marks equals the number of mistakes
        ' on this sentence.
        ListaParoleCompletate(ParolaCorrente, 1) = ListaParoleCompletate(ParolaCorrente, 1) & "X"
    End Sub
   
    ''' <summary>
    ''' Writes every row of ElencoParole in shuffled order with the gaps still showing; the empty
    ''' row produces a blank line.
    ''' </summary>
    Private Sub StampaSchedaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaSchedaToolStripMenuItem.Click
        If LibIvana.clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        Try

            LibIvana.clsOO_Testo.CreaNuovoDocumento()
            LibIvana.clsOO_Testo.InserisciData()


            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If
            For I = 0 To ElencoParole.Length / 2 - 1
                LibIvana.clsOO_Testo.ScriviTesto(ElencoParole(I, 0) & "", 0)
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The menu item's text shows which mode it will switch to, and the same text decides which way
    ''' to toggle.
    ''' </summary>
    Private Sub UsaCasellaDiTestoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsaCasellaDiTestoToolStripMenuItem.Click
        If UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo" Then
            UsaCasellaDiTestoToolStripMenuItem.Text = "Usa pulsanti"
            CtrltreSintesiAvanti1.PulsantiVisibili = False
            TextBox1.Visible = True
        Else
            UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo"
            CtrltreSintesiAvanti1.PulsantiVisibili = True
            TextBox1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only Enter submits, and a blank entry is ignored; the comparison ignores case, so "LA"
    ''' matches "la".
    ''' </summary>
    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TextBox1.Text.Trim = "" Then Exit Sub
        If TextBox1.Text.ToLower() = ElencoParole(ParolaCorrente, 1).ToLower() Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    ''' <summary>
    ''' Buttons 0 to 2 check the three choices, 3 repeats the spoken sentence and 4 moves to the
    ''' next sentence.
    ''' </summary>
    Private Sub CtrltreSintesiAvanti1_ClickSulPulsante(ByVal PulsantePremuto As Integer) Handles CtrltreSintesiAvanti1.ClickSulPulsante
        Select Case PulsantePremuto
            Case 0
                Premuto0()
            Case 1
                Premuto1()
            Case 2
                Premuto2()
            Case 3
                Premuto3()
            Case 4
                Premuto4()
        End Select
    End Sub
    Private Sub Premuto0()
        If CtrltreSintesiAvanti1.Testo1.ToLower() = ElencoParole(ParolaCorrente, 1).ToLower() Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    Private Sub Premuto1()
        If CtrltreSintesiAvanti1.Testo2.ToLower() = ElencoParole(ParolaCorrente, 1).ToLower() Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    Private Sub Premuto2()
        If CtrltreSintesiAvanti1.Testo3.ToLower() = ElencoParole(ParolaCorrente, 1).ToLower() Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    Private Sub Premuto3()
        Parla()
    End Sub

    Private Sub Premuto4()
        GeneraEsercizio()
    End Sub

    ''' <summary>
    ''' Ignored in mouse mode, where ClickSulPulsante already handles the buttons; in the other
    ''' input modes the confirmed index uses the same mapping.
    ''' </summary>
    Private Sub CtrltreSintesiAvanti1_PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer) Handles CtrltreSintesiAvanti1.PulsanteConfermato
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
            Case 4
                Premuto4()
        End Select

    End Sub

End Class
