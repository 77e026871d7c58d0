' Runs a two-choice spelling exercise: a word with a blank is shown and spoken, and the pupil
' picks which of two letter groups fills it, using on-screen buttons, scanning switches or typing.
' CaricaElenco picks a loader from QualeEsercizio, and each loader sets the two groups and the
' text box length. CompletaCaricamento then reads the word file, shuffles it into ElencoParole and
' calls GeneraEsercizio. GeneraEsercizio moves ParolaCorrente to the next filled row and reloads
' the whole list when it runs past the end. Answers go through RispostaEsatta or RispostaErrata,
' which record results in ListaParoleCompletate, and the print handlers write either these results
' or the blank word list to an OpenOffice document.
Imports System.IO
Imports System.Media
Imports LibIvana.clsColoriForm


Friend Class formEsercizioDueGruppi2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index of the word on screen; CompletaCaricamento sets it to -1 so the first GeneraEsercizio
    ''' lands on row 0.
    ''' </summary>
    Dim ParolaCorrente As Integer = 0
    ''' <summary>
    ''' Per-row results: column 0 holds the completed word once it is answered right, and column 1
    ''' holds one "X" per wrong try. The 201-row size here is replaced by ReDim on every load, which
    ''' also clears it.
    ''' </summary>
    Dim ListaParoleCompletate(200, 1) As String
    ''' <summary>
    ''' Shuffled rows of (word with "__" for the blank, correct group).
    ''' </summary>
    Dim ElencoParole(,) As String
    Dim MioRandom As New Random
    ''' <summary>
    ''' The two groups offered as answers; they become the button texts Testo1 and Testo2 in lower
    ''' case.
    ''' </summary>
    Dim Carattere1 As String = ""
    Dim Carattere2 As String = ""
    ''' <summary>
    ''' Repaints the whole form background as a horizontal gradient on every paint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        SfumaFormOrizzontale(QualiColori.BiancoAzzurro, Me, e.Graphics)
    End Sub

    Private Sub mnuEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEsci.Click
        ' Sound and speech are stopped first so nothing keeps playing after the form closes, then
        ' the menu named by QualeMenu is reopened; a value matching no Case shows no menu.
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
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ImpostaForm(Me)
        ImpostaImmaginiRinforzo()
        Randomize()
        CtrlDueSintesiAvanti1.UsaSintesiVocale = My.Settings.UtilizzaSintesiVocale
        ' Mouse is only a default: the Select below overrides it for settings 0 to 3 and keeps it
        ' for any other value.
        CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Mouse
        ' If CreaFont throws, the error is swallowed and the remaining controls keep their
        ' designer fonts; the buttons take ButtonModello's font only if the first line succeeded.
        Try
            ButtonModello.Font = CreaFont(ButtonModello.Font.Size)
            CtrlDueSintesiAvanti1.FontPulsanti = ButtonModello.Font
            LabelParola.Font = CreaFont(LabelParola.Font.Size)
            TextBox1.Font = CreaFont(TextBox1.Font.Size)
        Catch Err As Exception

        End Try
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
        ' Runs after every property above is assigned, so it is given the final input type and
        ' scan interval.
        CtrlDueSintesiAvanti1.ImpostaControllo()
    End Sub
    Private Sub CompletaCaricamento(ByVal NomeFileTmp As String)
        ParolaCorrente = -1
        Dim a As Integer
        Dim i As Integer
        Dim w As Integer
        ' Untyped staging buffer with rows 0 to 1000; a file with more than 1001 non-blank lines
        ' makes the index go out of range.
        Dim arr(1000, 1)
        Dim RigaSplittata() As String
        a = 0
        Dim MioFileStream As New FileStream(My.Application.Info.DirectoryPath & "\testi\due gruppi\" & NomeFileTmp & ".txt", FileMode.Open, FileAccess.Read)
        Dim MioReader As New StreamReader(MioFileStream)
        MioReader.BaseStream.Seek(0, SeekOrigin.Begin)
        Dim Riga As String
        Do While MioReader.Peek() > -1
            Riga = MioReader.ReadLine()
            ' Blank lines are skipped. Each kept line needs at least three #-separated fields:
            ' field 0 is ignored, field 1 is the word with its blank and field 2 is the group, and
            ' a line with fewer fields throws.
            If Riga.Trim > "" Then
                RigaSplittata = Riga.Split("#")
                arr(a, 0) = RigaSplittata(1)
                arr(a, 1) = RigaSplittata(2)
                a += 1
            End If
        Loop
        MioReader.Close()
        ' Both arrays get rows 0..a, one more than the words read, so Length / 2 is a + 1; with 10
        ' words, rows 0 to 10 exist. ReDim without Preserve also wipes the earlier results.
        ReDim ElencoParole(a, 1)
        ReDim ListaParoleCompletate(a, 1)
        ' Each source row goes to a random free slot, probing again while the slot holds text; at
        ' step i only i slots are taken, so a free one always exists. The extra row arr(a) is
        ' Nothing, so one slot stays empty, and GeneraEsercizio skips it.
        For i = 0 To ElencoParole.Length / 2 - 1
            w = MioRandom.Next(ElencoParole.Length / 2)
            Do While ElencoParole(w, 0) <> ""
                w = MioRandom.Next(ElencoParole.Length / 2)
            Loop
            ElencoParole(w, 0) = arr(i, 0)
            ElencoParole(w, 1) = arr(i, 1)
            ' The button texts are the same on every pass; they take the groups chosen by the
            ' loader.
            CtrlDueSintesiAvanti1.Testo1 = Carattere1.ToLower
            CtrlDueSintesiAvanti1.Testo2 = Carattere2.ToLower
        Next
        GeneraEsercizio()
    End Sub

    ''' <summary>
    ''' Each loader sets the two groups and a MaxLength at least as long as the longer group, then
    ''' loads its file from the "due gruppi" folder.
    ''' </summary>
    Private Sub CaricaGn_NI()
        TextBox1.MaxLength = 2
        Carattere1 = "gn"
        Carattere2 = "ni"
        CompletaCaricamento("GNNI")
    End Sub
    Private Sub CaricaGli_Li()
        TextBox1.MaxLength = 3
        Carattere1 = "gli"
        Carattere2 = "li"
        CompletaCaricamento("LIGLI")
    End Sub
    Private Sub CaricaS_SC()
        TextBox1.MaxLength = 2
        Carattere1 = "sc"
        Carattere2 = "s"
        CompletaCaricamento("SCS")
    End Sub
    Private Sub CaricaSci_Sce()
        TextBox1.MaxLength = 3
        Carattere1 = "sci"
        Carattere2 = "sce"
        CompletaCaricamento("Scisce")
    End Sub
    Private Sub CaricaSce_Scie()
        TextBox1.MaxLength = 4
        Carattere1 = "sce"
        Carattere2 = "scie"
        CompletaCaricamento("SCIESCE")
    End Sub

    Private Sub CaricaSca_Scia()
        TextBox1.MaxLength = 4
        Carattere1 = "sca"
        Carattere2 = "scia"
        CompletaCaricamento("Scascia")
    End Sub
    Private Sub CaricaSco_Scio()
        TextBox1.MaxLength = 4
        Carattere1 = "sco"
        Carattere2 = "scio"
        CompletaCaricamento("Scoscio")
    End Sub
    Private Sub CaricaScu_Sciu()
        TextBox1.MaxLength = 4
        Carattere1 = "scu"
        Carattere2 = "sciu"
        CompletaCaricamento("Scusciu")
    End Sub
    Private Sub CaricaSche_Sce()
        TextBox1.MaxLength = 4
        Carattere1 = "sche"
        Carattere2 = "sce"
        CompletaCaricamento("Schesce")
    End Sub
    Private Sub CaricaSchi_Sci()
        TextBox1.MaxLength = 4
        Carattere1 = "schi"
        Carattere2 = "sci"
        CompletaCaricamento("Schisci")
    End Sub


    Private Sub CaricaScr_Sgr()
        TextBox1.MaxLength = 3
        Carattere1 = "scr"
        Carattere2 = "sgr"
        CompletaCaricamento("Scrsgr")
    End Sub
    Private Sub CaricaSdr_Str()
        TextBox1.MaxLength = 4
        Carattere1 = "sdr"
        Carattere2 = "str"
        CompletaCaricamento("Sdrstr")
    End Sub
    Private Sub CaricaSbr_Spr()
        TextBox1.MaxLength = 4
        Carattere1 = "sbr"
        Carattere2 = "spr"
        ' The file name lists the groups as spr then sbr.
        CompletaCaricamento("Sprsbr")
    End Sub
    ''' <summary>
    ''' QualeEsercizio holds the two groups separated by two spaces, and a value matching no Case
    ''' loads nothing. This is also called when the list is used up, so the exercise restarts with a
    ''' fresh shuffle and cleared results.
    ''' </summary>
    Private Sub CaricaElenco()
        Select Case QualeEsercizio
            Case Is = "gn  ni"
                CaricaGn_NI()
            Case Is = "gli  li"
                CaricaGli_Li()
            Case Is = "sc  s"
                CaricaS_SC()
            Case Is = "sci  sce"
                CaricaSci_Sce()
            Case Is = "sce  scie"
                CaricaSce_Scie()
            Case Is = "sca  scia"
                CaricaSca_Scia()
            Case Is = "sco  scio"
                CaricaSco_Scio()
            Case Is = "scu  sciu"
                CaricaScu_Sciu()
            Case Is = "sche  sce"
                CaricaSche_Sce()
            Case Is = "schi  sci"
                CaricaSchi_Sci()
            Case Is = "sbr  spr"
                CaricaSbr_Spr()
            Case Is = "scr  sgr"
                CaricaScr_Sgr()
            Case Is = "sdr  str"
                CaricaSdr_Str()

        End Select
    End Sub
    Private Sub GeneraEsercizio()
        ' The forward button stays locked until a right answer, and the text box is re-enabled and
        ' cleared before advancing.
        CtrlDueSintesiAvanti1.DisattivaAvanti()
        TextBox1.Enabled = True
        TextBox1.Text = ""
        ParolaCorrente = ParolaCorrente + 1
        ' Past the last row the whole list is reloaded rather than wrapping: with 10 words (rows
        ' 0..10), moving from 10 to 11 calls CaricaElenco.
        If ParolaCorrente > ElencoParole.Length / 2 - 1 Then
            CaricaElenco()
            Exit Sub
        End If

' Skips the empty row left by the shuffle, reloading if it was the last one.
LBLGeneraEsercizio:
        If ElencoParole(ParolaCorrente, 0) = "" Then
            ParolaCorrente = ParolaCorrente + 1
            If ParolaCorrente > ElencoParole.Length / 2 - 1 Then
                CaricaElenco()
                Exit Sub
            End If
            GoTo LBLGeneraEsercizio
        End If
        CtrlEsattiErratiOrizzontale1.NessunaFaccia()
        LabelParola.Text = ElencoParole(ParolaCorrente, 0)
        ' Focus moves only when typing mode is on.
        If TextBox1.Visible Then
            TextBox1.Focus()
        End If
        Parla()

    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Loading waits until the form is shown, so the first word is spoken with the form on
        ' screen.
        CaricaElenco()

    End Sub
    Private Sub AumentaDimensioneFont()
        ' Grows by 2 points while the size is at most 90, so it stops at 91 or 92. The style
        ' setting picks Verdana, upper case or cursive, and any other value leaves the font
        ' unchanged.
        If LabelParola.Font.Size > 90 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New Font("Verdana", LabelParola.Font.Size + 2)
            Case 1
                LabelParola.Font = CaricaMaiuscolo(LabelParola.Font.Size + 2, FontStyle.Regular)
            Case 2
                LabelParola.Font = CaricaCorsivo(LabelParola.Font.Size + 2, FontStyle.Regular)
        End Select

    End Sub
    Private Sub RiduciDimensioneFont()
        ' Shrinks by 2 points while the size is at least 10, so the smallest reachable size is 8
        ' or 9.
        If LabelParola.Font.Size < 10 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New Font("Verdana", LabelParola.Font.Size - 2)
            Case 1
                LabelParola.Font = CaricaMaiuscolo(LabelParola.Font.Size - 2, FontStyle.Regular)
            Case 2
                LabelParola.Font = CaricaCorsivo(LabelParola.Font.Size - 2, FontStyle.Regular)
        End Select

    End Sub

    Private Sub mnuaumenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuaumenta.Click
        AumentaDimensioneFont()

    End Sub

    Private Sub mnuriduci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuriduci.Click
        RiduciDimensioneFont()

    End Sub
    

   

    Private Sub SalvaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaPDFToolStripMenuItem.Click
        StampaScheda(True)
    End Sub


    Private Sub ApriFoglioOpenOfficeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriFoglioOpenOfficeToolStripMenuItem.Click
        StampaScheda(False)
    End Sub
    ''' <summary>
    ''' Writes a results sheet: the date, the title, the right/wrong counts and a blank line, then
    ''' one line per row up to the current word.
    ''' </summary>
    Private Sub StampaScheda(SePdf As Boolean)
        Dim StringaTmp As String
        Dim i As Integer

        If LibIvana.clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        Try
            ' For PDF the document is created hidden, saved as PDF and closed; otherwise a visible
            ' document is created and saved.
            If SePdf Then
                LibIvana.clsOO_Testo.CreaDocumentoNascosto()
            Else
                LibIvana.clsOO_Testo.CreaNuovoDocumento()
            End If
            LibIvana.clsOO_Testo.InserisciData()
            ' Setting 1 is the upper-case style, so the title follows it.
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If

            StringaTmp = "Esatti: " & CtrlEsattiErratiOrizzontale1.QuantiEsatti.ToString & "    Errati: " & CtrlEsattiErratiOrizzontale1.QuantiErrati.ToString
            LibIvana.clsOO_Testo.ScriviTesto(StringaTmp, 0)
            LibIvana.clsOO_Testo.ScriviTesto("", 0)

            ' Rows come in shuffled order, so the empty slot and unanswered rows print as empty
            ' lines. A solved row with two mistakes prints like "bagno   ( XX )", and an unsolved
            ' row with one mistake prints only "   ( X )".
            For i = 0 To ParolaCorrente
                If (("" & ListaParoleCompletate(i, 1)).Trim = "") Then
                    LibIvana.clsOO_Testo.ScriviTesto("" & ListaParoleCompletate(i, 0), 0)
                Else
                    LibIvana.clsOO_Testo.ScriviTesto(ListaParoleCompletate(i, 0) & "   ( " & ListaParoleCompletate(i, 1) & " )", 0)
                End If
            Next
        Catch Err As Exception
        End Try
        ' Saving runs outside the Try, so it still happens after a swallowed write error.
        If SePdf Then
            LibIvana.clsOO_Testo.SalvaPDF()
            LibIvana.clsOO_Testo.ChiudiDocumento()
        Else
            LibIvana.clsOO_Testo.SalvaDocumento()
        End If
    End Sub

    Private Sub Parla()
        Dim Tmp As String
        ' The blank is filled with the correct group before speaking, so row ("ba__o", "gn") is
        ' read as "bagno".
        Tmp = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        Tmp = Tmp.ToLower

        FormVoce.Parla(Tmp)
    End Sub
    Private Sub ImpostaImmaginiRinforzo()
        ' Resets the counters and loads the right/wrong images from the immaginirinforzo folder.
        Me.CtrlEsattiErratiOrizzontale1.ColoreEtichette = Color.Black
        Me.CtrlEsattiErratiOrizzontale1.Azzera()
        Me.CtrlEsattiErratiOrizzontale1.ImpostaImmagini(My.Application.Info.DirectoryPath & "\immaginirinforzo\si.gif", My.Application.Info.DirectoryPath & "\immaginirinforzo\no.gif")
    End Sub


    Public Sub RispostaEsatta()
        Dim Tmp As String

        ' The finished word is shown in lower case and counted, the forward button is enabled, and
        ' the text box is disabled so no more typing is taken for this word.
        Tmp = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        Tmp = Tmp.ToLower
        LabelParola.Text = Tmp
        CtrlEsattiErratiOrizzontale1.Esatto()
        CtrlDueSintesiAvanti1.AttivaAvanti()
        TextBox1.Enabled = False
        SuonoSi()
        ' The index is ParolaCorrente; CompletaCaricamento gives the array a row per word row.
        ListaParoleCompletate(ParolaCorrente, 0) = LabelParola.Text
    End Sub
    Public Sub RispostaErrata()
        CtrlEsattiErratiOrizzontale1.Errato()
        SuonoNo()
        ' Each wrong try appends one X, so two mistakes give "XX"; the word stays on screen for
        ' another try.
        ListaParoleCompletate(ParolaCorrente, 1) = ListaParoleCompletate(ParolaCorrente, 1) & "X"
    End Sub

    ''' <summary>
    ''' Prints a blank worksheet: every word in the current shuffled order, with its blank widened
    ''' from two to three underscores. The document is left open and is not saved here.
    ''' </summary>
    Private Sub StampaSchedaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaSchedaToolStripMenuItem.Click
        Dim StringaTmp As String
        Dim i As Integer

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

            For i = 0 To ElencoParole.Length / 2 - 1
                StringaTmp = "" & ElencoParole(i, 0)
                StringaTmp = StringaTmp.Replace("__", "___")
                LibIvana.clsOO_Testo.ScriviTesto(StringaTmp, 0)
            Next
        Catch Err As Exception
        End Try

    End Sub

    Private Sub UsaCasellaDiTestoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsaCasellaDiTestoToolStripMenuItem.Click
        ' The menu text records the mode: typing hides the group buttons and shows the text box,
        ' and the other choice restores them.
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

    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp
        ' Only Enter (key code 13) submits, and a blank box is ignored; the comparison below
        ' ignores case but does not trim spaces.
        If e.KeyCode <> 13 Then Exit Sub

        If TextBox1.Text.Trim = "" Then Exit Sub

        If TextBox1.Text.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If

    End Sub


    Private Sub CtrlDueSintesiAvanti1_ClickSulPulsante(PulsantePremuto As Integer) Handles CtrlDueSintesiAvanti1.ClickSulPulsante
        ' Buttons 0 and 1 are the two groups, 2 repeats the word aloud and 3 moves to the next
        ' word.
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
        ' Compares the first button's text with the row's group, ignoring case; Premuto1 does the
        ' same with the second button.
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

    Private Sub CtrlDueSintesiAvanti1_PulsanteConfermato(PulsanteControlloSelezionato As Integer) Handles CtrlDueSintesiAvanti1.PulsanteConfermato
        ' With setting 0 (Mouse) confirmations are ignored, and only ClickSulPulsante drives the
        ' exercise.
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
