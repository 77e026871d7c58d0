' A ten-button numeric keypad control that is driven by the mouse or by keys that arrive through a
' clsHookTastiera object, with one button highlighted as the current selection. PulsantiTastiera
' is refilled from Button1..Button10 whenever a child control is added. Every navigation method
' reads and moves the highlight through that array and m_PulsanteControlloSelezionato, which
' together are the state the methods share. ImpostaControllo has to be called after TipoInput,
' IntervalloScansione or the colours change, because only it repaints the buttons and starts or
' stops TimerScansione. Key releases move the highlight or raise PulsanteConfermato, while mouse
' releases raise ClickSulPulsante in every mode.
Imports System.Drawing
Imports System.Windows.Forms
Imports libTastiere.clsHookTastiera

Public Class CtrlSoloNumeri
    '----------------------------------------------------------------------------
    'Enumerazioni
    Public Enum TipologiaInput
        ''' <summary>
        ''' Mouse ignores keys entirely. Tastiera moves with Right and Left and confirms with
        ''' Return. BiTasto steps right with Space and confirms with Return. MonoTasto lets
        ''' TimerScansione step the highlight and confirms on Space.
        ''' </summary>
        Mouse
        Tastiera
        BiTasto
        MonoTasto
    End Enum
    '----------------------------------------------------------------------------
    'Variabili
    Private PulsantiTastiera(9) As Button 'matrice
    Private m_TipoInput As TipologiaInput = TipologiaInput.BiTasto
    ''' <summary>
    ''' Scan period counted in steps of 250 ms, which the property setter keeps between 1 and 40;
    ''' the default of 4 gives 1000 ms.
    ''' </summary>
    Private m_IntervalloScansione As Integer = 4
    Private m_ColorePulsante As Color = Color.WhiteSmoke 'Colore default delle caselle della tastiera
    Private m_ColoreScansione As Color = Color.Red 'Colore della casella selezionata
    Private m_ColoreTestoPulsante As Color = Color.Black
    Private m_ColoreTestoScansione As Color = Color.Black
    ''' <summary>
    ''' Index into PulsantiTastiera of the highlighted button; only Ricomincia and the two Casella
    ''' methods change it, and their wrap-around keeps it within 0 to 9.
    ''' </summary>
    Private m_PulsanteControlloSelezionato As Integer = 0
    ''' <summary>
    ''' WithEvents binds the KeyDown and KeyUp handlers below to this object.
    ''' </summary>
    Private WithEvents MioHookTastiera As New clsHookTastiera
    ''' <summary>
    ''' Carries the array index of the button released under the mouse; it is raised in every input
    ''' mode, even while TastieraDisabilitata is set.
    ''' </summary>
    Public Event ClickSulPulsante(ByVal PulsantePremuto As Integer)
    Public Event PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer)
    Private m_TastieraDisabilitata As Boolean = False
    '----------------------------------------------------------------------------
    Private Sub Tastiera_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        'riempie con tutti i pulsanti della tastiera la matrice
        Call ImpostaMatrici()
    End Sub
    ''' <summary>
    ''' Rebuilds the visuals from the fields: it resets every button to the normal colours,
    ''' highlights the current selection in every mode except Mouse, then starts or stops the scan
    ''' timer. PulsantiTastiera must already be filled, or the first loop meets an empty slot.
    ''' </summary>
    Public Sub ImpostaControllo()
        '-------------------------------------
        'RIPRISTINA LO SFONDO
        Dim indice As Integer
        For indice = 0 To PulsantiTastiera.Length - 1 Step 1
            PulsantiTastiera(indice).BackColor = m_ColorePulsante
            PulsantiTastiera(indice).ForeColor = m_ColoreTestoPulsante
        Next
        '-------------------------------------
        'IMPOSTA LO STATO DELLA TASTIERA E LA SCANSIONE
        If m_TipoInput = TipologiaInput.BiTasto Or m_TipoInput = TipologiaInput.MonoTasto Or m_TipoInput = TipologiaInput.Tastiera Then
            'se e' auto allora devo evidenziare il pulsante selezionato
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
        End If
        '-------------------------------------
        If m_TipoInput = TipologiaInput.MonoTasto Then
            'tempo di scansione di 250 x 'valore a icona'
            TimerScansione.Interval = m_IntervalloScansione * 250 'in ms
            Call AttivaScansioneAutomatica()
        Else
            'ferma ltimer che gestisce la ascasione automatica
            TimerScansione.Stop()
        End If
    End Sub
    ''' <summary>
    ''' Sets the order that all index-based code relies on: Button1 is index 0 and Button10 is index
    ''' 9, the same numbers passed to ClickSulPulsante. Each added control reruns it, which only
    ''' reassigns the same references.
    ''' </summary>
    Private Sub ImpostaMatrici()
        PulsantiTastiera(0) = Me.Button1
        PulsantiTastiera(1) = Me.Button2
        PulsantiTastiera(2) = Me.Button3
        PulsantiTastiera(3) = Me.Button4
        PulsantiTastiera(4) = Me.Button5
        PulsantiTastiera(5) = Me.Button6
        PulsantiTastiera(6) = Me.Button7
        PulsantiTastiera(7) = Me.Button8
        PulsantiTastiera(8) = Me.Button9
        PulsantiTastiera(9) = Me.Button10
    End Sub
    Public Property TipoInput() As TipologiaInput
        Get
            Return m_TipoInput
        End Get
        Set(ByVal Tipo As TipologiaInput)
            m_TipoInput = Tipo
        End Set
    End Property
    Public Property IntervalloScansione() As Integer
        Get
            Return m_IntervalloScansione
        End Get
        Set(ByVal Intervallo As Integer)
            ' An out-of-range value only shows a message box and keeps the previous value, with no
            ' exception raised. A valid value reaches the timer only at the next ImpostaControllo.
            If Intervallo < 1 Or Intervallo > 40 Then
                MsgBox("Inserire un numero da 1 a 40", MsgBoxStyle.Information, "Impostare il tempo di scansione")
            Else
                m_IntervalloScansione = Intervallo
            End If
        End Set
    End Property
    Public Property ColorePulsante() As Color
        Get
            Return m_ColorePulsante
        End Get
        Set(ByVal Colore As Color)
            m_ColorePulsante = Colore
        End Set
    End Property
    Public Property ColoreScansione() As Color
        Get
            Return m_ColoreScansione
        End Get
        Set(ByVal Colore As Color)
            m_ColoreScansione = Colore
        End Set
    End Property

    ''' <summary>
    ''' Resets only BackColor, then lets CasellaADestra move off index 0. With all buttons usable
    ''' the highlight lands on index 1; if index 1 is disabled, it lands on index 2. While
    ''' TastieraDisabilitata is set, CasellaADestra returns at once, so the index stays 0 with no
    ''' highlight.
    ''' </summary>
    Public Sub Ricomincia()
        'procedura che Ripristina tutta la tastiera
        '1- ripristina il colore sfondo
        '2- ripristina il PulsanteControlloSelezionato=0
        '3- sposta a destra e non visualizza il primo pulsante attivo
        Dim indice As Integer
        For indice = 0 To PulsantiTastiera.Length - 1 Step 1
            PulsantiTastiera(indice).BackColor = m_ColorePulsante
        Next
        m_PulsanteControlloSelezionato = 0
        Call CasellaADestra()
    End Sub
    Public Property TastieraDisabilitata() As Boolean
        Get
            Return m_TastieraDisabilitata
        End Get
        Set(ByVal Stato As Boolean)
            m_TastieraDisabilitata = Stato
        End Set
    End Property

    ''' <summary>
    ''' Starts the timer at whatever Interval it currently holds, so ImpostaControllo must run first
    ''' for IntervalloScansione to apply.
    ''' </summary>
    Public Sub AttivaScansioneAutomatica()
        TimerScansione.Enabled = True
    End Sub
    Public Sub DisattivaScansioneAutomatica()
        TimerScansione.Enabled = False
    End Sub

    ''' <summary>
    ''' Each tick advances the highlight by one usable button, so in MonoTasto the scan keeps
    ''' cycling until a Space press stops it.
    ''' </summary>
    Private Sub TimerScansione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick
        CasellaADestra()
    End Sub
    Public Sub CasellaADestra()
        If m_TastieraDisabilitata Then
            Exit Sub
        End If
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        ' Stepping right follows the screen order, because 0 is in the last column: 1, 2 … 9, 0,
        ' then back to 1. With no button enabled and visible the search stops back where it
        ' started. Visible also reads False while the control itself is hidden.
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        ' The Until test reads as (Enabled And Visible) Or back at start, because And binds
        ' tighter than Or. At least one step is always taken, so from index 9 the first step wraps
        ' to 0. If index 3 is the only usable button and already highlighted, the loop runs all
        ' the way round and stops on 3 again.
        Do
            m_PulsanteControlloSelezionato = m_PulsanteControlloSelezionato + 1
            If m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then
                m_PulsanteControlloSelezionato = 0
            End If
        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled = True And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible = True Or m_PulsanteControlloSelezionato = Inizio
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
    End Sub
    ''' <summary>
    ''' Mirror of CasellaADestra, stepping left: from index 0 it wraps to 9. It stops on the first
    ''' enabled, visible button, or back at the start index after a full circle.
    ''' </summary>
    Public Sub CasellaASinistra()
        If m_TastieraDisabilitata Then
            Exit Sub
        End If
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
    ''' In MonoTasto, holding Space freezes the scan: this stops TimerScansione so the highlight
    ''' cannot move while the key is down, and KeyUp then confirms and restarts it. Keys are matched
    ''' by their enum name in lower case, so "space" matches only Keys.Space.
    ''' </summary>
    Private Sub MioHookTastiera_KeyDown(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyDown
        If m_TastieraDisabilitata Then Exit Sub
        If m_TipoInput <> TipologiaInput.MonoTasto Then Exit Sub

        'gestione automa: al premere blocco il timer
        If Key.ToString.ToLower = "space" Then
            TimerScansione.Stop()
        End If
    End Sub
    ''' <summary>
    ''' TipoInput holds a single value, so of the mode blocks below at most one acts on any key.
    ''' </summary>
    Private Sub MioHookTastiera_KeyUp(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyUp
        ' Only a button that is enabled and visible is confirmed: with none such, the highlight
        ' rests on one that is not.
        Dim Confermabile As Boolean = PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible
        ' KeyDown checks this flag too, so a Space press while disabled leaves the timer running.
        If m_TastieraDisabilitata Then
            Exit Sub
        End If
        'gestione mouse
        If m_TipoInput = TipologiaInput.Mouse Then
            Exit Sub
        End If
        'gestione BiTasto
        If m_TipoInput = TipologiaInput.BiTasto Then
            If Key.ToString.ToLower = "space" Then
                Call CasellaADestra()
            End If
            If Key = Keys.Return Then
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
            End If
        End If
        'gestione Automa
        If m_TipoInput = TipologiaInput.MonoTasto Then
            ' The timer restarts after every Space release, even when nothing was confirmed, so
            ' scanning resumes from the button that was highlighted.
            If Key.ToString.ToLower = "space" Then
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato) 'clicco il pulsante selezionato
                TimerScansione.Start()
            End If
        End If
        'gestione Tastiera
        If m_TipoInput = TipologiaInput.Tastiera Then
            If Key.ToString.ToLower = "right" Then
                Call CasellaADestra()
            End If
            If Key.ToString.ToLower = "left" Then
                Call CasellaASinistra()
            End If
            If Key = Keys.Return Then
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Calls Rilascia on the keyboard object before dropping it. Because MioHookTastiera is
    ''' declared WithEvents, setting it to Nothing also detaches the KeyDown and KeyUp handlers.
    ''' </summary>
    Private Sub CtrlSoloNumeri_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Call MioHookTastiera.Rilascia()
        MioHookTastiera = Nothing

    End Sub
    ''' <summary>
    ''' Each MouseUp handler reports its button's array index and checks neither TipoInput nor
    ''' TastieraDisabilitata.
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
    Private Sub Button4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseUp
        RaiseEvent ClickSulPulsante(3)
    End Sub
    Private Sub Button5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button5.MouseUp
        RaiseEvent ClickSulPulsante(4)
    End Sub
    Private Sub Button6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button6.MouseUp
        RaiseEvent ClickSulPulsante(5)
    End Sub
    Private Sub Button7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button7.MouseUp
        RaiseEvent ClickSulPulsante(6)
    End Sub
    Private Sub Button8_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button8.MouseUp
        RaiseEvent ClickSulPulsante(7)
    End Sub
    Private Sub Button9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button9.MouseUp
        RaiseEvent ClickSulPulsante(8)
    End Sub
    Private Sub Button10_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button10.MouseUp
        RaiseEvent ClickSulPulsante(9)
    End Sub

End Class
