''' <summary>
''' A numeric keypad control of fourteen buttons that can be used by mouse clicks or by a highlight
''' moved and confirmed through a keyboard hook. ImpostaMatrici fills PulsantiTastiera in a fixed
''' order, and that slot number is what both events report: ClickSulPulsante on a mouse release and
''' PulsanteConfermato on a key confirmation. The colour and interval setters only store values, so
''' ImpostaControllo must run for a change to show; it sets the colours, the highlight and
''' TimerScansione for the chosen TipoInput. CasellaADestra and CasellaASinistra then move the
''' highlight past disabled or hidden buttons, driven by keys or by timer ticks. AttivaAvanti leaves
''' only the Avanti button usable, and DisattivaAvanti enables all the others and disables Avanti.
''' </summary>
Public Class CtrlNumeri


#Region "Eventi"
    ''' <summary>
    ''' Raised on mouse release with the slot index of the released button, 0 to 13 in the order
    ''' ImpostaMatrici sets; Button1 gives 0 and ButtonAvanti gives 13.
    ''' </summary>
    Public Event ClickSulPulsante(ByVal PulsantePremuto As Integer)
    ''' <summary>
    ''' Raised from the key handlers with the highlighted slot index, numbered like
    ''' ClickSulPulsante, so both events name a button by the same number.
    ''' </summary>
    Public Event PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer)
    ''' <summary>
    ''' Source of the KeyDown and KeyUp calls that drive every mode except Mouse; it is released in
    ''' the Disposed handler.
    ''' </summary>
    Private WithEvents MioHookTastiera As New clsHookTastiera
#End Region

#Region "Variabili varie"

    ''' <summary>
    ''' Fourteen slots, 0 to 13; m_PulsanteControlloSelezionato always indexes into this array.
    ''' </summary>
    Private PulsantiTastiera(13) As Button
    ''' <summary>
    ''' Mouse ignores keys; Tastiera moves with Left and Right and confirms with Return; BiTasto
    ''' moves with Space and confirms with Return; MonoTasto scans on TimerScansione and confirms
    ''' with Space.
    ''' </summary>
    Public Enum TipologiaInput
        Mouse
        Tastiera
        BiTasto
        MonoTasto
    End Enum

    'Variabile che contiene la tipologia di input per la Tastiera
    Private m_TipoInput As TipologiaInput = TipologiaInput.BiTasto


    'Variable per Intervallo di scansione automatica
    Private m_IntervalloScansione As Integer = 4


    'Variabile colore pulsanti
    Private m_ColorePulsante As System.Drawing.Color = System.Drawing.Color.WhiteSmoke

    'Variabile Evidenziazione colore
    Private m_ColoreScansione As System.Drawing.Color = System.Drawing.Color.Red

    'Variabile colore testo pulsanti
    Private m_ColoreTestoPulsante As System.Drawing.Color = System.Drawing.Color.Black

    'Variabile colore testo scansione
    Private m_ColoreTestoScansione As System.Drawing.Color = System.Drawing.Color.Black

    'Contiene il numero del pulsante attualmente selezionato
    Private m_PulsanteControlloSelezionato As Integer = 0


    'Contiene il numero del pulsante Avanti
    Private m_NumeroPulsanteAvanti As Integer = 13

    'Variabile per impostare Sintesi vocale (se impostare a false disable tutte le features parlanti)
    Private m_UsaSintesiVocale As Boolean = True

    ''' <summary>
    ''' When True, Button1 to Button10 disable themselves after raising ClickSulPulsante, so each
    ''' can be clicked once until it is enabled again, as DisattivaAvanti does.
    ''' </summary>
    Private m_DisabilitaPulsantiAlClic As Boolean = True

    ''' <summary>
    ''' Checked by the tick, KeyDown, KeyUp and CasellaASinistra, but not inside CasellaADestra.
    ''' </summary>
    Private m_TastieraDisabilitata As Boolean = False

#End Region

#Region "Metodi sottostanti al Control"
    ''' <summary>
    ''' ControlAdded fires for each child added, so the array is refilled each time; it must be
    ''' filled before ImpostaControllo or the scanning code index it, or they would hit Nothing.
    ''' </summary>
    Private Sub Tastiera_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ImpostaMatrici()
    End Sub

    Public Sub ImpostaControllo()

        ' Resets every slot, including the previously highlighted one, before marking the current
        ' one again.
        For I As Integer = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(I).BackColor = m_ColorePulsante
            PulsantiTastiera(I).ForeColor = m_ColoreTestoPulsante
        Next

        ' Every mode except Mouse shows the highlight; in Mouse mode no slot is marked.
        If m_TipoInput = TipologiaInput.BiTasto Or m_TipoInput = TipologiaInput.MonoTasto Or m_TipoInput = TipologiaInput.Tastiera Then
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
        End If

        If m_TipoInput = TipologiaInput.MonoTasto Then
            ' The interval counts quarter seconds: the default 4 gives 1000 ms, and the allowed 1
            ' to 40 give 250 to 10000 ms.
            TimerScansione.Interval = m_IntervalloScansione * 250
            Me.AttivaScansioneAutomatica()
        Else
            ' Any other mode stops scanning, so leaving MonoTasto and calling this again halts the
            ' timer.
            TimerScansione.Stop()
        End If

    End Sub

    Private Sub ImpostaMatrici()

        PulsantiTastiera(0) = Button1
        PulsantiTastiera(1) = Button2
        PulsantiTastiera(2) = Button3
        PulsantiTastiera(3) = Button4
        PulsantiTastiera(4) = Button5
        PulsantiTastiera(5) = Button6
        PulsantiTastiera(6) = Button7
        PulsantiTastiera(7) = Button8
        PulsantiTastiera(8) = Button9
        PulsantiTastiera(9) = Button10
        PulsantiTastiera(10) = Button11
        PulsantiTastiera(11) = ButtonParlaSintesi
        PulsantiTastiera(12) = ButtonConferma
        PulsantiTastiera(13) = ButtonAvanti

    End Sub


    ''' <summary>
    ''' True while slot 13 is enabled; AttivaAvanti sets this and DisattivaAvanti clears it. BiTasto
    ''' reads it to let Space confirm as well as Return.
    ''' </summary>
    Public ReadOnly Property AvantiAttivo() As Boolean
        Get
            Return PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled
        End Get
    End Property

#End Region

#Region "Proprietà"

    Public Property TipoInput() As TipologiaInput

        Get
            Return m_TipoInput
        End Get

        Set(ByVal Value As TipologiaInput)
            ' Only stored; the key handlers read it at once, but the highlight and timer follow
            ' only on the next ImpostaControllo.
            m_TipoInput = Value
        End Set
    End Property

    Public Property IntervalloScansione() As Integer

        Get
            Return Me.m_IntervalloScansione
        End Get

        Set(ByVal Value As Integer)
            ' An out-of-range value shows a message box and keeps the previous value; for example,
            ' 0 or 41 leave the default 4 in place.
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

    Public Property UsaSintesiVocale() As Boolean

        Get
            UsaSintesiVocale = m_UsaSintesiVocale
        End Get
        Set(ByVal Value As Boolean)
            m_UsaSintesiVocale = Value
            ' Hiding slot 11 also removes it from scanning, because the highlight skips invisible
            ' buttons.
            Me.ButtonParlaSintesi.Visible = m_UsaSintesiVocale
        End Set

    End Property

    Public Property TastieraDisabilitata() As Boolean
        Get
            TastieraDisabilitata = m_TastieraDisabilitata
        End Get
        Set(ByVal Value As Boolean)
            m_TastieraDisabilitata = Value
        End Set
    End Property

    Public Property DisabilitaPulsantiAlClic() As Boolean
        Get
            DisabilitaPulsantiAlClic = m_DisabilitaPulsantiAlClic
        End Get
        Set(ByVal Value As Boolean)
            m_DisabilitaPulsantiAlClic = Value
        End Set
    End Property

#End Region

#Region "Metodi per la gestione della scansione automatica"
    ''' <summary>
    ''' These start or stop TimerScansione directly, without touching the highlight or the interval
    ''' set by ImpostaControllo.
    ''' </summary>
    Public Sub AttivaScansioneAutomatica()
        TimerScansione.Enabled = True
    End Sub

    Public Sub DisattivaScansioneAutomatica()
        TimerScansione.Enabled = False
    End Sub
#End Region

#Region "Metodi per la gestione della scheda Avanti"
    Public Sub AttivaAvanti()
        ' Length - 2 covers slots 0 to 12, which relies on the Avanti button sitting in the last
        ' slot, 13.
        For I As Integer = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(I).Enabled = False
        Next
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = True
        ' Stepping right from any slot lands on 13, the only enabled one: from 5, slots 6 to 12
        ' are skipped.
        If m_TipoInput <> TipologiaInput.Mouse Then
            Me.CasellaADestra()
        End If

    End Sub

    Public Sub DisattivaAvanti()
        ' This also re-enables the digits disabled by clicks.
        For I As Integer = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(I).Enabled = True
        Next
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = False

        ' From 13 the step wraps to 0, so the highlight restarts at Button1 when that button is
        ' visible.
        If m_TipoInput <> TipologiaInput.Mouse Then
            Me.CasellaADestra()
        End If

    End Sub

#End Region

#Region "Gestione della Scansione"
    ''' <summary>
    ''' Each tick advances the highlight by one usable slot; in MonoTasto, pressing Space stops the
    ''' timer and releasing it restarts the timer.
    ''' </summary>
    Private Sub TimerScansione_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick

        ' While disabled, the highlight does not move, whether the call comes from a key (KeyUp
        ' ignores it) or a timer tick. AttivaAvanti and DisattivaAvanti still move it off the
        ' buttons they disable.
        If m_TastieraDisabilitata Then Exit Sub
        Me.CasellaADestra()

    End Sub

    Public Sub CasellaADestra()

        ' The old slot is unmarked before the search; when the loop ends on the start slot, that
        ' slot is simply marked again.
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante

        ' Steps right past disabled or hidden buttons, wrapping from 13 back to 0. With no button
        ' both enabled and visible, it stops back on the one it started from.
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        ' With Avanti off and slot 12 highlighted, slot 13 is disabled, so the step wraps to 0 and
        ' stops there if Button1 is enabled and visible.
        Do
            m_PulsanteControlloSelezionato += 1
            If m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then
                m_PulsanteControlloSelezionato = 0
            End If
        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible Or m_PulsanteControlloSelezionato = Inizio

        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione

    End Sub

    Public Sub CasellaASinistra()
        If m_TastieraDisabilitata Then Exit Sub

        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante

        ' Mirror of CasellaADestra, wrapping from 0 to 13, with the same stop.
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        ' From 0 the step wraps to 13; with Avanti off that slot is disabled, so the search goes
        ' on to 12.
        Do
            m_PulsanteControlloSelezionato -= 1
            If m_PulsanteControlloSelezionato < 0 Then
                m_PulsanteControlloSelezionato = PulsantiTastiera.Length - 1
            End If

        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible Or m_PulsanteControlloSelezionato = Inizio
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
    End Sub

#End Region

#Region "Gestione della tastiera"
    ''' <summary>
    ''' Stopping the timer on the press of Space makes the slot highlighted at that moment the one
    ''' KeyUp confirms.
    ''' </summary>
    Private Sub MioHookTastiera_KeyDown(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyDown
        If m_TastieraDisabilitata Then Exit Sub
        If m_TipoInput <> TipologiaInput.MonoTasto Then Exit Sub
        ' Keys are compared by their lowercased enum name, so "space" matches Keys.Space.
        If Key.ToString.ToLower = "space" Then
            TimerScansione.Stop()
        End If
    End Sub


    Private Sub MioHookTastiera_KeyUp(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyUp
        ' Only a button that is enabled and visible is confirmed: with none such, the highlight
        ' rests on one that is not.
        Dim Confermabile As Boolean = PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible


        ' Returns before any event is raised, so nothing is confirmed while disabled, even though
        ' Confermabile was already computed.
        If m_TastieraDisabilitata Then Exit Sub

        If m_TipoInput = TipologiaInput.Mouse Then Exit Sub

        If m_TipoInput = TipologiaInput.BiTasto Then
            ' After AttivaAvanti only slot 13 is enabled, so either key confirms it and Space does
            ' not move the highlight.
            If Me.AvantiAttivo Then
                If Key = Keys.Return Or Key.ToString.ToLower = "space" Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                End If
                Exit Sub
            Else

                If Key.ToString.ToLower = "space" Then
                    Me.CasellaADestra()
                End If

                If Key = Keys.Return Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                End If
            End If

        End If

        ' The timer restarts after every Space release, even when nothing was confirmed.
        If m_TipoInput = TipologiaInput.MonoTasto Then
            If Key.ToString.ToLower = "space" Then
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                TimerScansione.Start()
            End If
        End If

        ' Left and Right move the highlight and Return confirms; other keys do nothing.
        If m_TipoInput = TipologiaInput.Tastiera Then
            If Key.ToString.ToLower = "right" Then
                Me.CasellaADestra()
            End If

            If Key.ToString.ToLower = "left" Then
                Me.CasellaASinistra()
            End If

            If Key = Keys.Return Then
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
            End If
        End If

    End Sub
#End Region

#Region "Gestione dei clic del mouse sui pulsanti"


    ''' <summary>
    ''' Rilascia is called while the reference still exists; setting the WithEvents field to Nothing
    ''' then detaches the KeyDown and KeyUp handlers.
    ''' </summary>
    Private Sub CtrlNumeri_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        MioHookTastiera.Rilascia()
        MioHookTastiera = Nothing
    End Sub

    ''' <summary>
    ''' Mouse releases raise ClickSulPulsante in every TipoInput, since none of these handlers
    ''' checks the mode or the disabled flag; sender is late-bound, so enabled is resolved at run
    ''' time.
    ''' </summary>
    Private Sub Button1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseUp
        RaiseEvent ClickSulPulsante(0)
        If m_DisabilitaPulsantiAlClic Then
            sender.enabled = False
        End If
    End Sub

    Private Sub Button2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseUp
        RaiseEvent ClickSulPulsante(1)
        If m_DisabilitaPulsantiAlClic Then
            sender.enabled = False
        End If
    End Sub

    Private Sub Button3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseUp
        RaiseEvent ClickSulPulsante(2)
        If m_DisabilitaPulsantiAlClic Then
            sender.enabled = False
        End If
    End Sub

    Private Sub Button4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseUp
        RaiseEvent ClickSulPulsante(3)
        If m_DisabilitaPulsantiAlClic Then
            sender.enabled = False
        End If
    End Sub

    Private Sub Button5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button5.MouseUp
        RaiseEvent ClickSulPulsante(4)
        If m_DisabilitaPulsantiAlClic Then
            sender.enabled = False
        End If
    End Sub

    Private Sub Button6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button6.MouseUp
        RaiseEvent ClickSulPulsante(5)
        If m_DisabilitaPulsantiAlClic Then
            sender.enabled = False
        End If
    End Sub

    Private Sub Button7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button7.MouseUp
        RaiseEvent ClickSulPulsante(6)
        If m_DisabilitaPulsantiAlClic Then
            sender.enabled = False
        End If
    End Sub

    Private Sub Button8_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button8.MouseUp
        RaiseEvent ClickSulPulsante(7)
        If m_DisabilitaPulsantiAlClic Then
            sender.enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Slots 10 to 13 raise the event but never disable themselves, whatever
    ''' DisabilitaPulsantiAlClic holds.
    ''' </summary>
    Private Sub ButtonParlaSintesi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonParlaSintesi.MouseUp
        RaiseEvent ClickSulPulsante(11)
    End Sub

    Private Sub ButtonAvanti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonAvanti.MouseUp
        RaiseEvent ClickSulPulsante(13)
    End Sub

    Private Sub Button9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button9.MouseUp
        RaiseEvent ClickSulPulsante(8)
        If m_DisabilitaPulsantiAlClic Then
            sender.enabled = False
        End If
    End Sub

    Private Sub Button10_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button10.MouseUp
        RaiseEvent ClickSulPulsante(9)
        If m_DisabilitaPulsantiAlClic Then
            sender.enabled = False
        End If
    End Sub

    Private Sub ButtonConferma_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonConferma.MouseUp
        RaiseEvent ClickSulPulsante(12)
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

    End Sub


    ''' <summary>
    ''' Button11 is slot 10, which is why it reports 10 rather than its own number.
    ''' </summary>
    Private Sub Button11_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button11.MouseUp
        RaiseEvent ClickSulPulsante(10)
    End Sub




#End Region

End Class
