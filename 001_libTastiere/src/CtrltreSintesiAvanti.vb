' Implements a five-button control that users operate either with the mouse or by keys that move a
' coloured highlight and then confirm it. Mouse releases raise ClickSulPulsante with the button's
' fixed index. Key releases come from the MioHookTastiera KeyUp event, and the current TipoInput
' decides whether each key moves the highlight or raises PulsanteConfermato with the highlighted
' index. ImpostaMatrici must fill PulsantiTastiera before ImpostaControllo, AvantiAttivo or any
' navigation runs, because they all index into it. In MonoTasto mode TimerScansione moves the
' highlight itself, and the space key pauses it while pressed.
Imports System.Timers
Imports System.Threading
Imports libTastiere.clsHookTastiera

Public Class CtrltreSintesiAvanti

#Region "Enumerazioni"
    ''' <summary>
    ''' Mouse ignores keys, Tastiera uses Left/Right plus Enter, BiTasto uses space to move and
    ''' Enter to confirm, and MonoTasto moves on the timer and confirms with space.
    ''' </summary>
    Public Enum TipologiaInput
        Mouse = 0
        Tastiera = 1
        BiTasto = 2
        MonoTasto = 3
    End Enum
#End Region

    Private WithEvents MioHookTastiera As New clsHookTastiera
    ''' <summary>
    ''' Holds five buttons, indices 0 to 4, and these indices are the values passed by both events.
    ''' The loops in AttivaAvanti and DisattivaAvanti assume the forward button is the last one.
    ''' </summary>
    Private PulsantiTastiera(4) As Button

    Public Event ClickSulPulsante(ByVal PulsantePremuto As Integer)
    Public Event PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer)

    'VARIABILI
    Private m_TipoInput As TipologiaInput = TipologiaInput.BiTasto
    ''' <summary>
    ''' Measured in quarter seconds: ImpostaControllo sets the timer to this value times 250 ms, so
    ''' the default 4 gives 1000 ms and the allowed range 1 to 40 gives 250 ms to 10 s.
    ''' </summary>
    Private m_IntervalloScansione As Integer = 4
    Private m_ColorePulsante As Color = Color.WhiteSmoke
    Private m_ColoreScansione As Color = Color.Red
    Private m_ColoreTestoPulsante As Color = Color.Black
    Private m_ColoreTestoScansione As Color = Color.Black
    ''' <summary>
    ''' Highlight position shared by ImpostaControllo, both Casella methods and KeyUp; it keeps its
    ''' value across mode changes.
    ''' </summary>
    Private m_PulsanteControlloSelezionato As Integer = 0
    Private m_NumeroPulsanteAvanti As Integer = 4
    Private m_FontPulsanti As Font = New Font("Verdana", 18, FontStyle.Regular)
    Private m_UsaSintesiVocale As Boolean = True
    Private m_Testo1 As String = ""
    Private m_Testo2 As String = ""
    Private m_Testo3 As String = ""
    Private m_PulsantiVisibili As Boolean = True

    ''' <summary>
    ''' Fires for each child control added. Re-running it only reassigns the same five buttons.
    ''' </summary>
    Private Sub Tastiera_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ImpostaMatrici()
    End Sub

    ''' <summary>
    ''' Colours, the highlight and the timer interval are applied only here, so call it after
    ''' changing TipoInput, IntervalloScansione or the colours.
    ''' </summary>
    Public Sub ImpostaControllo()
        'QUESTA SUBROUTINE FA TUTTO IL SETUP NECESSARIO ALLA CREAZIONE DEL CONTROLLO
        Dim i As Integer

        'IMPOSTA IL COLORE BASE DEL PULSANTE
        For i = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(i).BackColor = m_ColorePulsante
            PulsantiTastiera(i).ForeColor = m_ColoreTestoPulsante
        Next

        'IMPOSTA IL COLORE DI SCANSIONE
        If m_TipoInput = TipologiaInput.BiTasto Or m_TipoInput = TipologiaInput.MonoTasto Or m_TipoInput = TipologiaInput.Tastiera Then
            ' Mouse mode gets no highlight; the other three modes paint the current index.
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
        End If

        If m_TipoInput = TipologiaInput.MonoTasto Then
            ' The new interval only takes effect here; setting IntervalloScansione alone does not
            ' retime a running timer.
            TimerScansione.Interval = m_IntervalloScansione * 250
            AttivaScansioneAutomatica()
        Else
            TimerScansione.Stop()
        End If
    End Sub

    Private Sub ImpostaMatrici()
        PulsantiTastiera(0) = Button1
        PulsantiTastiera(1) = Button2
        PulsantiTastiera(2) = Button3
        PulsantiTastiera(3) = ButtonParlaSintesi
        PulsantiTastiera(4) = ButtonAvanti
    End Sub

#Region "MEDOTI PUBBLICI"

    Public ReadOnly Property AvantiAttivo() As Boolean
        Get
            ' Forward counts as active exactly when button 4 is enabled, and the BiTasto key
            ' handling branches on this.
            AvantiAttivo = PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled
        End Get
    End Property

    Public Property TipoInput() As TipologiaInput
        Get
            TipoInput = m_TipoInput
        End Get
        Set(ByVal Value As TipologiaInput)
            m_TipoInput = Value
        End Set
    End Property

    Public Property IntervalloScansione() As Integer
        Get
            IntervalloScansione = m_IntervalloScansione
        End Get
        Set(ByVal Value As Integer)
            ' An out-of-range value shows a message box and leaves the previous interval in place.
            If Value < 1 Or Value > 40 Then
                MsgBox("Inserire un numero da 1 a 40", MsgBoxStyle.Information, "Impostare il tempo di scansione")
            Else
                m_IntervalloScansione = Value
            End If
        End Set
    End Property


    Public Property ColorePulsante() As System.Drawing.Color
        Get
            ColorePulsante = m_ColorePulsante
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Used again by the Casella methods to un-highlight the old button, so a change shows
            ' partly before ImpostaControllo repaints everything.
            m_ColorePulsante = Value
        End Set
    End Property

    Public Property ColoreScansione() As System.Drawing.Color
        Get
            ColoreScansione = m_ColoreScansione
        End Get
        Set(ByVal Value As System.Drawing.Color)
            m_ColoreScansione = Value
        End Set
    End Property

    Public Property PulsantiVisibili() As Boolean
        Get
            PulsantiVisibili = m_PulsantiVisibili
        End Get
        Set(ByVal Value As Boolean)
            m_PulsantiVisibili = Value
            ' Hidden buttons are skipped by the highlight loops and cannot be confirmed by key.
            Button1.Visible = m_PulsantiVisibili
            Button2.Visible = m_PulsantiVisibili
            Button3.Visible = m_PulsantiVisibili
        End Set
    End Property

    Public Property UsaSintesiVocale() As Boolean
        Get
            UsaSintesiVocale = m_UsaSintesiVocale
        End Get
        Set(ByVal Value As Boolean)
            m_UsaSintesiVocale = Value
            ' Hiding index 3 also removes it from key navigation.
            ButtonParlaSintesi.Visible = m_UsaSintesiVocale
        End Set
    End Property

    Public Property Testo1() As String
        Get
            Testo1 = m_Testo1
        End Get
        Set(ByVal Value As String)
            m_Testo1 = Value
            Button1.Text = m_Testo1
        End Set
    End Property

    Public Property Testo2() As String
        Get
            Testo2 = m_Testo2
        End Get
        Set(ByVal Value As String)
            m_Testo2 = Value
            Button2.Text = m_Testo2
        End Set
    End Property

    Public Property Testo3() As String
        Get
            Testo3 = m_Testo3
        End Get
        Set(ByVal Value As String)
            m_Testo3 = Value
            Button3.Text = m_Testo3
        End Set
    End Property

    Public Sub AttivaScansioneAutomatica()
        TimerScansione.Enabled = True
    End Sub

    Public Sub DisattivaScansioneAutomatica()
        TimerScansione.Enabled = False
    End Sub

    Public Sub AttivaAvanti()
        Dim i As Integer
        ' Length - 2 is 3, so this covers every button except forward at index 4. Then only
        ' forward is usable.
        For i = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(i).Enabled = False
        Next
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = True
        ' Moving right from any other index lands on 4, since it is the only enabled button. If
        ' the highlight is already on 4, the loop wraps back to it.
        If (m_TipoInput <> TipologiaInput.Mouse) Then
            'SPOSTA IL CURSORE A DESTRA
            CasellaADestra()
        End If
    End Sub

    Public Sub DisattivaAvanti()
        Dim i As Integer
        ' Re-enables indices 0 to 3 and disables forward, so the following move leaves index 4 and
        ' wraps to the first visible button, normally 0.
        For i = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(i).Enabled = True
        Next
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = False
        If (m_TipoInput <> TipologiaInput.Mouse) Then
            'SPOSTA IL CURSORE A DESTRA
            CasellaADestra()
        End If
    End Sub


#End Region

    Private Sub TimerScansione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick
        CasellaADestra()
    End Sub

    Public Sub CasellaADestra()
        'FA SCORRERE IL CURSORE LUNGO I PULSANTI ABILITATI IN UNA DIREZIONE
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        ' The loop stops on a button that is both enabled and visible, or, when there is none,
        ' back on the one it started from; so does CasellaASinistra. Hidden buttons, such as the
        ' speech button when UsaSintesiVocale is False, are skipped.
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        ' Example: starting at 2 with index 3 hidden and 4 disabled, the index goes 3, 4, then
        ' wraps to 0 and stops there.
        Do
            m_PulsanteControlloSelezionato = m_PulsanteControlloSelezionato + 1
            If m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then
                m_PulsanteControlloSelezionato = 0
            End If
        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled = True And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible = True Or m_PulsanteControlloSelezionato = Inizio
        ' Only BackColor moves with the highlight; the text colour set by ImpostaControllo stays
        ' on the first highlighted button.
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
    End Sub

    Public Sub CasellaASinistra()
        'FA SCORRERE IL CURSORE LUNGO I PULSANTI ABILITATI IN UNA DIREZIONE
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato = m_PulsanteControlloSelezionato - 1
            If m_PulsanteControlloSelezionato < 0 Then
                m_PulsanteControlloSelezionato = PulsantiTastiera.Length - 1
            End If
        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled = True And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible = True Or m_PulsanteControlloSelezionato = Inizio
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
    End Sub

    ''' <summary>
    ''' Raised in every input mode, whatever the highlight position is.
    ''' </summary>
    Private Sub Button1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseUp
        RaiseEvent ClickSulPulsante(0)
    End Sub

    Private Sub Button2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseUp
        RaiseEvent ClickSulPulsante(1)
    End Sub

    Private Sub Button3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseUp
        RaiseEvent ClickSulPulsante(2)
    End Sub

    Private Sub ButtonParlaSintesi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonParlaSintesi.MouseUp
        RaiseEvent ClickSulPulsante(3)
    End Sub

    Private Sub ButtonAvanti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonAvanti.MouseUp
        RaiseEvent ClickSulPulsante(4)
    End Sub


    Public Property FontPulsanti() As System.Drawing.Font
        Get
            FontPulsanti = m_FontPulsanti
        End Get
        Set(ByVal Value As System.Drawing.Font)
            m_FontPulsanti = Value
            ' Only the three text buttons take this font; the speech and forward buttons keep
            ' their own.
            Button1.Font = m_FontPulsanti
            Button2.Font = m_FontPulsanti
            Button3.Font = m_FontPulsanti
        End Set
    End Property

    Private Sub MioHookTastiera_KeyDown(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyDown
        'MANAGEMENT DEL TIPO DI INPUT MONOTASTO CON LA STOP DEL TIMER DI SCANSIONE
        If m_TipoInput <> TipologiaInput.MonoTasto Then Exit Sub
        ' Keys are matched by their enum name in lower case, here Keys.Space.
        If Key.ToString.ToLower = "space" Then
            ' Freezing the scan on press means the release in KeyUp confirms the button that was
            ' highlighted when the key went down.
            TimerScansione.Stop()
        End If
    End Sub


    Private Sub MioHookTastiera_KeyUp(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyUp
        ' Only a button that is enabled and visible is confirmed: with none such, the highlight
        ' rests on one that is not.
        Dim Confermabile As Boolean = PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible

        'HO ALCUNI TASTI PREFISSATI PER QUANTO RIGUARDA I SINGOLI TIPI DI INPUT:
        'TASTIERA: FRECCE DIREZIONALI + INVIO 
        'BITASTO: SPAZIO PER SPOSTARSI ENTER PER AZIONE
        'MONOTASTO: SPAZIO PER SELEZIONARE, AUTOMATICO LO SPOSTAMENTO

        'MANAGEMENT DEL TIPO DI INPUT 'MOUSE'
        If m_TipoInput = TipologiaInput.Mouse Then Exit Sub

        'BITASTO:
        If m_TipoInput = TipologiaInput.BiTasto Then
            ' With forward active it is the only reachable button, so either space or Enter
            ' confirms it and nothing moves.
            If AvantiAttivo Then
                ' Exit Sub stops here, so the MonoTasto and Tastiera checks below are skipped.
                If (Key = Keys.Return Or Key.ToString.ToLower = "space") And Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                Exit Sub
            Else
                ' Otherwise space steps right and Enter confirms. Confermabile was read before any
                ' move, but a single key never both moves and confirms.
                If Key.ToString.ToLower = "space" Then
                    CasellaADestra()
                End If
                If (Key = Keys.Return) And Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
            End If
        End If

        'MONOTASTO:
        If m_TipoInput = TipologiaInput.MonoTasto Then
            If Key.ToString.ToLower = "space" Then
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                ' The scan restarts even when nothing could be confirmed, so it never stays paused
                ' after a space press.
                TimerScansione.Start()
            End If
        End If

        'TASTIERA: neanche bisogna gestire la disabilitazione dei pulsanti
        'ANCHE PERCHE' ABBIAMO LE FRECCE DIREZIONALI
        If m_TipoInput = TipologiaInput.Tastiera Then

            ' Arrows move in both directions, and disabled or hidden buttons are skipped by the
            ' Casella loops.
            If Key.ToString.ToLower = "right" Then
                CasellaADestra()
            End If
            If Key.ToString.ToLower = "left" Then
                CasellaASinistra()
            End If
            If (Key = Keys.Return) And Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
        End If
    End Sub

    Private Sub CtrltreSintesiAvanti_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Releases the hook first. Setting the WithEvents field to Nothing then detaches the
        ' KeyDown and KeyUp handlers from it.
        MioHookTastiera.Rilascia()
        MioHookTastiera = Nothing
    End Sub
End Class
